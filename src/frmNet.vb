' Provides a draggable tool panel that works on the active shape in the host drawing application.
' Its buttons can draw arrowed start markers named "ugl", move a closed subpath's start to a
' chosen node, reverse subpaths, build an inside contour track, and lay out a measured strip with
' numbered node markers for each subpath. frmNet_Load must run first, because it sets UserUnit and
' lbl_1, which every handler uses. Button2 and Button4 end by calling Button3_Click to redraw the
' markers. Button5 depends on the shapes that Button1 names "Контур" and "дорожка". Settings are
' kept in an XML file in millimetres and converted to the ruler's unit.
Imports CorelDRAW

Public Class frmNet
    ''' <summary>
    ''' With XmlResolver set to Nothing, loading never fetches external DTDs or entities. This one
    ''' document is shared by frmNet_Load, Button7 and Button8, so Button7 writes into whatever was
    ''' loaded last.
    ''' </summary>
    Private xmlDoc As New Xml.XmlDocument With {.XmlResolver = Nothing}
    ''' <summary>
    ''' Settings file in the roaming application data folder. Its root must hold the elements
    ''' RadRast, PodhVal, тираж, Ud_lin and Bac_color, because each is read by name with Item.
    ''' </summary>
    Private xmlfile As String = Environ("appdata") & "\LED_setings.xml"
    ''' <summary>
    ''' Step for the three spin boxes, chosen per unit in frmNet_Load. It is a Decimal because
    ''' NumericUpDown.Increment is a Decimal.
    ''' </summary>
    Private incr As Decimal
    Private incrSm As Single
    Dim _formStartLocation As System.Drawing.Point = Nothing
    ''' <summary>
    ''' Distance from the form's top-left corner to the cursor, captured on mouse down so that
    ''' dragging keeps the form in the same place under the cursor.
    ''' </summary>
    Dim _xOffset As Integer
    Dim _yOffset As Integer
    ''' <summary>
    ''' Top-most tool window that hosts Progress. It is created once, shown by showProg and only
    ''' hidden by Finish, so it is reused on every run.
    ''' </summary>
    Private TopForm As New Form
    Private Progress As New ProgressBar

    Private Sub frmNet_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown
        ' Example: the form is at (100,100) and the press is at (130,110), so the offsets are 30
        ' and 10.
        _xOffset = MousePosition.X - Me.Location.X
        _yOffset = MousePosition.Y - Me.Location.Y
    End Sub

    Private Sub frmNet_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove
        ' While the left button is held, the form is placed at the cursor minus the stored
        ' offsets. With the offsets above, a cursor at (200,150) puts the form at (170,140).
        If e.Button = System.Windows.Forms.MouseButtons.Left Then
            _formStartLocation = MousePosition
            _formStartLocation.X = _formStartLocation.X - _xOffset
            _formStartLocation.Y = _formStartLocation.Y - _yOffset
            Me.Location = _formStartLocation
        End If
    End Sub

    ''' <summary>
    ''' Marks where each subpath of the active shape starts and which way it runs. The first segment
    ''' of every subpath is copied into a separate curve with a thick green outline and arrowheads,
    ''' and each copy is named "ugl". Button2 and Button4 call this handler to refresh the markers
    ''' after they change a path.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        If IsNothing(objApp.ActiveShape) Then
            MsgBox("Не выбран объект.", vbExclamation)
            Exit Sub
        End If
        If objApp.ActiveShape.Type = cdrShapeType.cdrTextShape Then
            MsgBox("Неверный тип объекта.", vbExclamation)
            Exit Sub
        End If
        ' The error handler is set only after the checks, so the early exits above skip
        ' EndCommandGroup; the command group is opened only after they pass.
        On Error GoTo Final

        objApp.ActiveDocument.BeginCommandGroup("mirror")
        objApp.Optimization = True
        Dim tmpShape As CorelDRAW.Shape
        tmpShape = objApp.ActiveShape
        ' Deletes every existing "ugl" marker on the page, including markers of other shapes, so
        ' that markers never pile up across runs.
        objApp.ActiveDocument.ActivePage.Shapes.FindShapes(Query:="@name='ugl'").Delete()
        ' The conversion changes the user's shape itself, inside the command group, so a single
        ' undo reverts it. Curve and SubPaths are only available on curves.
        If tmpShape.Type <> cdrShapeType.cdrCurveShape Then
            tmpShape.ConvertToCurves()
        End If
        ' The markers are three times this shape's outline width, so a shape with no outline is
        ' given one before its width is read.
        If tmpShape.Outline.Type = cdrOutlineType.cdrNoOutline Then
            tmpShape.Outline.Type = cdrOutlineType.cdrOutline
        End If

        Dim scurve As CorelDRAW.Curve
        Dim subpath As SubPath
        Dim tmpshape2 As CorelDRAW.Shape

        For Each subpath In tmpShape.Curve.SubPaths
            ' Segments(1) begins at the subpath's start node, so this copy of that one segment
            ' points from the start along the path's direction.
            scurve = subpath.Segments(1).GetCopy
            tmpshape2 = objApp.ActiveLayer.CreateCurve(scurve)
            ' Example: an outline 0.5 wide gives markers 1.5 wide.
            tmpshape2.Outline.SetProperties(Width:=tmpShape.Outline.Width * 3, Color:=objApp.CreateRGBColor(51, 204, 102), StartArrow:=objApp.ArrowHeads(53), EndArrow:=objApp.ArrowHeads(2))
            tmpshape2.Name = "ugl"
        Next subpath

        ' Reselects the original shape so that it stays the active shape for the user and for the
        ' handlers that called this one.
        tmpShape.CreateSelection()
