' Menu and button handlers on the main form that edit the open drawing and keep speed,
' line-distance and power values in step with a settings XML file. The select-under-shape handler
' uses the active shape as a cutter: it gathers the shapes touching its bounding box, keeps those
' whose centre lies inside it or whose outline crosses it, recolours them with its fill, and then
' deletes the cutter. Two click-driven handlers read the slope of a clicked outline segment into
' angle controls. The set-all handlers reload settingsXml from settingsPath and push stored values
' into controls, while LaserspeedTextBox2_ValueChanged writes two of them back, so loading and
' saving share one document and one file. Every message text, element name and query string is
' fetched through apitxt by integer key.
Imports System.Math
Imports System.Xml
Imports System.Net
Imports System.IO

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    Private Sub SelectUnderTheShapeToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SelectUnderTheShapeToolStripMenuItem.Click
        ' The guards are checked in order and only the first failure is reported; after any of
        ' them control falls through to the Stopped label, so the helper-shape cleanup still runs.
        If MainApplication.ActiveShape Is Nothing Then
            MsgBox(apitxt(-1908636491), MsgBoxStyle.Exclamation)
        ElseIf MainApplication.ActiveSelection.Shapes.Count > 1 Then
            MsgBox(apitxt(-1908637176), MsgBoxStyle.Exclamation)
        ElseIf MainApplication.ActiveShape.Type = CorelDRAW.cdrShapeType.cdrTextShape Then
            MsgBox(apitxt(-1908636467), MsgBoxStyle.Exclamation)
        Else
            ' A bottom-left reference point makes the coordinates used for the bounding box below
            ' refer to the lower-left corner.
            MainApplication.ActiveDocument.ReferencePoint = CorelDRAW.cdrReferencePoint.cdrBottomLeft

            Dim MyOutline As CorelDRAW.Shape
            Dim MySubPath1, MySubPath2 As CorelDRAW.SubPath
            Dim ToDelShapeRange, MyFilteredRange As CorelDRAW.ShapeRange
            Dim MySelection, BackShape As CorelDRAW.Shape
            Dim MyIntersections As CorelDRAW.CrossPoints
            Dim DoneItemCount As Long
            Dim SourceColor As New CorelDRAW.Color, NoFill As Boolean

            ' Groups every change made below into one undoable command.
            MainApplication.ActiveDocument.BeginCommandGroup(apitxt(-1908636730))
            On Error GoTo Stopped
            MainApplication.Optimization = True

            With MainApplication.ActiveShape
                ' Converting the cutter to curves gives it the Curve.SubPaths used in the
                ' intersection loops below; if no candidates are found later, the shape stays
                ' converted.
                .ConvertToCurves()

                NoFill = False
                ' When the cutter has no fill, NoFill stays True and the kept shapes keep their
                ' own colours; otherwise its uniform colour is copied once and applied to each
                ' kept shape.
                If .Fill.Type = CorelDRAW.cdrFillType.cdrNoFill Then
                    NoFill = True
                Else
                    SourceColor.CopyAssign(.Fill.UniformColor)
                End If

                Dim CurrenLeft, CurrenBottom, CurrenWidth, CurrenHeight As Double
                .GetBoundingBox(CurrenLeft, CurrenBottom, CurrenWidth, CurrenHeight)
                DoneItemCount = 0

                ' The rectangle is given as left, top, right, bottom; a box with left 10, bottom
                ' 20, width 30 and height 40 becomes (10, 60) to (40, 20), and the final True also
                ' takes shapes that only touch it.
                MySelection = MainApplication.ActiveDocument.ActivePage.SelectShapesFromRectangle(CurrenLeft, CurrenBottom + CurrenHeight, CurrenLeft + CurrenWidth, CurrenBottom, True)
                ' Narrows the rectangle selection to the shapes matching the stored query; only
                ' these are tested, recoloured or kept.
                ToDelShapeRange = MySelection.Shapes.FindShapes(Nothing, CorelDRAW.cdrShapeType.cdrNoShape, -1, apitxt(-1908636683))

                If ToDelShapeRange.Shapes.Count = 0 Then
                    MsgBox(apitxt(-1908636761), MsgBoxStyle.Exclamation)
                Else
                    'Shapes markieren
                    ToDelShapeRange.CreateSelection()

                    ' With a centre reference point, GetPosition below returns each candidate's
                    ' centre, which is the point tested against the cutter.
                    MainApplication.ActiveDocument.ReferencePoint = CorelDRAW.cdrReferencePoint.cdrCenter

                    ' The progress maximum is taken from the whole rectangle selection, while the
                    ' loop steps once per filtered candidate.
                    showProg(MySelection.Shapes.Count, apitxt(-1908636537))
                    progressIndicator.Value = 0
                    MyFilteredRange = New CorelDRAW.ShapeRange
                    For Each MyOutline In ToDelShapeRange.Shapes
                        MyOutline.CreateSelection()
                        MyOutline.GetPosition(CurrenLeft, CurrenBottom)

                        ' A candidate whose centre is inside the cutter is kept without any
                        ' geometry test; the other branches only run for candidates whose centre
                        ' falls outside.
                        If .IsOnShape(CurrenLeft, CurrenBottom) = CorelDRAW.cdrPositionOfPointOverShape.cdrInsideShape Then
                            If NoFill = False Then MyOutline.Fill.UniformColor.CopyAssign(SourceColor)
                            MyFilteredRange.Add(MyOutline)
                        ElseIf MyOutline.Type = CorelDRAW.cdrShapeType.cdrCurveShape Then
                            For Each MySubPath1 In .Curve.SubPaths
                                For Each MySubPath2 In MyOutline.Curve.SubPaths
                                    MyIntersections = MySubPath1.GetIntersections(MySubPath2, CorelDRAW.cdrSegmentOffsetType.cdrAbsoluteSegmentOffset)
                                    If MyIntersections.Count > 0 Then
                                        If NoFill = False Then MyOutline.Fill.UniformColor.CopyAssign(SourceColor)
                                        MyFilteredRange.Add(MyOutline)
                                        ' This exits at the first subpath of MyOutline that crosses,
                                        ' so every subpath of MyOutline is tested until one does.
                                        Exit For
                                    End If
                                Next
                            Next
                        Else
                            ' Non-curve candidates are not intersected directly; a helper shape is
                            ' made from them and tested instead, while MyOutline itself is what
                            ' gets recoloured and kept.
                            BackShape = MyOutline.CustomCommand(apitxt(-1908636269), apitxt(-1908636286))
                            ' The fixed name lets the cleanup after the Stopped label find and
                            ' delete every helper shape with one FindShapes call.
                            BackShape.Name = apitxt(-1908636233)

                            For Each MySubPath1 In .Curve.SubPaths
                                For Each MySubPath2 In BackShape.Curve.SubPaths
                                    MyIntersections = MySubPath1.GetIntersections(MySubPath2, CorelDRAW.cdrSegmentOffsetType.cdrAbsoluteSegmentOffset)
                                    If MyIntersections.Count > 0 Then
                                        If NoFill = False Then MyOutline.Fill.UniformColor.CopyAssign(SourceColor)
                                        MyFilteredRange.Add(MyOutline)
                                        Exit For
                                    End If
                                Next
                            Next
                        End If
                        DoneItemCount += 1
                        progressIndicator.Value = DoneItemCount
                    Next
                    'Markierung in der Schnittmenge behalten
                    MyFilteredRange.CreateSelection()
                    ' Deletes the cutter itself, the With target, leaving the kept shapes
                    ' selected.
                    .Delete()
                End If
            End With
        End If
