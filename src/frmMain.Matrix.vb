' Fills each selected shape with a grid of duplicated LED shapes in CorelDRAW, laid out either as
' a square grid or as staggered rows, and offers an undo of the last document step.
' CreateLedMatrix builds or picks one LED. For each target it may rotate it and inset it with a
' contour, then sizes the grid from the area's bounding box. A copy goes at every cell centre that
' lies inside the area. ColourFromShapeUnder may recolour or delete each copy and reports a
' deletion through the shared copyDeleted field, which the placement code reads and then clears.
#Region "Imports"
Imports CorelDRAW
#End Region

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Set by ColourFromShapeUnder when it deletes a copy; the placement code reads it straight
    ''' after to skip rotating and recolouring that copy.
    ''' </summary>
    Private copyDeleted As Boolean

#Region "LEDMatrix"
    Private Sub CreateLedMatrix(ByVal sender As Object, ByVal e As EventArgs) Handles MatrixToolStripMenuItem.Click
        Dim rotationX As Double, rotationY As Double
        Dim shiftState As Long
        Dim rowOverlap As Double, gridHeight As Double
        Dim rowCount As Integer

        ' Any runtime error jumps to the exit label, skipping the remaining targets, but Stopped()
        ' is still called.
        On Error GoTo Exit_CreateLedMatrix

        ' The active shape must exist and be neither a group nor a bitmap; otherwise only a
        ' message is shown and the document is left untouched.
        If a.CorelApp.ActiveShape Is Nothing Then
            MsgBox(h.bn(-1908636491), MsgBoxStyle.Exclamation)
        ElseIf a.CorelApp.ActiveShape.Type = cdrShapeType.cdrGroupShape Then
            MsgBox(h.bn(-1908636458), MsgBoxStyle.Exclamation)
        ElseIf a.CorelApp.ActiveShape.Type = cdrShapeType.cdrBitmapShape Then
            MsgBox(h.bn(-1908636467), MsgBoxStyle.Exclamation)
        Else
            a.CorelApp.ActiveDocument.Unit = a.UserUnit

            ' Opens a named command group for the edits that follow; Optimization suppresses
            ' screen updates while many copies are made.
            a.CorelApp.ActiveDocument.BeginCommandGroup(h.bn(-1908636167))
            a.CorelApp.Optimization = True
            chkOptimization.Checked = True

            Dim isFountain As Boolean
            Dim fillColor As CorelDRAW.Color
            Dim columnSpacing As Double, rowSpacing As Double, sizeY As Double
            Dim ledWidth As Double, ledHeight As Double
            Dim targetShape As Shape
            Dim contourOffset As Double, angle As Double

            ' The selection is captured before it is cleared, so the loop keeps the original
            ' targets even though later calls change what is selected.
            Dim selection As ShapeRange = a.CorelApp.ActiveSelectionRange
            selection.RemoveFromSelection()

            Dim ledShape As Shape
            Dim sizeX As Double
            Dim clicked As Boolean
            Dim clickedShapes As Shape
            Dim clickX As Double, clickY As Double
            Dim ledCopy As Shape
            Dim rowShift As Double, areaHeight As Double
            Dim shapeIndex As Integer, column As Integer, row As Integer
            Dim offsetX As Double, offsetY As Double
            Dim columnCount As Integer
            Dim rotatedRange As ShapeRange, contourRange As ShapeRange
            Dim areaShape As Shape
            Dim path As SubPath
            Dim sixtyDegrees As Double, areaWidth As Double, gridWidth As Double
            Dim areaLeft As Double, areaBottom As Double

            ' Without a custom LED, MakeModuleTemplate() leaves the LED as the active shape, and it is deleted
            ' once all targets are filled. A custom LED picked by the user is kept.
            If chkCustomLed.Checked = False Then
                MakeModuleTemplate()
                ledShape = a.CorelApp.ActiveShape
            Else
                MsgBox(h.bn(-1908636392), MsgBoxStyle.Information + MsgBoxStyle.SystemModal)
                clicked = False
                ' Returns False when no click was made, which ends the run before anything is
                ' duplicated.
                clicked = a.CorelApp.ActiveDocument.GetUserClick(clickX, clickY, shiftState, 10, False, cdrCursorShape.cdrCursorExtPick)
                If clicked = False Then GoTo Exit_CreateLedMatrix
                ' Several shapes under the click are grouped so they act as a single LED.
                clickedShapes = a.CorelApp.ActivePage.SelectShapesAtPoint(clickX, clickY, False, -1)
                If a.CorelApp.ActiveShape Is Nothing Then
                    MsgBox(h.bn(-1908636392), MsgBoxStyle.Exclamation + MsgBoxStyle.SystemModal)
                    GoTo Exit_CreateLedMatrix
                ElseIf clickedShapes.Shapes.Count > 1 Then
                    ledShape = clickedShapes.Group()
                Else
                    ledShape = a.CorelApp.ActiveShape
                End If
                ' The name is only replaced when its first three characters differ from the fixed
                ' prefix.
                If Mid$(ledShape.Name, 1, 3) <> h.bn(-1908636360) Then
                    ledShape.Name = h.bn(-1908636378)
                End If
            End If
            ledShape.ConvertToCurves()
            ' The LED's curve size becomes the cell size; for example a 4 by 4 unit LED gives 4 by
            ' 4 cells before spacing.
            ledShape.GetSize(sizeX, sizeY)
            ledWidth = sizeX
            ledHeight = sizeY
            fillColor = New CorelDRAW.Color
            If ledShape.Fill.Type = cdrFillType.cdrFountainFill Then isFountain = True Else isFountain = False

            For shapeIndex = selection.Shapes.Count To 1 Step -1
                rotatedRange = New CorelDRAW.ShapeRange
                targetShape = selection.Shapes(shapeIndex)
                If chkCustomLed.Checked AndAlso chkKeepColor.Checked Then
                    ' fillColor is declared outside the loop, so a target with neither matching
                    ' fill keeps the colour taken from the previous target.
                    If targetShape.Fill.Type = cdrFillType.cdrUniformFill Then fillColor.CopyAssign(targetShape.Fill.UniformColor)
                    If targetShape.Fill.Type = cdrFillType.cdrNoFill And targetShape.Outline.Type = cdrOutlineType.cdrOutline Then fillColor.CopyAssign(targetShape.Outline.Color)
                End If
                angle = CDbl(nudAngle.Value)
                ' A nonzero entry a becomes 180 minus a, so 30 becomes 150. The target is rotated
                ' by that amount, the grid is placed square to the page, and everything is rotated
                ' back by the negative angle. The target ends in its original orientation and the
                ' rows end up tilted.
                If angle <> 0 Then angle = 180 - angle
                contourOffset = CDbl(nudContour.Value)

                rowSpacing = CDbl(nudRowSpacing.Value)
                columnSpacing = CDbl(nudColumnSpacing.Value)

                targetShape.ConvertToCurves()

                If angle <> 0 Then
                    rotationX = targetShape.RotationCenterX
                    rotationY = targetShape.RotationCenterY

                    targetShape.RotateEx(angle, rotationX, rotationY)
                    rotatedRange.Add(targetShape)
                End If

                ' Open subpaths are closed so the inside test below has an enclosed area to check
                ' against.
                For Each path In targetShape.Curve.SubPaths
                    If path.Closed = False Then
                        path.Closed = True
                    End If
                Next

                Cursor = Cursors.WaitCursor
                areaShape = Nothing
                a.CorelApp.ActiveDocument.Unit = a.UserUnit
                a.CorelApp.ActiveDocument.ReferencePoint = cdrReferencePoint.cdrBottomLeft

                ' A positive offset uses a separated inner contour as the placement area, which is
                ' deleted after filling. Zero uses the target itself.
                If contourOffset > 0 Then
                    contourRange = targetShape.CreateContour(cdrContourDirection.cdrContourInside, contourOffset, 1, cdrFountainFillBlendType.cdrDirectFountainFillBlend, Nothing, Nothing, Nothing, 0, 0, cdrContourEndCapType.cdrContourSquareCap, cdrContourCornerType.cdrContourCornerMiteredOffsetBevel, 0).Separate()

                    contourRange.AddToSelection()
                    targetShape.RemoveFromSelection()
                    areaShape = a.CorelApp.ActiveShape
                End If
                If contourOffset = 0 Then
                    targetShape.CreateSelection()
                    areaShape = a.CorelApp.ActiveShape
                End If

                areaShape.GetBoundingBox(areaLeft, areaBottom, areaWidth, areaHeight, False)

                ' CInt rounds to the nearest integer. Width 50, LED 4, spacing 1: (50-4)/5 = 9.2
                ' gives 9, so columns 0 to 9 make 10 columns. gridWidth = 5*9+4 = 49 and offsetX =
                ' 0.5 centres the grid. When the quotient rounds up, offsetX goes negative and the
                ' inside test drops the centres that overflow.
                columnCount = CInt((areaWidth - ledWidth) / (columnSpacing + ledWidth))
                gridWidth = ((columnSpacing + ledWidth) * columnCount) + ledWidth
                offsetX = ((areaWidth - gridWidth) / 2)
                sixtyDegrees = Math.PI / 3
                If cboLayout.SelectedIndex = 0 Then
                    rowCount = CInt((areaHeight - ledHeight) / (rowSpacing + ledHeight))
                    gridHeight = ((rowSpacing + ledHeight) * rowCount) + ledHeight
                End If
                If cboLayout.SelectedIndex = 1 Then
                    ' rowOverlap shortens the row pitch to (ledHeight+columnSpacing)*tan(60°)/2.
                    ' With LED 4 and column spacing 1 that is 5*0.866 ≈ 4.33, so staggered rows
                    ' sit closer than in the square layout.
                    rowOverlap = ledHeight + rowSpacing - (((ledHeight + columnSpacing) * Math.Tan(sixtyDegrees)) / 2)
                    rowCount = CInt((areaHeight - ledHeight) / (rowSpacing + ledHeight - rowOverlap))
                    gridHeight = ((rowSpacing + ledHeight - rowOverlap) * rowCount) + ledHeight
                End If
                offsetY = (areaHeight - gridHeight) / 2

                showProg(rowCount, h.bn(-1908636537))
                progressIndicator.Value = 0

                ' When a.yj() returns False, the row count is halved using CInt, which rounds
                ' halves to even, so 9 becomes 4.
                If a.yj() = False Then
                    rowCount = CInt(rowCount / 2)
                    MsgBox(h.bn(-1908636330), MsgBoxStyle.Information + MsgBoxStyle.SystemModal)
                End If
                ' Both loops include their upper bound, so rowCount+1 rows and columnCount+1
                ' columns are tried.
                For row = 0 To rowCount
                    For column = 0 To columnCount
                        a.CorelApp.ActiveDocument.ReferencePoint = cdrReferencePoint.cdrCenter

                        ' Only the cell centre is tested, so a copy whose centre is inside may
                        ' still overhang the area's edge. Example from above: column 2 sits at
                        ' areaLeft + 0.5 + 2 + 5*2 = areaLeft + 12.5.
                        If cboLayout.SelectedIndex = 0 AndAlso areaShape.Curve.IsOnCurve(areaLeft + ledWidth / 2 + offsetX + (ledWidth + columnSpacing) * column, areaBottom + offsetY + ledHeight / 2 + (ledHeight + rowSpacing) * row, -1) = cdrPositionOfPointOverShape.cdrInsideShape Then
                            ledCopy = ledShape.Duplicate()
                            ledCopy.SetPositionEx(cdrReferencePoint.cdrCenter, areaLeft + ledWidth / 2 + offsetX + (ledWidth + columnSpacing) * column, areaBottom + offsetY + ledHeight / 2 + (ledHeight + rowSpacing) * row)
                            If chkSampleColor.Checked Then
                                ColourFromShapeUnder(ledCopy, areaLeft + ledWidth / 2 + offsetX + (ledWidth + columnSpacing) * column, areaBottom + offsetY + ledHeight / 2 + (ledHeight + rowSpacing) * row)
                            End If
                            ' copyDeleted is cleared after each placed copy, so it only affects the copy
                            ' just made.
                            If angle <> 0 And Not copyDeleted Then
                                rotatedRange.Add(ledCopy)
                            End If
                            ' This runs after sampling, so a kept target colour overrides the
                            ' sampled one. A fountain-filled LED only gets its start colour
                            ' changed, taken as RGB.
                            If Not copyDeleted AndAlso chkCustomLed.Checked AndAlso chkKeepColor.Checked Then
                                If Not isFountain Then
                                    ledCopy.Fill.ApplyUniformFill(fillColor)
                                Else
                                    fillColor.ConvertToRGB()
                                    ledCopy.Fill.Fountain.StartColor.RGBAssign(fillColor.RGBRed, fillColor.RGBGreen, fillColor.RGBBlue)
                                End If
                            End If
                            copyDeleted = False
                            a.CorelApp.ActiveDocument.ReferencePoint = cdrReferencePoint.cdrBottomLeft
                        End If
                        ' Odd rows shift right by half a column pitch, for example 2.5 for a pitch
                        ' of 5. The loop still runs to columnCount, so a shifted last centre that
                        ' falls outside is simply not placed.
                        If cboLayout.SelectedIndex = 1 Then
                            If row Mod 2 = 0 Then
                                rowShift = 0
                            Else
                                rowShift = (columnSpacing + ledWidth) / 2
                            End If
                            If areaShape.Curve.IsOnCurve(areaLeft + rowShift + ledWidth / 2 + offsetX + (ledWidth + columnSpacing) * column, areaBottom + offsetY + ledHeight / 2 + (ledHeight + rowSpacing - rowOverlap) * row, -1) = cdrPositionOfPointOverShape.cdrInsideShape Then
                                ledCopy = ledShape.Duplicate()
                                ledCopy.SetPositionEx(cdrReferencePoint.cdrCenter, areaLeft + rowShift + ledWidth / 2 + offsetX + (ledWidth + columnSpacing) * column, areaBottom + offsetY + ledHeight / 2 + (ledHeight + rowSpacing - rowOverlap) * row)
                                If chkSampleColor.Checked Then
                                    ColourFromShapeUnder(ledCopy, areaLeft + rowShift + ledWidth / 2 + offsetX + (ledWidth + columnSpacing) * column, areaBottom + offsetY + ledHeight / 2 + (ledHeight + rowSpacing - rowOverlap) * row)
                                End If
                                If angle <> 0 And Not copyDeleted Then
                                    rotatedRange.Add(ledCopy)
                                End If
                                If Not copyDeleted AndAlso chkCustomLed.Checked AndAlso chkKeepColor.Checked Then
                                    If Not isFountain Then
                                        ledCopy.Fill.ApplyUniformFill(fillColor)
                                    Else
                                        fillColor.ConvertToRGB()
                                        ledCopy.Fill.Fountain.StartColor.RGBAssign(fillColor.RGBRed, fillColor.RGBGreen, fillColor.RGBBlue)
                                    End If
                                End If
                                copyDeleted = False
                                a.CorelApp.ActiveDocument.ReferencePoint = cdrReferencePoint.cdrBottomLeft
                            End If
                        End If
                    Next
                    progressIndicator.Value = row
                Next
                If contourOffset > 0 Then
                    areaShape.Delete()
                End If

                ' Sending the target to the back leaves the copies on top of it.
                targetShape.OrderToBack()
                If angle <> 0 Then
                    ' The target and every kept copy turn back about the same centre used for the
                    ' forward rotation.
                    rotatedRange.RotateEx(-angle, rotationX, rotationY)
                End If
            Next shapeIndex
            ' Only the generated LED is removed; a custom LED stays in the document.
            If chkCustomLed.Checked = False Then ledShape.Delete()
        End If