' Every path past the checks, including errors, ends here so Optimization is switched off and the
' window redrawn.
Final:
        objApp.ActiveDocument.EndCommandGroup()
        objApp.Clipboard.Clear()
        objApp.Optimization = False
        objApp.ActiveWindow.Refresh()
        objApp.Application.Refresh()

    End Sub

    ''' <summary>
    ''' Makes the one selected node the start node of its closed subpath. Breaking the path at the
    ''' node opens it there, and closing it again keeps that node as the start. The node's previous
    ''' type is then restored on the new start node. The command group opens before the checks, so
    ''' every exit passes Final.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        On Error GoTo Final
        objApp.ActiveDocument.BeginCommandGroup("Отразить по вертикали")
        If IsNothing(objApp.ActiveShape) Then
            MsgBox("Не выбран объект.", vbExclamation)
            GoTo Final
        End If
        Dim tmpShape As CorelDRAW.Shape
        tmpShape = objApp.ActiveShape
        Dim shape_yi As Double
        Dim shape_xi As Double
        Dim shape_width As Double
        Dim shape_height As Double
        ' The bounding box is captured before the path changes. It later defines the area in which
        ' old markers are looked for.
        tmpShape.GetBoundingBox(shape_xi, shape_yi, shape_width, shape_height)
        If tmpShape.Type <> cdrShapeType.cdrCurveShape Then
            MsgBox("Неверный тип объекта.", vbExclamation)
            GoTo Final
        End If
        Dim crvSelNodeRange As CorelDRAW.NodeRange
        crvSelNodeRange = tmpShape.Curve.Selection
        ' Any count other than one stops here, whether no nodes or several are selected.
        If crvSelNodeRange.Count <> 1 Then
            MsgBox("Не выбрана только одна нода.", vbExclamation)
            GoTo Final
        End If
        Dim SelectedNode As CorelDRAW.Node
        SelectedNode = crvSelNodeRange.Item(1)
        Dim SelectedSubPath As CorelDRAW.SubPath
        SelectedSubPath = SelectedNode.SubPath
        If Not SelectedSubPath.Closed Then
            MsgBox("Текущий контур не замкнут. Сделать его закрытым невозможно.", vbExclamation)
            GoTo Final
        End If
        Dim CurrentNodeType As CorelDRAW.cdrNodeType
        ' The type is saved before the break and close, which can change the node's type; it is
        ' reapplied at the new start.
        CurrentNodeType = SelectedNode.Type
        SelectedNode.BreakApart()
        SelectedSubPath.Closed = True
        SelectedSubPath.StartNode.Type = CurrentNodeType
        tmpShape.CreateSelection()
        ' With the last argument True, shapes that only touch the box are selected too, so markers
        ' lying along the shape's edge are included before the "ugl" ones are deleted.
        objApp.ActivePage.SelectShapesFromRectangle(shape_xi, shape_yi + shape_height, shape_xi + shape_width, shape_yi, True)
        objApp.ActiveSelection.Shapes.FindShapes(Query:="@name='ugl'").Delete()
        ' Redraws the start markers at the new start. Button3_Click opens and ends its own command
        ' group inside this one.
        Button3_Click(AcceptButton, AcceptButton)
        tmpShape.CreateSelection()
Final:
        objApp.ActiveDocument.EndCommandGroup()
    End Sub

    ''' <summary>
    ''' Reverses the direction of each subpath that holds at least one selected node. The change is
    ''' made on a copy of the curve and then written back in one assignment, after which the start
    ''' markers are redrawn so their arrows show the new direction.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        On Error GoTo Final
        objApp.ActiveDocument.BeginCommandGroup("reverse curve")
        objApp.Optimization = True
        If IsNothing(objApp.ActiveShape) Then
            MsgBox("Не выбран объект.", vbExclamation)
            GoTo Final
        End If
        Dim tmpShape As CorelDRAW.Shape
        tmpShape = objApp.ActiveShape
        Dim shape_yi As Double
        Dim shape_xi As Double
        Dim shape_width As Double
        Dim shape_height As Double
        tmpShape.GetBoundingBox(shape_xi, shape_yi, shape_width, shape_height)
        If tmpShape.Type <> cdrShapeType.cdrCurveShape Then
            MsgBox("Неверный тип объекта.", vbExclamation)
            GoTo Final
        End If
        Dim crvSelNodeRange As CorelDRAW.NodeRange
        crvSelNodeRange = tmpShape.Curve.Selection
        If crvSelNodeRange.Count = 0 Then
            MsgBox("Нет выбранных нод.", vbExclamation)
            GoTo Final
        End If
        Dim crvCopy As CorelDRAW.Curve
        Dim reverseSubPath() As Boolean
        ' ReDim(n) gives indexes 0 to n, which fits SubPath.Index when it counts from 1. Example:
        ' three subpaths give slots 0 to 3, and slot 0 is never set.
        ReDim reverseSubPath(tmpShape.Curve.SubPaths.Count)
        For Each SelectedNode As CorelDRAW.Node In crvSelNodeRange
            ' Several selected nodes on the same subpath set the same flag, so each subpath is
            ' reversed only once.
            reverseSubPath(SelectedNode.SubPath.Index) = True
        Next
        ' Index numbering in the copy matches the live curve, so the flags gathered from the live
        ' selection apply to it.
        crvCopy = tmpShape.Curve.GetCopy
        For Each tmpSubpath As CorelDRAW.SubPath In crvCopy.SubPaths
            If reverseSubPath(tmpSubpath.Index) = True Then
                tmpSubpath.ReverseDirection()
            End If
        Next
        ' CopyAssign replaces the shape's whole curve with the reversed copy.
        tmpShape.Curve.CopyAssign(crvCopy)

        objApp.ActivePage.SelectShapesFromRectangle(shape_xi, shape_yi + shape_height, shape_xi + shape_width, shape_yi, True)
        objApp.ActiveSelection.Shapes.FindShapes(Query:="@name='ugl'").Delete()

        Button3_Click(AcceptButton, e)
Final:
        objApp.ActiveDocument.EndCommandGroup()
        objApp.Clipboard.Clear()
        objApp.Optimization = False
        objApp.ActiveWindow.Refresh()
        objApp.Application.Refresh()
    End Sub

    ''' <summary>
    ''' The ruler's horizontal unit sets the label, the spin step and UserUnit. Any other unit falls back
    ''' to millimetres.
    ''' </summary>
    Private Sub frmNet_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        Dim tempStyle As String
        Select Case objApp.ActiveDocument.Rulers.HUnits
            Case cdrUnit.cdrMillimeter
                ' Whichever unit is matched, lbl_1, incr and UserUnit are set together, and later
                ' code relies on all three agreeing.
                lbl_1 = "мм."
                incr = CDec(1)
                incrSm = 0.025
                UserUnit = cdrUnit.cdrMillimeter
            Case cdrUnit.cdrCentimeter
                lbl_1 = " см."
                incr = CDec(0.1)
                incrSm = 0.003
                UserUnit = cdrUnit.cdrCentimeter
            Case cdrUnit.cdrMeter
                lbl_1 = " м."
                incr = CDec(0.001)
                incrSm = 0.001
                UserUnit = cdrUnit.cdrMeter
            Case cdrUnit.cdrInch
                lbl_1 = " дюйм."
                incr = CDec(0.04)
                incrSm = 0.001
                UserUnit = cdrUnit.cdrInch
            Case cdrUnit.cdrFoot
                lbl_1 = " фут."
                incr = CDec(0.004)
                incrSm = 0.001
                UserUnit = cdrUnit.cdrFoot
            Case cdrUnit.cdrYard
                lbl_1 = " пт."
                incr = CDec(0.001)
                incrSm = 0.001
                UserUnit = cdrUnit.cdrYard
            Case Else
                lbl_1 = "мм."
                incr = CDec(1)
                incrSm = 0.025
                UserUnit = cdrUnit.cdrMillimeter
        End Select
        Me.Label2.Text = lbl_1
        Me.Label3.Text = lbl_1
        Me.Label7.Text = lbl_1

        Me.NumericUpDown1.Increment = incr
        Me.NumericUpDown2.Increment = incr
        Me.NumericUpDown9.Increment = incr

        ' There is no Try around this load, unlike in Button8. A missing file or element raises an
        ' exception, and the lines after it do not run.
        xmlDoc.Load(xmlfile)
        tempStyle = xmlDoc.DocumentElement.Item("Bac_color").InnerText
        Me.BackColor = System.Drawing.Color.FromName(tempStyle)

        ' The file holds millimetres. ToUnits converts them into UserUnit, set as the document unit,
        ' rounded to the three decimals the boxes show; 25.4 in an inch document gives 1.000. A
        ' value above a box's Maximum (100 for this one, 1000 for the others) throws.
        objApp.ActiveDocument.Unit = UserUnit
        Me.NumericUpDown1.Value = CDec(Math.Round(objApp.ActiveDocument.ToUnits(CDbl(FromStoredNumber(xmlDoc.DocumentElement.Item("RadRast").InnerText)), cdrUnit.cdrMillimeter), 3))
        Me.NumericUpDown2.Value = CDec(Math.Round(objApp.ActiveDocument.ToUnits(CDbl(FromStoredNumber(xmlDoc.DocumentElement.Item("PodhVal").InnerText)), cdrUnit.cdrMillimeter), 3))
        Me.NumericUpDown9.Value = CDec(Math.Round(objApp.ActiveDocument.ToUnits(CDbl(FromStoredNumber(xmlDoc.DocumentElement.Item("тираж").InnerText)), cdrUnit.cdrMillimeter), 3))
        ' Ud_lin is written by Button7 as CStr of a Boolean, that is "True" or "False", and CBool
        ' reads it back.
        Me.CheckBox2.Checked = CBool(xmlDoc.DocumentElement.Item("Ud_lin").InnerText)

        ' Repeats the rule in NumericUpDown1_ValueChanged. It covers the case where setting Value
        ' raised no ValueChanged event because the value did not change.
        If Me.NumericUpDown1.Value = 0 Then
            Me.Button1.Enabled = False
        Else
            Me.Button1.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' Builds a track from the active shape. A single inside contour step at half the
    ''' NumericUpDown1 width is separated from the shape and given a white 50% transparent fill and
    ''' a red outline. The contour is named "дорожка" and the source is named "Контур" and locked,
    ''' so that Button5 can measure the track and then clean both up. Example: a width of 10 places
    ''' the contour 5 inside the outline.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Because of Resume Next, any failing call is skipped and the lines after it still run, so
        ' EndCommandGroup is still reached.
        On Error Resume Next
        objApp.ActiveDocument.Unit = UserUnit
        If Me.NumericUpDown1.Value = 0 Then
            Return
        End If

        If IsNothing(objApp.ActiveShape) Then
            MsgBox("Не выбран объект.", vbExclamation)
            Return
        End If

        Dim contourOffset As Double
        objApp.ActiveDocument.BeginCommandGroup("Маркировка лотков")
        contourOffset = Convert.ToDouble(Me.NumericUpDown1.Value)
        Dim tmpShape As CorelDRAW.Shape
        tmpShape = objApp.ActiveShape
        ' The shape is converted on every run, even when it is already a curve, before it is named
        ' and contoured.
        tmpShape.ConvertToCurves()
        tmpShape.Name = "Контур"
        If tmpShape.Outline.Type = cdrOutlineType.cdrNoOutline Then
            ' The width is set in points, so the hairline is 0.25 pt whatever UserUnit is. The unit is
            ' switched back before anything else is measured.
            objApp.ActiveDocument.Unit = cdrUnit.cdrPoint
            tmpShape.Outline.Width = 0.25
            objApp.ActiveDocument.Unit = UserUnit
        End If
        Dim tmpShapeRange As CorelDRAW.ShapeRange
        ' Separate splits the contour object into standalone shapes. The returned range is added
        ' to the selection and the source is then removed from it, so the contour is the active
        ' shape read just below.
        tmpShapeRange = tmpShape.CreateContour(cdrContourDirection.cdrContourInside, contourOffset / 2, 1, cdrFountainFillBlendType.cdrDirectFountainFillBlend).Separate
        tmpShapeRange.AddToSelection()
        tmpShape.RemoveFromSelection()
        Dim tmpShape2 As CorelDRAW.Shape
        tmpShape2 = objApp.ActiveShape
        tmpShape2.Name = "дорожка"
        tmpShape2.Fill.ApplyUniformFill(objApp.CreateRGBColor(255, 255, 255))
        With tmpShape2.Transparency
            .ApplyUniformTransparency(50)
            .AppliedTo = cdrTransparencyAppliedTo.cdrApplyToFill
            .MergeMode = cdrMergeMode.cdrMergeNormal
        End With
        tmpShape2.Outline.Color.RGBAssign(255, 0, 0)
        ' The source is locked so that it stays put while the track is used. Button5 unlocks it by
        ' name when it finishes.
        tmpShape.Locked = True
        tmpShape2.OrderToFront()

        objApp.ActiveDocument.EndCommandGroup()
    End Sub

    Private Sub NumericUpDown1_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumericUpDown1.ValueChanged
        If Me.NumericUpDown1.Value = 0 Then
            Me.Button1.Enabled = False
        Else
            Me.Button1.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Measures every subpath of the one selected curve. For each subpath it draws a strip of
    ''' height Podhv whose length is the subpath's length. Ticks, length labels and numbered circles
    ''' mark each cusp node in orange and each switch between a line and a curve segment in green.
    ''' Next to the strip it draws a legend and a scaled copy of the subpath with matching numbers.
    ''' Strips stack downward, one per subpath.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        objApp.ActiveDocument.ReferencePoint = cdrReferencePoint.cdrBottomLeft
        If IsNothing(objApp.ActiveShape) Then
            MsgBox("Не выбран объект.", vbExclamation)
            Exit Sub
        End If
        If objApp.ActiveSelection.Type = cdrShapeType.cdrGroupShape Then

            MsgBox("Не выбран объект.", vbExclamation)
            Exit Sub
        End If

        ' "ugl" markers drawn by Button3 are dropped from the selection, so they do not count
        ' against the one-object check.
        objApp.ActiveSelection.Shapes.FindShapes(Name:="ugl").RemoveFromSelection()
        If objApp.ActiveSelection.Shapes.Count > 1 Then
            MsgBox("Выброво много объектов. Должен быть выделен один объект.", vbExclamation)
            Exit Sub
        End If

        objApp.ActiveDocument.Unit = UserUnit
        ' Past this point, errors jump to Final, where Finish ends the command group opened on the
        ' next line and hides the progress window.
        On Error GoTo Final
        objApp.ActiveDocument.BeginCommandGroup("mark node")
        objApp.Optimization = True
        Dim tmpShape1 As CorelDRAW.Shape
        Dim thumbWidth, thumbHeight, rY0, rYi, Width_s As Double
        Dim scurve As CorelDRAW.Curve
        Dim tmpShape2 As CorelDRAW.Shape
        Dim tmp_ind, ind_sp, ind_shape, all_shapes As Integer
        Dim Podhv, diametr_point As Double

        Podhv = Convert.ToDouble(Me.NumericUpDown2.Value)
        If Me.CheckBox2.Checked = True Then
            Width_s = Convert.ToDouble(Me.NumericUpDown9.Value)
        Else
            Width_s = 0
        End If
        Dim CountShau, podhvOdsh As Double

        Dim obj_used As CorelDRAW.Shape = objApp.ActiveShape
        obj_used.ConvertToCurves()
        tmpShape1 = objApp.ActiveShape
        If tmpShape1.Name = "дорожка" Then
            ' The "Точек" legend shows the NumericUpDown1 value only when the selected shape is
            ' the track made by Button1, and 0 otherwise.
            CountShau = Convert.ToDouble(Me.NumericUpDown1.Value)
        Else
            CountShau = 0
        End If
        Dim yi As Double
        Dim xi As Double
        Dim width As Double
        Dim height As Double
        tmpShape1.GetPosition(xi, yi)
        tmpShape1.GetSize(width, height)
        ' Scale for the thumbnail, so that the whole shape's height maps to the strip height.
        ' Example: Podhv 20 and a shape height of 200 give 0.1, so a 150 by 200 subpath shrinks to
        ' 15 by 20.
        podhvOdsh = Podhv / height
        Dim xi_text As Double
        ' Text offset and circle size are fixed 10 mm and 3 mm, converted into UserUnit.
        xi_text = objApp.ActiveDocument.ToUnits(10, cdrUnit.cdrMillimeter)
        diametr_point = objApp.ActiveDocument.ToUnits(3, cdrUnit.cdrMillimeter)

        Me.Cursor = Cursors.WaitCursor
        ind_shape = 0
        all_shapes = tmpShape1.Curve.Segments.Count
        showProg(all_shapes, "Проход 1")
        Me.Progress.Value = 0
        For ind_sp = 1 To tmpShape1.Curve.SubPaths.Count
            Dim ryellow As CorelDRAW.Color
            Dim rblack As CorelDRAW.Color
            ryellow = New CorelDRAW.Color
            rblack = New CorelDRAW.Color
            ' rY0 accumulates segment lengths. After segment k it is the distance along the path
            ' from the start node to that segment's end. Example: lengths 30 and 40 give a tick at
            ' 30 and an end at 70.
            rY0 = 0
            ' The subpath is copied before anything is drawn. The copy becomes the thumbnail after
            ' the strip is finished.
            scurve = tmpShape1.Curve.SubPaths(ind_sp).GetCopy()
            For tmp_ind = 1 To tmpShape1.Curve.SubPaths(ind_sp).Segments.Count

                rY0 += tmpShape1.Curve.SubPaths(ind_sp).Segments(tmp_ind).Length
                ' The last segment is skipped because its end node is marked by the end label and
                ' circle drawn after the loop.
                If tmp_ind < tmpShape1.Curve.SubPaths(ind_sp).Segments.Count Then
                    If tmpShape1.Curve.SubPaths(ind_sp).Segments(tmp_ind).EndNode.Type = cdrNodeType.cdrCuspNode Then
                        ind_shape += 1
                        ryellow.RGBAssign(255, 100, 0)
                        ' Strip n has its bottom at yi − n·(Podhv + 8·xi_text). With Podhv 20 and
                        ' xi_text 10 mm, strip 1 sits at yi − 100 and strip 2 at yi − 200.
                        DrawTick(xi + rY0, yi - (Podhv + xi_text * 8) * ind_sp, Podhv, ryellow)
                        ' The label sits xi_text below the strip and is rotated 90° about its own
                        ' anchor, so it reads vertically under the tick.
                        tmpShape2 = objApp.ActiveLayer.CreateArtisticText(xi + rY0, yi - xi_text - (Podhv + xi_text * 8) * ind_sp, Math.Round(rY0, 3) & " " & lbl_1, Size:=12, Alignment:=cdrAlignment.cdrCenterAlignment)
                        tmpShape2.SetRotationCenter(xi + rY0, yi - xi_text - (Podhv + xi_text * 8) * ind_sp)
                        tmpShape2.Rotate(90)
                        ryellow.RGBAssign(255, 255, 255)
                        rblack.RGBAssign(0, 0, 0)
                        DrawNumberedCircle(xi + rY0, yi - xi_text / 2 - (Podhv + xi_text * 8) * ind_sp, diametr_point, ind_shape, ryellow, rblack)
                    End If
                    ' And binds tighter than Or. The test is therefore (not cusp and line, next
                    ' not line) or (not cusp and not line, next line): a smooth node where the
                    ' segment kind switches between line and curve.
                    If Not tmpShape1.Curve.SubPaths(ind_sp).Segments(tmp_ind).EndNode.Type = cdrNodeType.cdrCuspNode And _
                    tmpShape1.Curve.SubPaths(ind_sp).Segments(tmp_ind).Type = cdrSegmentType.cdrLineSegment And _
                    Not tmpShape1.Curve.SubPaths(ind_sp).Segments(tmp_ind).Next.Type = cdrSegmentType.cdrLineSegment Or _
                    Not tmpShape1.Curve.SubPaths(ind_sp).Segments(tmp_ind).EndNode.Type = cdrNodeType.cdrCuspNode And _
                    Not tmpShape1.Curve.SubPaths(ind_sp).Segments(tmp_ind).Type = cdrSegmentType.cdrLineSegment And _
                    tmpShape1.Curve.SubPaths(ind_sp).Segments(tmp_ind).Next.Type = cdrSegmentType.cdrLineSegment Then
                        ind_shape += 1
                        ryellow.RGBAssign(0, 150, 50)
                        DrawTick(xi + rY0, yi - (Podhv + xi_text * 8) * ind_sp, Podhv, ryellow)
                        tmpShape2 = objApp.ActiveLayer.CreateArtisticText(xi + rY0, yi - xi_text - (Podhv + xi_text * 8) * ind_sp, Math.Round(rY0, 3) & " " & lbl_1, Size:=12, Alignment:=cdrAlignment.cdrCenterAlignment)
                        tmpShape2.SetRotationCenter(xi + rY0, yi - xi_text - (Podhv + xi_text * 8) * ind_sp)
                        tmpShape2.Rotate(90)
                        ryellow.RGBAssign(255, 255, 255)
                        rblack.RGBAssign(0, 0, 0)
                        DrawNumberedCircle(xi + rY0, yi - xi_text / 2 - (Podhv + xi_text * 8) * ind_sp, diametr_point, ind_shape, ryellow, rblack)
                    End If
                End If
            Next
            Dim tmzShape3 As Shape
            ' The rectangle starts at xi and is as long as the whole subpath, since rY0 now holds
            ' the full length.
            objApp.ActiveLayer.CreateRectangle2(xi, yi - (Podhv + xi_text * 8) * ind_sp, rY0, Podhv)
            tmzShape3 = objApp.ActiveLayer.CreateArtisticText(xi, yi - xi_text - (Podhv + xi_text * 8) * ind_sp, 0 & " " & lbl_1, Size:=12, Alignment:=cdrAlignment.cdrCenterAlignment)
            tmzShape3.SetRotationCenter(xi, yi - xi_text - (Podhv + xi_text * 8) * ind_sp)
            tmzShape3.Rotate(90)
            ryellow.RGBAssign(255, 255, 255)
            rblack.RGBAssign(0, 0, 0)
            ' The start of the strip and, below, its end both get circles numbered 0.
            DrawNumberedCircle(xi, yi - xi_text / 2 - (Podhv + xi_text * 8) * ind_sp, diametr_point, 0, ryellow, rblack)

            tmzShape3 = objApp.ActiveLayer.CreateArtisticText(xi + rY0, yi - xi_text - (Podhv + xi_text * 8) * ind_sp, Math.Round(rY0, 3) & " " & lbl_1, Size:=12, Alignment:=cdrAlignment.cdrCenterAlignment)
            tmzShape3.SetRotationCenter(xi + rY0, yi - xi_text - (Podhv + xi_text * 8) * ind_sp)
            tmzShape3.Rotate(90)
            ryellow.RGBAssign(255, 255, 255)
            rblack.RGBAssign(0, 0, 0)
            DrawNumberedCircle(xi + rY0, yi - xi_text / 2 - (Podhv + xi_text * 8) * ind_sp, diametr_point, 0, ryellow, rblack)

            ' Width_s is 0 when the box is unchecked. Otherwise a grey extension of that length
            ' follows the end, labelled with the total length plus the extension.
            If Me.CheckBox2.Checked = True And Width_s > 0 Then
                Dim tm_s As CorelDRAW.Shape
                tm_s = objApp.ActiveLayer.CreateRectangle2(xi + rY0, yi - (Podhv + xi_text * 8) * ind_sp, Width_s, Podhv)
                tm_s.Fill.ApplyUniformFill(objApp.CreateRGBColor(230, 230, 230))
                tmzShape3 = objApp.ActiveLayer.CreateArtisticText(xi + rY0 + Width_s, yi - xi_text - (Podhv + xi_text * 8) * ind_sp, Math.Round(rY0 + Width_s, 3) & " " & lbl_1, Size:=12, Alignment:=cdrAlignment.cdrCenterAlignment)
                tmzShape3.SetRotationCenter(xi + rY0 + Width_s, yi - xi_text - (Podhv + xi_text * 8) * ind_sp)
                tmzShape3.Rotate(90)
            End If

            Dim tmzShape4 As Shape

            ' The legend lines are placed xi_text to the right of the strip, or of its extension,
            ' and step down by 0.75·xi_text each.
            tmzShape4 = objApp.ActiveLayer.CreateArtisticText(xi + rY0 + xi_text + Width_s, yi + Podhv / 2 - (Podhv + xi_text * 8) * ind_sp, _
                "Ширина: " & Podhv & " " & lbl_1, Size:=12, Alignment:=cdrAlignment.cdrLeftAlignment)
            tmzShape4.Fill.ApplyUniformFill(objApp.CreateRGBColor(255, 100, 0))

            tmzShape4 = objApp.ActiveLayer.CreateArtisticText(xi + rY0 + xi_text + Width_s, yi + Podhv / 2 - xi_text * 1.5 / 2 - (Podhv + xi_text * 8) * ind_sp, _
               "Точек: " & CountShau & " " & lbl_1, Size:=12, Alignment:=cdrAlignment.cdrLeftAlignment)
            tmzShape4.Fill.ApplyUniformFill(objApp.CreateRGBColor(255, 100, 0))

            tmzShape4 = objApp.ActiveLayer.CreateArtisticText(xi + rY0 + xi_text + Width_s, yi + Podhv / 2 - xi_text * 1.5 - (Podhv + xi_text * 8) * ind_sp, _
                "Тираж: " & Width_s & " " & lbl_1, Size:=12, Alignment:=cdrAlignment.cdrLeftAlignment)
            tmzShape4.Fill.ApplyUniformFill(objApp.CreateRGBColor(255, 100, 0))

            tmpShape2 = objApp.ActiveLayer.CreateCurve(scurve)
            tmpShape2.CreateSelection()
            ' With the reference point at bottom-right, SetSize and SetPosition keep the
            ' thumbnail's bottom-right corner fixed. It ends 2·xi_text left of the strip's start,
            ' on the strip's bottom line.
            objApp.ActiveDocument.ReferencePoint = cdrReferencePoint.cdrBottomRight
            tmpShape2.GetSize(thumbWidth, thumbHeight)

            tmpShape2.SetSize(thumbWidth * podhvOdsh, thumbHeight * podhvOdsh)
            tmpShape2.SetPosition(xi - xi_text * 2, yi - (Podhv + xi_text * 8) * ind_sp)
            objApp.Optimization = True

            ' Later drawing expects a bottom-left reference point, which DrawTick also sets.
            objApp.ActiveDocument.ReferencePoint = cdrReferencePoint.cdrBottomLeft

            ' From here rY0 and rYi hold page coordinates of the thumbnail's nodes rather than a
            ' distance.
            rY0 = tmpShape2.Curve.SubPaths(1).StartNode.PositionX
            rYi = tmpShape2.Curve.SubPaths(1).StartNode.PositionY

            ryellow.RGBAssign(255, 255, 255)
            rblack.RGBAssign(0, 0, 0)
            DrawNumberedCircle(rY0, rYi, diametr_point, 0, ryellow, rblack)
            ind_shape = 0
            ' The same two tests as for the strip, restarted from 0, so each thumbnail circle
            ' carries the same number as its tick on the strip.
            For tmp_ind = 1 To tmpShape2.Curve.SubPaths(1).Segments.Count

                If tmp_ind < tmpShape2.Curve.SubPaths(1).Segments.Count Then
                    If tmpShape2.Curve.SubPaths(1).Segments(tmp_ind).EndNode.Type = cdrNodeType.cdrCuspNode Then
                        rY0 = tmpShape2.Curve.SubPaths(1).Segments(tmp_ind).EndNode.PositionX
                        rYi = tmpShape2.Curve.SubPaths(1).Segments(tmp_ind).EndNode.PositionY
                        ryellow.RGBAssign(255, 100, 0)
                        rblack.RGBAssign(255, 255, 255)
                        ind_shape += 1
                        DrawNumberedCircle(rY0, rYi, diametr_point, ind_shape, ryellow, rblack)
                    End If
                    If Not tmpShape2.Curve.SubPaths(1).Segments(tmp_ind).EndNode.Type = cdrNodeType.cdrCuspNode And _
                    tmpShape2.Curve.SubPaths(1).Segments(tmp_ind).Type = cdrSegmentType.cdrLineSegment And _
                    Not tmpShape2.Curve.SubPaths(1).Segments(tmp_ind).Next.Type = cdrSegmentType.cdrLineSegment Or _
                    Not tmpShape2.Curve.SubPaths(1).Segments(tmp_ind).EndNode.Type = cdrNodeType.cdrCuspNode And _
                    Not tmpShape2.Curve.SubPaths(1).Segments(tmp_ind).Type = cdrSegmentType.cdrLineSegment And _
                    tmpShape2.Curve.SubPaths(1).Segments(tmp_ind).Next.Type = cdrSegmentType.cdrLineSegment Then
                        rY0 = tmpShape2.Curve.SubPaths(1).Segments(tmp_ind).EndNode.PositionX
                        rYi = tmpShape2.Curve.SubPaths(1).Segments(tmp_ind).EndNode.PositionY
                        ryellow.RGBAssign(0, 150, 50)
                        rblack.RGBAssign(255, 255, 255)
                        ind_shape += 1
                        DrawNumberedCircle(rY0, rYi, diametr_point, ind_shape, ryellow, rblack)
                    End If
                End If

            Next tmp_ind
            Me.Progress.PerformStep()
            ind_shape = 0
        Next
        ' Once all strips are drawn, the source locked by Button1 is unlocked and the track is
        ' deleted. If no such shapes exist, nothing is found and nothing changes.
        objApp.ActivePage.Shapes.FindShapes(Name:="Контур").Unlock()
        objApp.ActivePage.FindShapes(Name:="дорожка").Delete()

Final:
        Finish()

    End Sub

    ''' <summary>
    ''' Sizes the window to hold a 270-wide bar with 10-unit margins and shows it centred and on
    ''' top. The caller resets Value.
    ''' </summary>
    Public Sub showProg(ByVal maxpr As Integer, ByVal title As String)
        With Me.TopForm
            .Width = 300
            .FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
            .Height = 65
            .StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
            .TopMost = True
            .Text = title
            .Show()
        End With
        With Me.Progress
            .Visible = True
            .Width = 270
            .Left = 10
            .Top = 10
            .Height = 20
            .Maximum = maxpr
        End With
        Me.TopForm.Controls.Add(Me.Progress)
    End Sub

    ''' <summary>
    ''' Shared end of Button5 on both the normal and the error path. It ends the command group
    ''' Button5 opened and switches Optimization off before refreshing.
    ''' </summary>
    Private Sub Finish()
        Me.Cursor = Cursors.Default
        Me.Progress.Value = 0
        Me.TopForm.Hide()
        objApp.Optimization = False
        objApp.ActiveDocument.EndCommandGroup()
        objApp.Application.Refresh()
        objApp.ActiveWindow.Refresh()
    End Sub

    ''' <summary>
    ''' Draws a circle of the given radius centred on the point, with label as its centred text.
    ''' fillColor fills the circle and textColor fills the text.
    ''' </summary>
    Private Sub DrawNumberedCircle(ByVal x As Double, ByVal y As Double, ByVal radius As Double, ByVal label As String, ByVal fillColor As CorelDRAW.Color, ByVal textColor As CorelDRAW.Color)
        Dim crc1 As CorelDRAW.Shape
        crc1 = objApp.ActiveLayer.CreateEllipse2(x, y, radius)
        crc1.Fill.ApplyUniformFill(fillColor)
        Dim crc2 As CorelDRAW.Shape
        ' Callers pass an Integer number, which becomes the label text; 3 becomes "3". The start
        ' position is only provisional, since the next line moves the text.
        crc2 = objApp.ActiveLayer.CreateArtisticText(x + radius / 2, y, label, Size:=14, Bold:=cdrTriState.cdrTrue, Alignment:=cdrAlignment.cdrMixedAlignment)
        ' Centres the text on the circle both ways, using its last baseline as the vertical
        ' reference.
        crc2.AlignToShape(cdrAlignType.cdrAlignHCenter Or cdrAlignType.cdrAlignVCenter, crc1, cdrTextAlignOrigin.cdrTextAlignLastBaseline)
        crc2.Fill.ApplyUniformFill(textColor)
    End Sub

    ''' <summary>
    ''' Draws a vertical tick length long upward from the point in tickColor. It also sets the
    ''' document unit to UserUnit and the reference point to bottom-left.
    ''' </summary>
    Private Sub DrawTick(ByVal x As Double, ByVal y As Double, ByVal length As Double, ByVal tickColor As CorelDRAW.Color)
        objApp.ActiveDocument.Unit = UserUnit
        objApp.ActiveDocument.ReferencePoint = cdrReferencePoint.cdrBottomLeft
        Dim tick As Shape
        ' Runs from (x, y) up to (x, y + length). With y at a strip's bottom and length Podhv, the
        ' tick spans the strip's full height.
        tick = objApp.ActiveLayer.CreateLineSegment(x, y, x, y + length)
        tick.Outline.Color.RGBAssign(255, 100, 0)
        tick.Outline.Color = tickColor
    End Sub


    Private Sub CheckBox2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox2.CheckedChanged
        ' The extension length can be edited only while the box is checked, and Button5 likewise
        ' ignores it unless the box is checked.
        If Me.CheckBox2.Checked = True Then
            Me.NumericUpDown9.Enabled = True
        Else
            Me.NumericUpDown9.Enabled = False
        End If
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        On Error GoTo Final
        objApp.Optimization = True
        ' One Undo reverts one command group, so a whole Button5 or Button1 run is undone in a
        ' single step.
        objApp.ActiveDocument.Undo()
Final:
        objApp.Optimization = False
        ' ActiveWindow needs an open document, so it is refreshed only when one exists.
        If objApp.Documents.Count > 0 Then
            objApp.ActiveWindow.Refresh()
        End If
        objApp.Application.Refresh()
        objApp.Windows.Refresh()
    End Sub

    ''' <summary>
    ''' The document unit is set to millimetres so ToUnits converts from UserUnit and the file always
    ''' holds millimetres; 1 inch is saved as 25.4. The unit stays at millimetres afterwards, and
    ''' Button1 and Button5 set UserUnit again before use.
    ''' </summary>
    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        Try
            objApp.ActiveDocument.Unit = cdrUnit.cdrMillimeter
            ' ToUnits(value, UserUnit) reads the box's value as UserUnit and gives it in the
            ' document unit, which is millimetres here. The text passes through ToStoredNumber
            ' before it is stored.
            xmlDoc.DocumentElement.Item("RadRast").InnerText = ToStoredNumber(CStr(objApp.ActiveDocument.ToUnits(CDbl(Me.NumericUpDown1.Value), UserUnit)))
            xmlDoc.DocumentElement.Item("PodhVal").InnerText = ToStoredNumber(CStr(objApp.ActiveDocument.ToUnits(CDbl(Me.NumericUpDown2.Value), UserUnit)))
            xmlDoc.DocumentElement.Item("тираж").InnerText = ToStoredNumber(CStr(objApp.ActiveDocument.ToUnits(CDbl(Me.NumericUpDown9.Value), UserUnit)))
            xmlDoc.DocumentElement.Item("Ud_lin").InnerText = CStr(Me.CheckBox2.Checked)
            ' Save overwrites the whole file with the loaded document plus these four changed
            ' elements.
            xmlDoc.Save(xmlfile)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, Me.Text)
        End Try

    End Sub

    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        Try
            ' Reloads the file, discarding any values not yet saved in xmlDoc. Unlike frmNet_Load,
            ' it does not reapply the background colour. An exception, such as a value above a
            ' box's Maximum, leaves the boxes set before it unchanged and is shown in a message
            ' box.
            xmlDoc.Load(xmlfile)
            objApp.ActiveDocument.Unit = UserUnit
            Me.NumericUpDown1.Value = CDec(Math.Round(objApp.ActiveDocument.ToUnits(CDbl(FromStoredNumber(xmlDoc.DocumentElement.Item("RadRast").InnerText)), cdrUnit.cdrMillimeter), 3))
            Me.NumericUpDown2.Value = CDec(Math.Round(objApp.ActiveDocument.ToUnits(CDbl(FromStoredNumber(xmlDoc.DocumentElement.Item("PodhVal").InnerText)), cdrUnit.cdrMillimeter), 3))
            Me.NumericUpDown9.Value = CDec(Math.Round(objApp.ActiveDocument.ToUnits(CDbl(FromStoredNumber(xmlDoc.DocumentElement.Item("тираж").InnerText)), cdrUnit.cdrMillimeter), 3))
            Me.CheckBox2.Checked = CBool(xmlDoc.DocumentElement.Item("Ud_lin").InnerText)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, Me.Text)
        End Try

    End Sub

    ''' <summary>The working unit's text, set in frmNet_Load.</summary>
    Private lbl_1 As String
End Class