' Reached on normal completion and after any error, so the helper shapes named above are removed
' either way.
Stopped:
        ' The search runs only on the active layer of the active page.
        MainApplication.ActivePage.ActiveLayer.Shapes.FindShapes(apitxt(-1908636233), CorelDRAW.cdrShapeType.cdrNoShape, -1, Nothing).Delete()
        Stopped()
    End Sub

    Private Sub CheckForUpdatesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CheckForUpdatesToolStripMenuItem.Click
        On Error GoTo Stopped


        Dim upToDateMessage, MyActVer, MyrawData As String
        Dim MyMsg As String
        Dim MyWC As WebClient

        ' The running version is read from the menu item's text and compared as a plain string
        ' with the first line fetched from the server.
        MyActVer = My.Forms.frmMain.VersionToolStripMenuItem.Text

        MyWC = New WebClient

        ' Clearing the proxy makes the request go out directly, without any configured proxy.
        MyWC.Proxy = Nothing

        upToDateMessage = apitxt(-1908637681)
        ' Only the first line of the response is read; any error here jumps to the Stopped label,
        ' so a failed check ends silently.
        Dim sr As New StreamReader(MyWC.OpenRead(apitxt(-1908637658)))
        MyrawData = sr.ReadLine


        MyMsg = apitxt(-1908637582) & MyrawData & apitxt(-1908637552)
        Dim FirstChar As String = Microsoft.VisualBasic.Left(MyrawData, 1)
        ' A first line that is empty or starts with a non-digit produces no message at all; a line
        ' starting with a digit is either an exact match (up to date) or leads to a Yes/No prompt
        ' that opens a page.
        If IsNumeric(FirstChar) Then
            If MyrawData = MyActVer Then
                MsgBox(upToDateMessage)
            Else
                If MsgBox(MyMsg, MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then Process.Start(apitxt(-1908637562))

            End If
        End If
        MyWC.Dispose()
Stopped:
    End Sub

    Private Sub SetAllSpeedToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SetAllSpeedToolStripMenuItem.Click

        Try
            ' The file is reloaded on every click, so values saved by
            ' LaserspeedTextBox2_ValueChanged are picked up.
            settingsXml.Load(settingsPath)
            ' Each stored number is turned into a number by FromStoredNumber, converted by the
            ' document's ToUnits into millimetres and rounded to three decimals, so 12.34567 would
            ' show as 12.346.
            Me.LaserspeedTextBox10.Value = System.Math.Round(MainApplication.ActiveDocument.ToUnits(FromStoredNumber(settingsXml.DocumentElement.Item(apitxt(-1908636653)).InnerText), CorelDRAW.cdrUnit.cdrMillimeter), 3)
            Me.LaserspeedTextBox11.Value = System.Math.Round(MainApplication.ActiveDocument.ToUnits(FromStoredNumber(settingsXml.DocumentElement.Item(apitxt(-1908636647)).InnerText), CorelDRAW.cdrUnit.cdrMillimeter), 3)
            Me.DecimalLineDistanceTextBox1.Value = System.Math.Round(MainApplication.ActiveDocument.ToUnits(FromStoredNumber(settingsXml.DocumentElement.Item(apitxt(-1908636661)).InnerText), CorelDRAW.cdrUnit.cdrMillimeter), 3)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, Me.Text)
        End Try
    End Sub


    Private Sub GetSubPathSearchSpeedToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles GetSubPathSearchSpeedToolStripMenuItem.Click
        On Error GoTo Err_GetSubPathSearchSpeedToolStripMenuItem_Click
        Dim MySelection As CorelDRAW.Shape
        Dim CurrenShape As CorelDRAW.Shape
        Dim ActDoc As CorelDRAW.Document
        Dim UserDoneSearching As Boolean
        UserDoneSearching = False
        ActDoc = MainApplication.ActiveDocument
        Dim xOut, yOut, SegOffset As Double
        Dim KeyCode As Long
        Dim MySeg As CorelDRAW.Segment
        Dim AngleOut As Double
        Dim Start_x, Start_y, End_x, End_y As Double
        ' A False result jumps straight to the end label, leaving the angle control untouched.
        UserDoneSearching = ActDoc.GetUserClick(xOut, yOut, KeyCode, 100, False, CorelDRAW.cdrCursorShape.cdrCursorSmallcrosshair)
        If Not UserDoneSearching Then GoTo Err_GetSubPathSearchSpeedToolStripMenuItem_Click
        MySelection = MainApplication.ActiveDocument.ActivePage.SelectShapesAtPoint(xOut, yOut, False)

        For Each CurrenShape In MySelection.Shapes
            ' Every shape under the click that is not a curve is converted before testing, even if
            ' its outline turns out not to be the one clicked.
            If CurrenShape.Type <> CorelDRAW.cdrShapeType.cdrCurveShape Then CurrenShape.ConvertToCurves()

            ' Only a click on the outline counts; a click inside a fill is skipped, and if no
            ' shape qualifies the control keeps its value.
            If CurrenShape.IsOnShape(xOut, yOut, -1) = CorelDRAW.cdrPositionOfPointOverShape.cdrOnMarginOfShape Then
                MySeg = Nothing
                MySeg = CurrenShape.Curve.FindSegmentAtPoint(xOut, yOut, SegOffset, -1)

                Start_x = MySeg.StartNode.PositionX
                Start_y = MySeg.StartNode.PositionY
                End_x = MySeg.EndNode.PositionX
                End_y = MySeg.EndNode.PositionY
                ' The angle is that of the straight chord from start node to end node, ignoring
                ' any curvature, and Atan limits it to -90 to 90 degrees: from (10, 0) to (0, 10)
                ' gives 10 / -10 = -1, so -45, and a vertical chord divides by zero to give an
                ' infinite ratio and thus 90 or -90.
                AngleOut = Math.Atan((End_y - Start_y) / (End_x - Start_x))
                Me.LaserAngleNumericUpDown.Value = AngleOut * 180.0 / Math.PI
                ' Only the first shape whose outline was hit sets the angle.
                Exit For
            End If
        Next
