' Removes selected group shapes that overlap another group, and separately narrows the selection
' down to its groups. For each selected group, the cleaning handler builds a temporary outline
' through a CustomCommand and gathers the groups lying within that group's bounding box. It
' deletes the tested group when its rotation centre falls inside a neighbour's outline or when the
' two outlines cross. Every temporary outline carries one shared name, so a single name lookup on
' the active layer removes them after each test.
Imports CorelDRAW

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    Private Sub Button19_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button19.Click
        Try
            If moApp.ActiveShape Is Nothing Then
                ' With no active shape the handler stops here, before the command group is opened.
                MsgBox(SR.SR_D0226_Err_NoActiveShape, MsgBoxStyle.Critical Or MsgBoxStyle.SystemModal)
                Exit Try
            End If

            If moApp.ActiveShape.Type = cdrShapeType.cdrGroupShape Then
                MsgBox(SR.SR_D0333_Err_SelectedShapeisGroupShape, MsgBoxStyle.Critical Or MsgBoxStyle.SystemModal)
                Exit Try
            End If

            Dim oSelRange As CorelDRAW.ShapeRange
            oSelRange = moApp.ActiveSelectionRange
            ' Optimization is switched on and the clean-up is wrapped in one command group, so its
            ' deletions form a single undo step.
            moApp.Optimization = True
            moApp.ActiveDocument.BeginCommandGroup(SR.SR_D0334_Msg_Clean)

            '首先校验所选对象是不是有组合对象
            Dim oTestRange As CorelDRAW.ShapeRange = oSelRange.Shapes.FindShapes(Query:=ConstQuery_GroupShape)
            ' With no groups in the selection there is nothing to test, and the handler leaves
            ' through Exit Try.
            If oTestRange.Shapes.Count = 0 Then
                MsgBox(SR.SR_D0335_Err_NoSelected, MsgBoxStyle.Critical Or MsgBoxStyle.SystemModal)
                Exit Try
            End If

            Me.Cursor = Cursors.WaitCursor
            showProg(oTestRange.Shapes.Count, SR.SR_D0230_Prog_Clean)
            Me.progressIndicator.Value = 0

            oTestRange.CreateSelection()
            Dim testIndex As Integer = 0, removeIndex As Integer = 0
            Dim oTestShape As CorelDRAW.Shape
            Dim testW As Double, testH As Double, testX As Double, testY As Double
            Dim testCX As Double, testCY As Double
            Dim oFillShape As CorelDRAW.Shape
            Dim oSaveShape As CorelDRAW.Shape
            Dim oSelectRectangle As CorelDRAW.Shape
            Dim oShapeFind As CorelDRAW.ShapeRange
            Dim oSaveShapeIntersect As CorelDRAW.Shape
            Dim oSaveShapeIntersectCross As CorelDRAW.CrossPoints
            Dim oSaveSubPath As CorelDRAW.SubPath
            Dim oFillSubPath As CorelDRAW.SubPath
            For Each oTestShape In oTestRange.Shapes
                oTestShape.GetSize(testW, testH)
                oTestShape.GetPositionEx(CorelDRAW.cdrReferencePoint.cdrCenter, testX, testY)
                testCX = oTestShape.RotationCenterX
                testCY = oTestShape.RotationCenterY
                ' CustomCommand returns a new outline shape for the group; the shared name is what
                ' lets the lookup after ContinueLoop0 find and delete it.
                oFillShape = oTestShape.CustomCommand(ConstCommand_ShapeName, ConstCommand_PolygonHandler)
                oFillShape.Name = ConstCommandType_Fill

                ' The rectangle is the group's bounding box, built from its centre and size. A
                ' centre of (10, 20) with size 4 by 6 gives left 8, top 23, right 12 and bottom
                ' 17, so the top is y plus half the height. The final True also takes shapes that
                ' only touch the rectangle.
                oSelectRectangle = moApp.ActivePage.SelectShapesFromRectangle(testX - testW / 2, testY + testH / 2, testX + testW / 2, testY - testH / 2, True)
                ' The tested group lies inside its own rectangle, so it is dropped from the
                ' selection to keep it from being compared with itself.
                If oTestShape.Selected Then
                    oTestShape.RemoveFromSelection()
                End If

                If moApp.ActiveSelection.Shapes.Count > 0 Then
                    ' Only groups among the nearby shapes count as neighbours; other shape types
                    ' never cause a removal.
                    oShapeFind = moApp.ActiveSelection.Shapes.FindShapes(Query:=ConstQuery_GroupShape)
                    If oShapeFind.Shapes.Count > 0 Then
                        For Each oSaveShape In oShapeFind.Shapes
                            oSaveShapeIntersect = oSaveShape.CustomCommand(ConstCommand_ShapeName, ConstCommand_PolygonHandler)
                            oSaveShapeIntersect.Name = ConstCommandType_Fill
                            ' First test: if the tested group's rotation centre lies inside the
                            ' neighbour's outline, the group is deleted.
                            If oSaveShapeIntersect.IsOnShape(testCX, testCY, -1) = cdrPositionOfPointOverShape.cdrInsideShape Then
                                oFillShape.Delete()
                                oTestShape.Delete()
                                removeIndex += 1
                                GoTo ContinueLoop0
                            Else
                                ' The Curve property read below belongs to curve shapes, so both
                                ' outlines are converted when they are not curves yet.
                                If oSaveShapeIntersect.Type <> cdrShapeType.cdrCurveShape Then
                                    oSaveShapeIntersect.ConvertToCurves()
                                End If

                                If oFillShape.Type <> cdrShapeType.cdrCurveShape Then
                                    oFillShape.ConvertToCurves()
                                End If

                                For Each oFillSubPath In oFillShape.Curve.SubPaths
                                    For Each oSaveSubPath In oSaveShapeIntersect.Curve.SubPaths
                                        ' Second test: any crossing between any pair of sub-paths
                                        ' deletes the tested group, and the first hit ends the
                                        ' search through the GoTo.
                                        oSaveShapeIntersectCross = oFillSubPath.GetIntersections(oSaveSubPath, cdrSegmentOffsetType.cdrAbsoluteSegmentOffset)
                                        If oSaveShapeIntersectCross.Count > 0 Then
                                            oFillShape.Delete()
                                            oTestShape.Delete()
                                            removeIndex += 1
                                            GoTo ContinueLoop0
                                        End If
                                    Next
                                Next
                            End If
                        Next
                    End If
                End If
                ' Progress and testIndex advance only for groups that are kept; a removed group
                ' jumps past these lines to ContinueLoop0.
                Me.progressIndicator.Value = testIndex
                testIndex += 1