Exit_CreateLedMatrix:
        ' Reached on both the normal and the error path.
        Stopped()
    End Sub

    ''' <summary>
    ''' Undoes the document's latest step with screen updates suppressed, then refreshes all views.
    ''' </summary>
    Private Sub UndoLedMatrix(ByVal sender As Object, ByVal e As EventArgs) Handles btnUndoMatrix.Click
        On Error GoTo Exit_UndoLedMatrix

        a.CorelApp.Optimization = True
        a.CorelApp.ActiveDocument.Undo()
' Reached after the undo and on error alike, so optimization is switched off and the views are
' redrawn on both paths.
Exit_UndoLedMatrix:
        a.CorelApp.Optimization = False
        ' The active window is refreshed only while a document is open.
        If a.CorelApp.Documents.Count > 0 Then a.CorelApp.ActiveWindow.Refresh()
        a.CorelApp.Application.Refresh()
        a.CorelApp.Windows.Refresh()
    End Sub
#End Region

    ''' <summary>
    ''' Gives the copy the colour of the topmost filled shape under (x, y) other than itself; with none there the copy is
    ''' deleted and copyDeleted set, so the caller skips it.
    ''' </summary>
    Private Sub ColourFromShapeUnder(ByVal copy As Shape, ByVal x As Double, ByVal y As Double)
        ' A zero tolerance means only shapes under the exact point count. The call also changes
        ' the current selection.
        Dim under As ShapeRange = a.CorelApp.ActivePage.SelectShapesAtPoint(x, y, False, 0).Shapes
        For i As Integer = under.Count To 1 Step -1
            ' The copy just placed at this point is skipped. Fountain-filled or unfilled shapes
            ' are passed over, so only a uniform fill can supply the colour.
            If under(i) IsNot copy AndAlso under(i).Fill.Type = cdrFillType.cdrUniformFill Then copy.Fill.ApplyUniformFill(under(i).Fill.UniformColor) : Exit Sub
        Next
        ' Reached only when no other uniformly filled shape lies under the point.
        copy.Delete() : copyDeleted = True
    End Sub

End Class