Err_GetSubPathSearchSpeedToolStripMenuItem_Click:
    End Sub


    ''' <summary>
    ''' Same click, hit test and chord-angle calculation as the subpath handler above, but the
    ''' result goes into AllschriftWinkelCorelNumericUpDown.
    ''' </summary>
    Private Sub GetTextAngleToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles GetTextAngleToolStripMenuItem.Click
        On Error GoTo Err_GetTextAngleToolStripMenuItem_Click
        Dim MySelection As CorelDRAW.Shape
        Dim CurrenShape As CorelDRAW.Shape
        Dim ActDoc As CorelDRAW.Document
        Dim UserDoneSearching As Boolean
        UserDoneSearching = False
        ActDoc = MainApplication.ActiveDocument
        Dim xOut, yOut, SegOffset As Double
        Dim KeyCode As Long
        Dim MySeg As CorelDRAW.Segment
        Dim AngleOut As Double
        Dim Start_x, Start_y, End_x, End_y As Double
        UserDoneSearching = ActDoc.GetUserClick(xOut, yOut, KeyCode, 100, False, CorelDRAW.cdrCursorShape.cdrCursorSmallcrosshair)
        If Not UserDoneSearching Then GoTo Err_GetTextAngleToolStripMenuItem_Click

        MySelection = MainApplication.ActiveDocument.ActivePage.SelectShapesAtPoint(xOut, yOut, False)

        For Each CurrenShape In MySelection.Shapes
            If CurrenShape.Type <> CorelDRAW.cdrShapeType.cdrCurveShape Then CurrenShape.ConvertToCurves()

            If CurrenShape.IsOnShape(xOut, yOut, -1) = CorelDRAW.cdrPositionOfPointOverShape.cdrOnMarginOfShape Then
                MySeg = Nothing
                MySeg = CurrenShape.Curve.FindSegmentAtPoint(xOut, yOut, SegOffset, -1)

                Start_x = MySeg.StartNode.PositionX
                Start_y = MySeg.StartNode.PositionY
                End_x = MySeg.EndNode.PositionX
                End_y = MySeg.EndNode.PositionY
                AngleOut = Math.Atan((End_y - Start_y) / (End_x - Start_x))
                Me.AllschriftWinkelCorelNumericUpDown.Value = AngleOut * 180.0 / Math.PI
                Exit For
            End If
        Next