ContinueLoop0:
                ' Deletes every helper outline with the shared name on the active layer, both the
                ' tested group's and its neighbours', so none carries into the next pass.
                moApp.ActivePage.ActiveLayer.Shapes.FindShapes(ConstCommandType_Fill).Delete()
            Next
            Stopped()
            MsgBox(SR.SR_D0336_Msg_DeleteFillerShapes & CStr(removeIndex), MsgBoxStyle.Information Or MsgBoxStyle.SystemModal)
        Catch ex As Exception
            ' Any error ends the run with its message, and Stopped below still runs afterwards.
            MsgBox(ex.Message, MsgBoxStyle.Critical Or MsgBoxStyle.SystemModal)
        End Try
        Stopped()
    End Sub

    Private Sub Button20_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button20.Click
        ' Replaces the selection with only its group shapes, the same set the clean-up iterates.
        ' With no active shape or no groups, a message is shown and the selection is left
        ' unchanged.
        If moApp.ActiveShape Is Nothing Then
            MsgBox(SR.SR_D0226_Err_NoActiveShape, MsgBoxStyle.Critical Or MsgBoxStyle.SystemModal)
        Else
            Dim oSelRange As CorelDRAW.ShapeRange
            oSelRange = moApp.ActiveSelectionRange
            Dim oTestRange As CorelDRAW.ShapeRange = oSelRange.Shapes.FindShapes(Query:=ConstQuery_GroupShape)
            If oTestRange.Shapes.Count = 0 Then
                MsgBox(SR.SR_D0335_Err_NoSelected, MsgBoxStyle.Critical Or MsgBoxStyle.SystemModal)
            Else
                oTestRange.CreateSelection()
            End If
        End If
        ' Stopped runs on every path, including both message branches.
        Stopped()
    End Sub

    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    ''' <summary>The query for group shapes, and the component, command and helper-shape name of the boundary CustomCommand.</summary>
    Private Const ConstQuery_GroupShape As String = "@type='group'"
    Private Const ConstCommand_ShapeName As String = "LV6_Tools"
    Private Const ConstCommand_PolygonHandler As String = "ConvertToSinglePolygon"
    ''' <summary>
    ''' Since the clean-up deletes helpers by this name, any shape on the active layer that carries
    ''' the same name is deleted along with them.
    ''' </summary>
    Private Const ConstCommandType_Fill As String = "_FILL_OBJECT"

    ''' <summary>The hidden resource strings the group tools show: each member is its own key.</summary>
    Private NotInheritable Class SR
        Public Const SR_D0226_Err_NoActiveShape As String = "SR_D0226_Err_NoActiveShape"
        Public Const SR_D0230_Prog_Clean As String = "SR_D0230_Prog_Clean"
        Public Const SR_D0333_Err_SelectedShapeisGroupShape As String = "SR_D0333_Err_SelectedShapeisGroupShape"
        Public Const SR_D0334_Msg_Clean As String = "SR_D0334_Msg_Clean"
        Public Const SR_D0335_Err_NoSelected As String = "SR_D0335_Err_NoSelected"
        ''' <summary>
        ''' The removal count is appended directly after this key's text, with no separator.
        ''' </summary>
        Public Const SR_D0336_Msg_DeleteFillerShapes As String = "SR_D0336_Msg_DeleteFillerShapes"
    End Class

End Class
