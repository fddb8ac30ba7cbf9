' Builds a centerline of LED-style modules inside a closed CorelDRAW curve and hosts several
' smaller main-form handlers. CreateCenterline checks the selection and, when asked, lets
' FindCenterOffset estimate an inset. It contours a duplicate inward by that inset and passes the
' result to TraceInnerShape. TraceInnerShape rasterises the result and traces it back to a
' smoothed curve, and modules are then laid along that curve by PlaceModulesAlongPath. The
' document unit is switched between millimetres and the user's unit, so each step resets it before
' reading or writing sizes. The remaining handlers open child forms, undo, report on selections
' and select shapes by fill colour.
Imports System.Runtime.InteropServices
Imports CorelDRAW
Imports System.Math

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Every early exit calls Stopped before returning, so the form's busy state is reset even when
    ''' no work was done.
    ''' </summary>
    Private Sub CreateCenterline(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCenterline.Click

        Dim lngButton As Long

        If a.CorelApp.ActiveShape Is Nothing Then
            MsgBox(h.bn(-1908636491), MsgBoxStyle.Exclamation)
            Stopped()
            Exit Sub
        End If
        If a.CorelApp.ActiveSelection.Shapes.Count > 1 Then
            MsgBox(h.bn(-1908637176), MsgBoxStyle.Exclamation)
            Stopped()
            Exit Sub
        End If
        If a.CorelApp.ActiveShape.Type = cdrShapeType.cdrGroupShape Then
            MsgBox(h.bn(-1908637147), MsgBoxStyle.Exclamation)
            Stopped()
            Exit Sub
        End If
        If a.CorelApp.ActiveShape.Type = cdrShapeType.cdrBitmapShape Then
            MsgBox(h.bn(-1908636467), MsgBoxStyle.Exclamation)
            Stopped()
            Exit Sub
        End If
        ' Non-curve shapes such as rectangles or text are converted in place, so the closed-path
        ' test below can read the Curve object.
        If a.CorelApp.ActiveShape.Type <> cdrShapeType.cdrCurveShape Then
            a.CorelApp.ActiveShape.ConvertToCurves()

        End If
        If a.CorelApp.ActiveShape.Curve.Closed = False Then
            MsgBox(h.bn(-1908637089), MsgBoxStyle.Exclamation)
            Stopped()
            Exit Sub
        End If

        a.CorelApp.ActiveDocument.Unit = a.UserUnit

        ' From here any runtime error jumps to the shared cleanup at LabelErrorB instead of
        ' raising.
        On Error GoTo LabelErrorB

        a.CorelApp.Optimization = True


        ' The drawing work from here on is opened as one command group, so the centerline run
        ' forms a single undo step as long as the group is closed.
        a.CorelApp.ActiveDocument.BeginCommandGroup(h.bn(-1908637057))


        Dim ShpInnerFill As Shape
        Dim shpReserved As Shape
        Dim shpDuplicate As Shape
        Dim rngBorder As ShapeRange
        Dim shpBorderInner As Shape
        Dim dblGastChordOffset As Double

        Dim ccOuterColor As CorelDRAW.Color


        ' The original shape is kept unchanged as a reference, and all contour and trace work
        ' happens on a duplicate.
        shpReserved = a.CorelApp.ActiveShape
        shpBorderInner = Nothing

        ' FindCenterOffset overwrites txtCntrOffset, so the value read two lines below is the
        ' computed one.
        If chkAutoOffset.Checked = True Then
            FindCenterOffset()
        End If

        a.CorelApp.ActiveDocument.Unit = a.UserUnit
        dblGastChordOffset = Convert.ToDouble(txtOutline.Value)
        Dim dblGastCntrOffset As Double
        dblGastCntrOffset = Convert.ToDouble(txtCntrOffset.Value)


        ' The outer colour is taken from the fill when it is uniform; otherwise, with no fill but
        ' a visible outline, it comes from the outline colour. In any other case it keeps its
        ' default value.
        ccOuterColor = New CorelDRAW.ColorClass()
        If chkOuterSolid.Checked = True Then
            If chkOutlineSize.Checked = True Then
                If shpReserved.Fill.Type = cdrFillType.cdrUniformFill Then
                    ccOuterColor.CopyAssign(shpReserved.Fill.UniformColor)
                End If
                If shpReserved.Fill.Type = cdrFillType.cdrNoFill And shpReserved.Outline.Type = cdrOutlineType.cdrOutline Then
                    ccOuterColor.CopyAssign(shpReserved.Outline.Color)
                End If
            End If
        End If

        Me.Cursor = Cursors.WaitCursor
        shpDuplicate = shpReserved.Duplicate(0, 0)
        Dim dblPossX As Double
        Dim dblPossY As Double


        shpDuplicate.GetSize(dblPossX, dblPossY)
        shpDuplicate.CreateSelection()
        ' The duplicate gets a marker name, and the cleanup at LabelErrorB deletes any active
        ' shape that still carries it.
        shpDuplicate.Name = h.bn(-1908637076)
        ' With a zero or negative inset no contour is made, and the duplicate itself becomes the
        ' shape that is traced.
        If dblGastCntrOffset > 0 Then

            Dim shRangeCenterInner As ShapeRange


            ' An inside contour of one step at the inset distance is separated from its control
            ' shape, so it survives when the duplicate is deleted.
            shRangeCenterInner = shpDuplicate.CreateContour(cdrContourDirection.cdrContourInside, dblGastCntrOffset, 1, cdrFountainFillBlendType.cdrDirectFountainFillBlend, Nothing, Nothing, Nothing, 0, 0, cdrContourEndCapType.cdrContourSquareCap, cdrContourCornerType.cdrContourCornerMiteredOffsetBevel, 0.0).Separate()

            If shRangeCenterInner Is Nothing Then
                MsgBox(h.bn(-1908637031))
                GoTo LabelErrorB
            End If
            shRangeCenterInner.AddToSelection()

            shpDuplicate.Delete()

        End If
        ' This relies on the contour, or the duplicate when there is no inset, being the active
        ' shape at this point.
        ShpInnerFill = a.CorelApp.ActiveShape    'Get shape after offset contour
        ShpInnerFill.Outline.Type = cdrOutlineType.cdrNoOutline
        ' A solid green fill with no outline gives the bitmap trace in TraceInnerShape a single
        ' flat colour to follow.
        ShpInnerFill.Fill.ApplyUniformFill(a.CorelApp.CreateRGBColor(0, 255, 0))

        TraceInnerShape(ShpInnerFill)

        a.CorelApp.Optimization = True


        a.CorelApp.ActiveDocument.Unit = a.UserUnit

        Dim shRngInnerSize As Shape
        'Get shp range of interior shape
        shRngInnerSize = a.CorelApp.ActiveShape

        ' When radInnerOpt is checked, the traced inner curve is left as the result and no modules
        ' are placed.
        If radInnerOpt.Checked = False Then

            Dim shRangeGroup As Shape
            Dim shRangeInner As Shape
            Dim dbl_Width As Double
            Dim dbl_Height As Double
            Dim dblShapeWidth As Double
            Dim dblShapeHeight As Double
            Dim isFountain As Boolean

            shRangeInner = a.CorelApp.ActiveShape
            ' Without chkOuterSolid the module comes from MakeModuleTemplate. With it, the user
            ' clicks an existing shape on the page to use as the module.
            If chkOuterSolid.Checked = False Then
                Call MakeModuleTemplate()

                shRangeGroup = a.CorelApp.ActiveShape
            Else
                MsgBox(h.bn(-1908636392), MsgBoxStyle.Information + MsgBoxStyle.SystemModal)
                Dim clicked As Boolean = False
                Dim clickX As Double
                Dim clickY As Double
                clicked = a.CorelApp.ActiveDocument.GetUserClick(clickX, clickY, lngButton, 10, False, cdrCursorShape.cdrCursorSmallcrosshair)
                If clicked = False Then GoTo LabelErrorB

                Dim shRangeGroup1 As Shape
                shRangeGroup1 = a.CorelApp.ActivePage.SelectShapesAtPoint(clickX, clickY, False, -1)

                If a.CorelApp.ActiveShape Is Nothing Then
                    MsgBox(h.bn(-1908636392), MsgBoxStyle.Critical + MsgBoxStyle.SystemModal)
                    GoTo LabelErrorB
                End If
                ' When several shapes sit under the click point they are grouped, so the whole
                ' stack acts as one module.
                If shRangeGroup1.Shapes.Count > 1 Then
                    shRangeGroup = shRangeGroup1.Group()
                Else
                    shRangeGroup = a.CorelApp.ActiveShape
                End If
                ' If the first three characters of the picked module's name do not match the
                ' expected prefix, the module is renamed.
                If Mid(shRangeGroup.Name, 1, 3) <> h.bn(-1908636360) Then
                    shRangeGroup.Name = h.bn(-1908636378)

                End If

            End If

            a.CorelApp.ActiveDocument.Unit = a.UserUnit

            ' Only the module width is passed on below; the height is read but not used further in
            ' this method.
            shRangeGroup.GetSize(dbl_Width, dbl_Height)
            dblShapeWidth = dbl_Width
            dblShapeHeight = dbl_Height

            If shRangeGroup.Fill.Type = cdrFillType.cdrFountainFill Then
                isFountain = True
            Else
                isFountain = False
            End If

            If chkOuterOff.Checked = False Then

                ' A fountain-filled module keeps its gradient, and only the gradient's start
                ' colour is replaced with the outer colour's RGB values.
                If chkOuterSolid.Checked = True Then
                    If chkOutlineSize.Checked = True Then
                        If isFountain = False Then
                            shRangeGroup.Fill.ApplyUniformFill(ccOuterColor)
                        Else
                            ccOuterColor.ConvertToRGB()
                            shRangeGroup.Fill.Fountain.StartColor.RGBAssign(ccOuterColor.RGBRed, ccOuterColor.RGBGreen, ccOuterColor.RGBBlue)
                        End If
                    End If
                End If


                PlaceModulesAlongPath(shRangeInner, dblGastChordOffset, dblShapeWidth, shRangeGroup)

            End If


            ' With chkOuterOff, every subpath is handled on its own as a temporary curve, so
            ' separate outlines such as letter holes each get modules.
            If chkOuterOff.Checked = True Then
                Dim sbpGet As SubPath
                For Each sbpGet In shRangeInner.Curve.SubPaths
                    If sbpGet.Closed = True Then
                        ' closedSubpathMet stays True from the first closed subpath until it is reset after the
                        ' loop.
                        closedSubpathMet = True
                    End If
                    Dim ndRngBigLetter As NodeRange
                    ndRngBigLetter = New NodeRange
                    Dim crvCopy As Curve
                    crvCopy = sbpGet.GetCopy
                    Dim shRngCopy As Shape
                    shRngCopy = a.CorelApp.ActiveLayer.CreateCurve(crvCopy)
                    Dim nd1 As Node


                    ' Cusp nodes are collected first and split afterwards, because breaking apart
                    ' while the loop walks the node list would change that list.
                    For Each nd1 In shRngCopy.Curve.Nodes
                        If nd1.Type = cdrNodeType.cdrCuspNode Then

                            ndRngBigLetter.Add(nd1)
                        End If
                    Next nd1
                    ' Splitting at every cusp node turns each sharp corner into an open end of the
                    ' path.
                    ndRngBigLetter.BreakApart()
                    a.CorelApp.ActiveDocument.ReferencePoint = cdrReferencePoint.cdrCenter

                    If chkOuterSolid.Checked = True Then
                        If chkOutlineSize.Checked = True Then
                            If isFountain = False Then
                                shRangeGroup.Fill.ApplyUniformFill(ccOuterColor)
                            Else
                                ccOuterColor.ConvertToRGB()
                                shRangeGroup.Fill.Fountain.StartColor.RGBAssign(ccOuterColor.RGBRed, ccOuterColor.RGBGreen, ccOuterColor.RGBBlue)
                            End If
                        End If
                    End If

                    PlaceModulesAlongPath(shRngCopy, dblGastChordOffset, dblShapeWidth, shRangeGroup)
                    ' The temporary subpath curve is removed after its modules are placed, so only
                    ' the modules stay on the page.
                    shRngCopy.Delete()

                Next sbpGet

            End If

            ' The original shape is moved behind everything created, so the new modules stay
            ' visible on top of it.
            shpReserved.OrderToBack()
            ' A module made by MakeModuleTemplate is deleted after use, while a module the user
            ' picked stays on the page.
            If chkOuterSolid.Checked = False Then
                shRangeGroup.Delete()
            End If
            If chkShpDiscard.Checked = False Then
                shRangeInner.Delete()
            End If

            closedSubpathMet = False

        End If

' Both success and error paths arrive here. A bitmap left active by a failed trace is removed, and
' so is the marked duplicate.
LabelErrorB:
        If a.CorelApp.ActiveShape Is Nothing Then

        Else
            If a.CorelApp.ActiveShape.Type = cdrShapeType.cdrBitmapShape Then

                a.CorelApp.ActiveShape.Delete()
            End If
            ' The active shape is checked again because the bitmap deletion above may have cleared
            ' it.
            If Not a.CorelApp.ActiveShape Is Nothing AndAlso a.CorelApp.ActiveShape.Name = h.bn(-1908637076) Then
                a.CorelApp.ActiveShape.Delete()
            End If
        End If

        shpReserved.OrderToBack()


        Stopped()


    End Sub
    ''' <summary>
    ''' Calls Undo once on the active document, reversing its last undoable step.
    ''' </summary>
    Private Sub UndoCenterline(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCntrUndo.Click
        On Error GoTo LabelError
        a.CorelApp.Optimization = True
        a.CorelApp.ActiveDocument.Undo()
' This line is reached after success and after an error alike, so optimisation is always switched
' off and the windows are refreshed.
LabelError:
        a.CorelApp.Optimization = False
        If a.CorelApp.Documents.Count > 0 Then
            a.CorelApp.ActiveWindow.Refresh()
        End If
        a.CorelApp.Application.Refresh()
        a.CorelApp.Windows.Refresh()

    End Sub
    ''' <summary>
    ''' Estimates an inset from the narrowest of two chords through the bounding-box centre and
    ''' writes it, in the user's unit, to txtCntrOffset.
    ''' </summary>
    Private Sub FindCenterOffset()

        a.CorelApp.ActiveDocument.ReferencePoint = cdrReferencePoint.cdrBottomLeft
        a.CorelApp.ActiveDocument.Unit = cdrUnit.cdrMillimeter

        Dim shpReserved As Shape
        Dim shpLineH As Shape
        Dim shpLineV As Shape
        Dim shpLineRef As Shape
        Dim shpIntersected As Shape
        Dim sbpSbpath As SubPath
        Dim dblX, dblY, dblWidth, dblHeight As Double
        Dim fltLength, fltFindOffset, fltFindOffsetNext As Single

        shpReserved = a.CorelApp.ActiveShape
        shpReserved.GetBoundingBox(dblX, dblY, dblWidth, dblHeight, False)

        ' The horizontal and vertical lines pass through the box centre and reach 1 mm past each
        ' side, so they fully cross the shape.
        shpLineH = a.CorelApp.ActivePage.ActiveLayer.CreateLineSegment(dblX - 1, dblY + dblHeight / 2, dblX + dblWidth + 1, dblY + dblHeight / 2)
        shpLineV = a.CorelApp.ActivePage.ActiveLayer.CreateLineSegment(dblX + dblWidth / 2, dblY + dblHeight + 1, dblX + dblWidth / 2, dblY - 1)

        shpLineH.AddToSelection()
        ' The current selection, which now includes the horizontal line, is combined, and the
        ' result is intersected with the shape. With these flags the lines are consumed and the
        ' original shape is kept.
        shpLineRef = a.CorelApp.ActiveSelection.Combine()
        shpIntersected = shpLineRef.Intersect(shpReserved, False, True)

        ' The minimum starts at a value far above any expected chord length in millimetres.
        fltFindOffset = 1000000
        ' Each subpath of the intersection is one chord segment lying inside the shape, and
        ' fltFindOffsetNext follows the running minimum.
        For Each sbpSbpath In shpIntersected.Curve.SubPaths
            fltLength = sbpSbpath.Length
            If fltLength < fltFindOffset Then fltFindOffset = fltLength
            fltFindOffsetNext = fltFindOffset
        Next

        shpIntersected.Delete()
        ' The inset is half the shortest chord minus 3 mm. For example, a 20 mm chord gives 20 \ 2
        ' - 3 = 7 mm. The \ operator is integer division, so a fractional length is rounded to a
        ' whole number first.
        fltFindOffsetNext = (fltFindOffsetNext \ 2) - 3

        ' Shapes narrower than about 6 mm would give a negative inset, which is clamped to zero.
        If fltFindOffsetNext <= 0 Then fltFindOffsetNext = 0

        a.CorelApp.ActiveDocument.Unit = a.UserUnit

        txtCntrOffset.Value = a.CorelApp.ActiveDocument.ToUnits(fltFindOffsetNext, cdrUnit.cdrMillimeter)

        ' The original shape is reselected, so it is the active shape again when the caller
        ' continues.
        shpReserved.CreateSelection()

    End Sub
    ''' <summary>
    ''' The shpReserved argument is replaced at once by the active shape, so callers must leave the
    ''' shape to trace active.
    ''' </summary>
    Private Sub TraceInnerShape(ByVal shpReserved As Shape)

        Dim shpToBit As Shape
        Dim intNumber As Integer
        intNumber = Convert.ToInt32(numConv.Value)

        a.CorelApp.ActiveDocument.Unit = cdrUnit.cdrMillimeter

        shpReserved = a.CorelApp.ActiveShape
        Dim sizX As Double
        Dim sizY As Double
        shpReserved.GetSize(sizX, sizY)

        shpReserved.Fill.UniformColor.RGBAssign(0, 255, 0)

        ' The bitmap resolution falls as the area in square millimetres grows. For example, 50 ×
        ' 40 mm = 2000 falls in the second band and gives 96 dpi. This keeps the bitmap's pixel
        ' count limited for large shapes.
        If sizX * sizY <= 900 Then
            shpToBit = shpReserved.ConvertToBitmap(24, False, False, True, 200, cdrAntiAliasingType.cdrNoAntiAliasing, False, False, False, 95)
        ElseIf sizX * sizY > 900 And sizX * sizY <= 90000 Then
            shpToBit = shpReserved.ConvertToBitmap(24, False, False, True, 96, cdrAntiAliasingType.cdrNoAntiAliasing, False, False, False, 95)
        ElseIf sizX * sizY > 90000 And sizX * sizY <= 1000000 Then
            shpToBit = shpReserved.ConvertToBitmap(24, False, False, True, 36, cdrAntiAliasingType.cdrNoAntiAliasing, False, False, False, 95)
        Else
            shpToBit = shpReserved.ConvertToBitmap(24, False, False, True, 10, cdrAntiAliasingType.cdrNoAntiAliasing, False, False, False, 95)
        End If
        ' If the trace fails, control jumps to the refresh, leaving the bitmap active for the
        ' caller's cleanup to delete.
        On Error GoTo LabelError

        shpToBit.CreateSelection()

        Dim trt As TraceSettings

        ' A line-drawing trace of the green bitmap is finished at once, and the traced result
        ' becomes the active shape.
        trt = shpToBit.Bitmap.Trace(cdrTraceType.cdrTraceLineDrawing, 1, 100, 99, 0, 1, True, True, False)
        trt.Finish()

        Dim shpTrace As Shape

        shpTrace = a.CorelApp.ActiveShape

        If shpTrace Is Nothing Then

            shpToBit.Delete()
        Else


            ' A grouped trace result is ungrouped and combined into one curve, so all nodes can be
            ' smoothed in one call.
            If shpTrace.Type = cdrShapeType.cdrGroupShape Then
                shpTrace.UngroupAllEx()

                a.CorelApp.ActiveSelection.Combine()

            End If

            shpTrace = a.CorelApp.ActiveShape

            ' The smoothing amount comes from numConv.
            shpTrace.Curve.Nodes.All.Smoothen(intNumber)

        End If
LabelError:

        Call a.CorelApp.Application.Refresh()
        a.CorelApp.ActiveWindow.Refresh()
    End Sub

    ''' <summary>
    ''' Opens the count dialog only when the selection holds at least one shape matching the query.
    ''' </summary>
    Private Sub ShowLedReport(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReport.Click

        If a.CorelApp.ActiveShape Is Nothing Then
            MsgBox(h.bn(-1908627258), MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        Dim shpReserved As ShapeRange
        Dim shpFinal As ShapeRange


        shpReserved = a.CorelApp.ActiveSelectionRange
        shpFinal = shpReserved.Shapes.FindShapes(Nothing, cdrShapeType.cdrNoShape, True, h.bn(-1908627289))


        If shpFinal.Shapes.Count = 0 Then
            MsgBox(h.bn(-1908627258), MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        Me.Cursor = Cursors.WaitCursor

        ' The main form is minimised while the modal dialog is open and restored afterwards.
        WindowState = FormWindowState.Minimized

        frmCount.ShowDialog()
        Me.Cursor = Cursors.Default
        ' Clearing the default instance makes the next ShowLedReport create a fresh dialog.
        frmCount = Nothing

        Me.WindowState = Windows.Forms.FormWindowState.Normal

    End Sub
    ''' <summary>
    ''' Opens the operator form just below grbLogoCntrl. The group box's left edge is offset by
    ''' grbMain.Left and the form's own position, and the top is placed 25 pixels below the box. For
    ''' example, with Left = 100, grbMain.Left = 10 and grbLogoCntrl.Left = 5, the form opens at x =
    ''' 115.
    ''' </summary>
    Private Sub ShowOperatorWindow(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOperator.Click

        frmOperator.Show()

        Dim dbl6 As Long
        Dim myX As Long = Me.Left
        Dim dbl2 As Long
        Dim myY As Long = Me.Top

        dbl6 = Me.grbLogoCntrl.Left + grbMain.Left
        dbl2 = Me.grbLogoCntrl.Bottom

        frmOperator.Left = myX + dbl6 + 0
        frmOperator.Top = myY + dbl2 + 25

    End Sub
    ''' <summary>
    ''' Shows the About box modally and then clears the default instance, so the next call builds a
    ''' new one.
    ''' </summary>
    Private Sub ShowAboutBox(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click
        Call About.ShowDialog()
        About = Nothing

    End Sub
    ''' <summary>
    ''' Uses the same placement rule as ShowOperatorWindow, anchored under grbBottom.
    ''' </summary>
    Private Sub ShowTechnoWindow(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTechno.Click
        frmTechno.Show()

        Dim dbl6 As Long
        Dim myX As Long = Me.Left
        Dim dbl2 As Long
        Dim myY As Long = Me.Top

        dbl6 = Me.grbBottom.Left + grbMain.Left
        dbl2 = Me.grbBottom.Bottom

        frmTechno.Left = myX + dbl6 + 0
        frmTechno.Top = myY + dbl2 + 25

    End Sub
    ''' <summary>
    ''' Uses the same placement rule as ShowOperatorWindow, anchored under grbTools.
    ''' </summary>
    Private Sub ShowToolsWindow(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTools.Click
        frmTools.Show()

        Dim dbl6 As Long
        Dim myX As Long = Me.Left
        Dim dbl2 As Long
        Dim myY As Long = Me.Top

        dbl6 = Me.grbTools.Left + grbMain.Left
        dbl2 = Me.grbTools.Bottom

        frmTools.Left = myX + dbl6 + 0
        frmTools.Top = myY + dbl2 + 25

    End Sub
    ''' <summary>
    ''' The user clicks a shape with the eyedropper, and shapes in the prior selection with the same
    ''' uniform fill RGB are selected.
    ''' </summary>
    Private Sub SelectSameColor(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SameColorToolStripMenuItem.Click

        Dim lngShift As Long
        On Error GoTo LabelError
        If a.CorelApp.ActiveShape Is Nothing Then
            MsgBox(h.bn(-1908637004), MsgBoxStyle.Exclamation)
            GoTo LabelError
        End If

        Dim shpDetr As Shape
        Dim shpReserve As ShapeRange
        Dim shpIntersect As ShapeRange
        Dim shRngReserve As ShapeRange
        Dim dblX As Double
        Dim dblY As Double

        Dim cldtOutL As CorelDRAW.Color


        ' The selection is captured before the click, because clicking and SelectShapesAtPoint
        ' change the active selection.
        shpIntersect = a.CorelApp.ActiveSelectionRange

        shpReserve = a.CorelApp.ActiveSelectionRange

        Dim clicked As Boolean

        clicked = a.CorelApp.ActiveDocument.GetUserClick(dblX, dblY, lngShift, 10, False, cdrCursorShape.cdrCursorEyeDrop)
        If clicked = False Then GoTo LabelError

        a.CorelApp.Optimization = True
        Me.Cursor = Cursors.WaitCursor

        shpDetr = a.CorelApp.ActivePage.SelectShapesAtPoint(dblX, dblY, False, -1)

        ' When shapes overlap at the click point, the narrowest one is chosen by querying for a
        ' width equal to the smallest width found.
        If shpDetr.Shapes.Count > 1 Then
            Dim sglWidth As Single
            Dim sglShapeWidth As Single
            Dim shpWidth As Shape

            sglWidth = 1000000
            For Each shpWidth In shpDetr.Shapes
                sglShapeWidth = shpWidth.SizeWidth

                If sglShapeWidth < sglWidth Then
                    sglWidth = sglShapeWidth
                End If
            Next

            Dim shpWidthChosen As Shape

            shpWidthChosen = shpDetr.Shapes.FindShape(Nothing, cdrShapeType.cdrNoShape, 0, True, h.bn(-1908636967) & sglWidth & h.bn(-1908626954))
            shpDetr = shpWidthChosen

        End If

        If shpDetr.Fill.Type = cdrFillType.cdrNoFill Then
            MsgBox(h.bn(-1908636938), MsgBoxStyle.Exclamation)
        Else
            cldtOutL = New CorelDRAW.ColorClass
            If shpDetr.Fill.Type = cdrFillType.cdrUniformFill Then
                cldtOutL.CopyAssign(shpDetr.Fill.UniformColor)
                cldtOutL.ConvertToRGB()
            End If

            ' The query string embeds the picked colour's RGB channels, so only shapes in the
            ' saved range with that exact RGB are matched.
            shRngReserve = shpReserve.Shapes.FindShapes(Nothing, cdrShapeType.cdrNoShape, True, h.bn(-1908636912) & cldtOutL.RGBRed & h.bn(-1908636913) & cldtOutL.RGBGreen & h.bn(-1908636884) & cldtOutL.RGBBlue & h.bn(-1908626954))

            ' The selection changes only when more than one shape matches.
            If shRngReserve.Count > 1 Then
                shRngReserve.CreateSelection()
            End If
        End If
' Both the normal and error paths end here, so Stopped runs in every case.
LabelError:

        Stopped()


    End Sub

End Class