Err_GetTextAngleToolStripMenuItem_Click:
    End Sub

    Private Sub SetAllSpeedToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles SetAllSpeedToolStripMenuItem1.Click
        Try
            settingsXml.Load(settingsPath)
            ' Reads the same three settings elements as the first set-all handler, into a
            ' different set of controls.
            Me.GraviergeschwindigkeitNumericUpDown.Value = System.Math.Round(MainApplication.ActiveDocument.ToUnits(FromStoredNumber(settingsXml.DocumentElement.Item(apitxt(-1908636653)).InnerText), CorelDRAW.cdrUnit.cdrMillimeter), 3)
            Me.SchnittgeschwindigkeitNumericUpDown.Value = System.Math.Round(MainApplication.ActiveDocument.ToUnits(FromStoredNumber(settingsXml.DocumentElement.Item(apitxt(-1908636647)).InnerText), CorelDRAW.cdrUnit.cdrMillimeter), 3)
            Me.ZeilenabstandNumericUpDown2.Value = System.Math.Round(MainApplication.ActiveDocument.ToUnits(FromStoredNumber(settingsXml.DocumentElement.Item(apitxt(-1908636661)).InnerText), CorelDRAW.cdrUnit.cdrMillimeter), 3)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, Me.Text)
        End Try
    End Sub

    Private Sub SetAllSpeedToolStripMenuItem2_Click(sender As Object, e As EventArgs) Handles SetAllSpeedToolStripMenuItem2.Click
        Try
            settingsXml.Load(settingsPath)
            Me.LaserspeedTextBox102.Value = System.Math.Round(MainApplication.ActiveDocument.ToUnits(FromStoredNumber(settingsXml.DocumentElement.Item(apitxt(-1908636653)).InnerText), CorelDRAW.cdrUnit.cdrMillimeter), 3)
            Me.LaserspeedTextBox112.Value = System.Math.Round(MainApplication.ActiveDocument.ToUnits(FromStoredNumber(settingsXml.DocumentElement.Item(apitxt(-1908636647)).InnerText), CorelDRAW.cdrUnit.cdrMillimeter), 3)
            Me.DecimalLineDistanceTextBox11.Value = System.Math.Round(MainApplication.ActiveDocument.ToUnits(FromStoredNumber(settingsXml.DocumentElement.Item(apitxt(-1908636661)).InnerText), CorelDRAW.cdrUnit.cdrMillimeter), 3)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, Me.Text)
        End Try
    End Sub

    Private Sub SetAllSpeedToolStripMenuItem3_Click(sender As Object, e As EventArgs) Handles SetAllSpeedToolStripMenuItem3.Click
        Try
            settingsXml.Load(settingsPath)
            Me.LaserspeedTextBox0111.Value = System.Math.Round(MainApplication.ActiveDocument.ToUnits(FromStoredNumber(settingsXml.DocumentElement.Item(apitxt(-1908636647)).InnerText), CorelDRAW.cdrUnit.cdrMillimeter), 3)
            ' Power is taken as stored, with no unit conversion or rounding.
            Me.LaserpowerNumericUpDown6.Value = FromStoredNumber(settingsXml.DocumentElement.Item(apitxt(-1908636614)).InnerText)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, Me.Text)
        End Try
    End Sub

    Private Sub setAllSpeedToolStripMenuItem4_Click(sender As Object, e As EventArgs) Handles setAllSpeedToolStripMenuItem4.Click
        Try
            settingsXml.Load(settingsPath)
            ' Power is read before the speed is set because assigning LaserspeedTextBox2 raises
            ' LaserspeedTextBox2_ValueChanged, which writes LaserpowerNumericUpDown7's current
            ' value into the power element and saves the file.
            Dim power As String = FromStoredNumber(settingsXml.DocumentElement.Item(apitxt(-1908636633)).InnerText)
            Me.LaserspeedTextBox2.Value = System.Math.Round(MainApplication.ActiveDocument.ToUnits(FromStoredNumber(settingsXml.DocumentElement.Item(apitxt(-1908636647)).InnerText), CorelDRAW.cdrUnit.cdrMillimeter), 3)
            ' This assignment raises ValueChanged again, so both values are written back and
            ' saved.
            Me.LaserpowerNumericUpDown7.Value = power
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, Me.Text)
        End Try
    End Sub

    Private Sub ToolStripMenuItem6_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem6.Click
        ToolbarSearchControl.Show()
        Dim X, Y, W, h As Long

        X = Me.Left
        Y = Me.Top
        W = cBoxChangeRemoveDifference.Left
        h = cBoxChangeRemoveDifference.Bottom

        ' Form position plus the combo box's left edge and bottom gives the placement; with the
        ' form at (100, 50) and the box at left 200, bottom 30, the control lands at left 300, top
        ' 107.
        ToolbarSearchControl.Left = X + W
        ToolbarSearchControl.Top = Y + h + 27

    End Sub

    ''' <summary>
    ''' Handles both the speed and the power control, and each change rewrites both elements and
    ''' saves the whole file.
    ''' </summary>
    Private Sub LaserspeedTextBox2_ValueChanged(sender As Object, e As EventArgs) Handles LaserspeedTextBox2.ValueChanged, LaserpowerNumericUpDown7.ValueChanged
        Try
            ' Setting the document unit to millimetres first makes ToUnits treat the control value
            ' as millimetres and convert it to DefaultUnit for storage; the unit change persists
            ' on the document.
            MainApplication.ActiveDocument.Unit = CorelDRAW.cdrUnit.cdrMillimeter
            settingsXml.DocumentElement.Item(apitxt(-1908636647)).InnerText = ToStoredNumber(MainApplication.ActiveDocument.ToUnits(Convert.ToDouble(Me.LaserspeedTextBox2.Value), DefaultUnit))
            settingsXml.DocumentElement.Item(apitxt(-1908636633)).InnerText = Me.LaserpowerNumericUpDown7.Value
            settingsXml.Save(settingsPath)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, Me.Text)
        End Try
    End Sub
    Private Sub btnLaserSpeed_Click(sender As Object, e As EventArgs) Handles btnLaserSpeed.Click
        ' Opens the laser menu just below the button, aligned with its left edge.
        ContextMenuStripLaser.Show(btnLaserSpeed, 0, btnLaserSpeed.Height)
    End Sub

    ''' <summary>
    ''' Every message, element name, query and address in this file goes through this wrapper, which
    ''' passes the key unchanged to h.bn.
    ''' </summary>
    Private Function apitxt(ByVal N As Integer) As String
        Return h.bn(N)
    End Function


End Class
