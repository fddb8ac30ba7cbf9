' Fills selected closed shapes with rows of copies of a template element in CorelDRAW. Each shape
' is shrunk by an inside contour and cut by evenly spaced horizontal lines, and each cut segment
' receives copies spaced along it. GenObj_Click drives the run inside one command group. The
' four-argument InstatiantiateObjectsAlongPath places copies and leaves them selected for the
' caller to collect, and the three-argument overload deletes copies that collide with existing
' shapes. Stopped closes the command group and restores the application on both normal end and
' error, which lets UndoGen_Click revert a whole run with one Undo.
Option Explicit On
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Progress window shared by showProg, which configures and shows it, and Stopped, which hides
    ''' it; both fields must hold instances before either method runs.
    ''' </summary>
    Dim frmProgress As System.Windows.Forms.Form
    Dim prgBar As System.Windows.Forms.ProgressBar
#Region "placement flags"
    ''' <summary>
    ''' Each flag lets copies turn to the path direction only together with its matching rot90
    ''' checkbox.
    ''' </summary>
    Dim toright As Boolean
    Dim toleft As Boolean
    Dim totop As Boolean
    Dim tobottom As Boolean
    ''' <summary>
    ''' Set to True by the overlap check whenever it deletes a copy.
    ''' </summary>
    Dim ShowWarn As Boolean
#End Region

    ''' <summary>
    ''' Spreads duplicates of CrossObj along every subpath of ObjectToKopie. Only the sum objWidth +
    ''' distanceRequired enters the count and the short-path test, so swapping the two numbers gives
    ''' the same result.
    ''' </summary>
    Private Sub InstatiantiateObjectsAlongPath(ByVal ObjectToKopie As CorelDRAW.Shape, ByVal objWidth As Double, ByVal distanceRequired As Double, _
    ByVal CrossObj As CorelDRAW.Shape)
        Dim aDot As CorelDRAW.Shape
        Dim ShapeHeight, objectlength As Double
        Dim DotRotation As Double
        Dim SubPathCounter As Integer

        ShapeHeight = ObjectToKopie.SizeHeight
        SubPathCounter = 1

        Dim pointY As Double
        Dim rng As CorelDRAW.ShapeRange

        rng = New CorelDRAW.ShapeRange
        Dim baseSubPath As CorelDRAW.SubPath
        For Each baseSubPath In ObjectToKopie.Curve.SubPaths

            objectlength = baseSubPath.Length

            Dim pointX As Double
            Dim objectsalongpath As Integer

            'Pod ty dlugosc odstepu i obiektu jest 1 obiekt
            objectsalongpath = CInt((objectlength + objWidth + distanceRequired) / (objWidth + distanceRequired)) - 1
            Dim i As Integer
            i = objectsalongpath
            Cursor = Cursors.WaitCursor
            showProg(objectsalongpath, "Instancje obiektu")
            prgBar.Value = 0
            ' A subpath no longer than one step gets a single unrotated copy at its midpoint.
            ' Longer paths give a quotient above 2, so i is at least 1 and x / i never divides by
            ' zero.
            If baseSubPath.Length <= distanceRequired + objWidth Then
                baseSubPath.GetPointPositionAt(pointX, pointY, 0.5, CorelDRAW.cdrSegmentOffsetType.cdrRelativeSegmentOffset)
                DotRotation = 0
                aDot = CrossObj.Duplicate(0, 0)
                aDot.SetPositionEx(CorelDRAW.cdrReferencePoint.cdrCenter, pointX, pointY)
                If GroupModeBox.Checked = True Then
                    If aDot IsNot Nothing Then InstatiantiateObjectsAlongPath(aDot, pointX, pointY)
                End If
                If aDot IsNot Nothing Then rng.Add(aDot)
            Else
                Dim x As Integer
                For x = 0 To i
                    baseSubPath.GetPointPositionAt(pointX, pointY, x / i, CorelDRAW.cdrSegmentOffsetType.cdrRelativeSegmentOffset)
                    ' The perpendicular angle minus 90 aligns the copy with the path tangent at
                    ' that point.
                    DotRotation = CSng(baseSubPath.GetPerpendicularAt(x / i, CorelDRAW.cdrSegmentOffsetType.cdrRelativeSegmentOffset) - 90) ' Change the -90 value to affect the angle rotation of the objects
                    aDot = CrossObj.Duplicate(0, 0)
                    aDot.SetPositionEx(CorelDRAW.cdrReferencePoint.cdrCenter, pointX, pointY)
                    If toright = True And rot90Right.Checked = True Then aDot.Rotate(DotRotation)
                    If toleft = True And rot90Left.Checked = True Then aDot.Rotate(DotRotation)
                    If totop = True And rot90Top.Checked = True Then aDot.Rotate(DotRotation)
                    If tobottom = True And rot90Bottom.Checked = True Then aDot.Rotate(DotRotation)
                    ' With GroupModeBox unchecked, only the first and last copies are checked for
                    ' overlap, which keeps long rows fast.
                    If GroupModeBox.Checked = True Then
                        If aDot IsNot Nothing Then InstatiantiateObjectsAlongPath(aDot, pointX, pointY)
                    ElseIf x = 0 Or x = i Then
                        InstatiantiateObjectsAlongPath(aDot, pointX, pointY)
                    End If
                    If aDot IsNot Nothing Then rng.Add(aDot)
                    ' x runs up to i, which equals the Maximum set by showProg, so the bar never
                    ' exceeds its range.
                    prgBar.Value = x
                Next
            End If
            prgBar.Value = 0
            SubPathCounter = SubPathCounter + 1
        Next
        ' Selecting the collected copies is the method's output: GenObj_Click reads them through
        ' ActiveSelection. It must come last because the overlap check changes the selection.
        rng.CreateSelection()
    End Sub
    Private Sub GenObj_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles GenObj.Click
        ' Each rejected input jumps to errTag, so Stopped still resets the cursor, progress window
        ' and optimization state.
        If vgapp.ActiveShape Is Nothing Then
            MsgBox("Nie zaznaczono żadnego obiektu wyjściowego.", MsgBoxStyle.Exclamation)
            GoTo errTag
        End If
        If vgapp.ActiveShape.Type = CorelDRAW.cdrShapeType.cdrGroupShape Or vgapp.ActiveShape.Type = CorelDRAW.cdrShapeType.cdrBitmapShape Then
            MsgBox("Nie można użyć jako obiektu bitmapy.", MsgBoxStyle.Exclamation)
            GoTo errTag
        End If
        If vgapp.ActiveShape.Type = CorelDRAW.cdrShapeType.cdrTextShape Then
            MsgBox("Ten kreator nie obsługuje tekstu. Przekonwertuj tekst na obiekt.", MsgBoxStyle.Exclamation)
            GoTo errTag
        End If

        vgapp.ActiveDocument.Unit = DefaultUnits
        On Error GoTo errTag
        ' Everything up to EndCommandGroup in Stopped forms a single undo step.
        vgapp.ActiveDocument.BeginCommandGroup("Instancje obiektów wzdłuż krzywej")

        ' Optimization suspends redraws during generation and is switched off again in Stopped.
        vgapp.Optimization = True

        chkDocker.Checked = True

        Dim vgQueShapes As CorelDRAW.ShapeRange
        Dim OriginalObject As CorelDRAW.Shape
        Dim OrgWidth, OrgHeight As Double

        ' The queue is captured before the interactive click below, because SelectShapesAtPoint
        ' replaces the selection.
        vgQueShapes = vgapp.ActiveSelectionRange
        If txCross.Checked = False Then
            PrepareForGeneration()
            OriginalObject = vgapp.ActiveShape
        Else
            MsgBox("Kliknij na ścieżce, wzdłuż której będzie rozłożony obiekt.", MsgBoxStyle.Information + MsgBoxStyle.SystemModal)

            Dim WasntCanceled As Boolean
            Dim CrossObj As CorelDRAW.Shape
            Dim XClick, YClick As Double
            Dim ShiftState As Long
            WasntCanceled = False

            'Interactive service
            WasntCanceled = vgapp.ActiveDocument.GetUserClick(XClick, YClick, CInt(ShiftState), 10, False, CorelDRAW.cdrCursorShape.cdrCursorPick) <> 0
            If WasntCanceled = False Then GoTo errTag
            CrossObj = vgapp.ActivePage.SelectShapesAtPoint(XClick, YClick)
            If vgapp.ActiveShape Is Nothing Then
                MsgBox("Kliknij na ścieżce, wzdłuż której będzie rozłożony obiekt.", MsgBoxStyle.Exclamation + MsgBoxStyle.SystemModal)
                GoTo errTag
            End If

            ' Several shapes under the click are grouped so they act as one template element.
            If CrossObj.Shapes.Count > 1 Then
                OriginalObject = CrossObj.Group()
            Else
                OriginalObject = vgapp.ActiveShape
            End If

            ' Renames the element unless its name already starts with "_AL".
            If Mid(OriginalObject.Name, 1, 3) = "_AL" = False Then OriginalObject.Name = "_ALONGPATH_"
        End If

        ' The template is converted to curves before measuring so its size and subpaths come from
        ' curve geometry.
        OriginalObject.ConvertToCurves()

        'determine the size of selected object.
        OriginalObject.GetSize(OrgWidth, OrgHeight)
        Dim OrgBaseWidth, OrgBaseHeight As Double

        'set values.
        OrgBaseWidth = OrgWidth
        OrgBaseHeight = OrgHeight
        Dim CrossClr As New CorelDRAW.Color
        Dim FountainFilled As Boolean
        ' Fountain fills are recoloured by their start colour later, uniform fills by replacing
        ' the fill.
        If OriginalObject.Fill.Type = CorelDRAW.cdrFillType.cdrFountainFill Then
            FountainFilled = True
        Else
            FountainFilled = False
        End If
        Dim n As Integer
        ' Walks the queue from last to first.
        For n = vgQueShapes.Shapes.Count To 1 Step -1
            Dim VGShapeRange As New CorelDRAW.ShapeRange
            'declare objects
            Dim aShape As CorelDRAW.Shape

            aShape = vgQueShapes.Shapes.Item(n)
            ' Colour comes from a uniform fill or, for an unfilled shape with an outline, from the
            ' outline colour. Otherwise the previous shape's colour stays in CrossClr.
            If txCross.Checked = True AndAlso txCrossClr.Checked = True Then
                If aShape.Fill.Type = CorelDRAW.cdrFillType.cdrUniformFill Then
                    CrossClr.CopyAssign(aShape.Fill.UniformColor)
                End If
                If aShape.Fill.Type = CorelDRAW.cdrFillType.cdrNoFill And aShape.Outline.Type = CorelDRAW.cdrOutlineType.cdrOutline Then
                    CrossClr.CopyAssign(aShape.Outline.Color)
                End If
            End If
            Dim RotateAddedObject As Double

            RotateAddedObject = CDbl(ObjRotation.Value)
            ' A non-zero rotation is mirrored around 180, so 30 becomes 150. The shape is rotated
            ' before slicing, because rows are always horizontal, and rotated back at the end.
            If RotateAddedObject <> 0 Then RotateAddedObject = 180 - RotateAddedObject
            Dim AddedObjWidth, SpaceBetweenAdded, OffsetFromLine As Double

            AddedObjWidth = CDbl(ObjWidth.Value)
            SpaceBetweenAdded = CDbl(ObjSpaceBetween.Value)
            OffsetFromLine = CDbl(ObjOffset.Value)

            Dim OrigAddedCenterX, OrigAddedCenterY As Double

            aShape.ConvertToCurves()

            If RotateAddedObject <> 0 Then
                ' if object rotation changed...
                OrigAddedCenterX = aShape.RotationCenterX

                OrigAddedCenterY = aShape.RotationCenterY
                aShape.RotateEx(RotateAddedObject, OrigAddedCenterX, OrigAddedCenterY)
                ' Adding the rotated shape to VGShapeRange makes it rotate back together with its
                ' generated copies.
                VGShapeRange.Add(aShape)
            End If


            Dim TmpSubPath As CorelDRAW.SubPath
            ' make shape from added objects closed
            For Each TmpSubPath In aShape.Curve.SubPaths

                If TmpSubPath.Closed = False Then TmpSubPath.Closed = True
            Next

            Dim margin As Single
            ' A 0.5 mm margin, converted to document units, keeps the first and last rows just
            ' inside the contour.
            margin = vgapp.ActiveDocument.ToUnits(0.5, CorelDRAW.cdrUnit.cdrMillimeter)

            'while reading
            Dim CrossReadObj As CorelDRAW.Shape
            Dim CrossDup As CorelDRAW.ShapeRange
            Cursor = Cursors.WaitCursor
            CrossReadObj = Nothing
            vgapp.ActiveDocument.Unit = DefaultUnits
            vgapp.ActiveDocument.ReferencePoint = CorelDRAW.cdrReferencePoint.cdrBottomLeft

            Dim DupShpWidth, DupShpLeft, ShpDown, DupHeight As Double
            Dim ObjCountX As Integer
            Dim n1 As Integer

            'Sprzwdz

            If UsePath.Checked = True Then
                ' The inside contour is inset by the added width plus half the element size, using
                ' height with UsePath and width otherwise, so copies centred on a row stay within
                ' the original outline. Separate detaches it as its own shape.
                CrossDup = aShape.CreateContour(CorelDRAW.cdrContourDirection.cdrContourInside, AddedObjWidth + OrgBaseHeight / 2, 1, 0, Nothing, Nothing, Nothing, 0, 0, CorelDRAW.cdrContourEndCapType.cdrContourSquareCap, CorelDRAW.cdrContourCornerType.cdrContourCornerMiteredOffsetBevel, Nothing).Separate()
            Else
                CrossDup = aShape.CreateContour(CorelDRAW.cdrContourDirection.cdrContourInside, AddedObjWidth + OrgBaseWidth / 2, 1, 0, Nothing, Nothing, Nothing, 0, 0, CorelDRAW.cdrContourEndCapType.cdrContourSquareCap, CorelDRAW.cdrContourCornerType.cdrContourCornerMiteredOffsetBevel, Nothing).Separate()
            End If

            If CrossDup Is Nothing = False Then

                CrossDup.AddToSelection()

                aShape.RemoveFromSelection()
                ' After the shape is removed from the selection, the contour is the active shape
                ' and becomes the region that gets sliced.
                CrossReadObj = vgapp.ActiveShape
                CrossReadObj.GetBoundingBox(DupShpLeft, ShpDown, DupShpWidth, DupHeight)

                'Oblicz ile maksymalnie obiektow zmiesci sie na dlugosci sciezki.
                ObjCountX = Fix((DupHeight - margin * 2) / (SpaceBetweenAdded + OrgBaseHeight))

                If ObjCountX <= 0 Then ObjCountX = 1
                ' The spacing is stretched to use the leftover height: (110 - 5 × 15) / 5 = 7, so
                ' rows at margin + 22 × n span exactly from bottom + 0.5 to top - 0.5.
                SpaceBetweenAdded = (DupHeight - margin * 2 - ObjCountX * OrgBaseHeight) / ObjCountX

                If WarningShown() = False Then
                    ' Assigning to the Integer rounds the half, so 5 becomes 2.
                    ObjCountX = ObjCountX / 2
                    MsgBox("UWAGA: Sprawdź czy sciezka  jest właściwa. Jeżeli nie, użyj obiektu który będzie wewnatrz obiektu używanego jako wzór. ¶Przykład: wzór to pętla po prawej stronie obiektu zatem ścieżką użyj pętli po lewej tego obiektu", MsgBoxStyle.Information + MsgBoxStyle.SystemModal)
                End If

                Dim LineAtY As CorelDRAW.Shape
                Dim ShowThis As CorelDRAW.Shape

                ' ObjCountX gaps give ObjCountX + 1 rows. Each temporary line is wider than the
                ' contour by the margin on both sides.
                For n1 = 0 To ObjCountX
                    vgapp.ActiveDocument.ReferencePoint = CorelDRAW.cdrReferencePoint.cdrBottomLeft
                    LineAtY = vgapp.ActiveLayer.CreateLineSegment(DupShpLeft - margin, ShpDown + margin + (OrgBaseHeight + SpaceBetweenAdded) * n1, DupShpLeft + DupShpWidth + margin, ShpDown + margin + (OrgBaseHeight + SpaceBetweenAdded) * n1)
                    ' Intersecting the row line with the contour leaves only the parts of the line
                    ' inside it. The temporary line is deleted right away.
                    ShowThis = CrossReadObj.Intersect(LineAtY, True, True)
                    LineAtY.Delete()
                    If ShowThis Is Nothing = False Then
                        vgapp.ActiveDocument.ReferencePoint = CorelDRAW.cdrReferencePoint.cdrCenter

                        If txCross.Checked = True AndAlso txCrossClr.Checked = True Then
                            ' The colour is reapplied before each row because the template element
                            ' itself is recoloured. Fountain start colours take RGB components,
                            ' hence the conversion.
                            If Not FountainFilled = True Then
                                OriginalObject.Fill.ApplyUniformFill(CrossClr)
                            Else
                                CrossClr.ConvertToRGB()
                                OriginalObject.Fill.Fountain.StartColor.RGBAssign(CrossClr.RGBRed, CrossClr.RGBGreen, CrossClr.RGBBlue)
                            End If
                        End If
                        InstatiantiateObjectsAlongPath(ShowThis, OffsetFromLine, OrgBaseWidth, OriginalObject)
                        ' The copies placed for this row are the current selection, because
                        ' InstatiantiateObjectsAlongPath ends by selecting them.
                        VGShapeRange.Add(vgapp.ActiveSelection)
                        ShowThis.Delete()
                    End If
                Next
                CrossReadObj.Delete()

            End If
            If RotateAddedObject <> 0 Then VGShapeRange.RotateEx(-(RotateAddedObject), OrigAddedCenterX, OrigAddedCenterY)

        Next
        ' In the non-interactive mode the template came from PrepareForGeneration and is removed.
        ' A clicked element is kept.
        If txCross.Checked = False Then OriginalObject.Delete()

errTag:
        ' Reached both on normal completion and through On Error, so cleanup always runs.
        Stopped()
    End Sub
    Public Sub Stopped()

        ' The command group is only closed while a document is still open.
        If vgapp.Documents.Count > 0 Then vgapp.ActiveDocument.EndCommandGroup()

        prgBar.Value = 0
        frmProgress.Hide()
        Cursor = Cursors.Default

        ' Clears the clipboard and turns Optimization and events back on, so CorelDRAW redraws and
        ' responds normally again.
        vgapp.Clipboard.Clear()
        vgapp.Optimization = False
        vgapp.EventsEnabled = True

        If vgapp.Documents.Count > 0 Then vgapp.ActiveWindow.Refresh()
        vgapp.Application.Refresh()
    End Sub
    ''' <summary>
    ''' Sizes and shows the progress window and sets the bar maximum. Callers then drive
    ''' prgBar.Value from 0 up to maxpr.
    ''' </summary>
    Public Sub showProg(ByVal maxpr As Int32, ByVal title As String)
        With frmProgress
            ' Set the size of the form.
            .Width = 300
            .FormBorderStyle = FormBorderStyle.FixedToolWindow
            .Height = 65
            .StartPosition = FormStartPosition.CenterScreen
            .TopMost = True
            .Text = title
            .Show()
        End With

        With prgBar
            .Visible = True
            .Width = 270
            .Left = 10
            .Top = 10
            .Height = 20
            .Maximum = maxpr
        End With

        ' The bar is added to the window's controls on every call.
        frmProgress.Controls.Add(prgBar)
    End Sub

    Private Sub UndoGen_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles UndoGen.Click

        On Error GoTo errtak
        vgapp.Optimization = True
        ' Generation runs as one command group, so one Undo reverts a whole run. Any error skips
        ' straight to restoring Optimization and refreshing.
        vgapp.ActiveDocument.Undo()
errtak:
        vgapp.Optimization = False

        If vgapp.Documents.Count > 0 Then vgapp.ActiveWindow.Refresh()

        vgapp.Application.Refresh()
        vgapp.Windows.Refresh()
    End Sub
#Region "Instantiate Objects Along Path"

    ''' <summary>
    ''' Overlap check for one placed copy centred at (centreX, centreY). The copy is deleted
    ''' and ShowWarn set when a shape matched in its bounding rectangle contains its rotation centre
    ''' or crosses its outline.
    ''' </summary>
    Private Sub InstatiantiateObjectsAlongPath(ByVal ObjectToKopie As CorelDRAW.Shape, _
    ByVal centreX As Double, ByVal centreY As Double)
        Dim baseShape As CorelDRAW.Shape
        Dim width, height As Double

        ObjectToKopie.GetSize(width, height)

        ' A zero-sized copy skips the check but still passes through the cleanup at eho.
        If width = 0 Or height = 0 Then GoTo eho

        ObjectToKopie.CreateSelection()

        Dim px, py As Double
        Dim rc As CorelDRAW.Shape
        ' The rotation centre is read before conversion and serves as the point tested for lying
        ' inside other shapes.
        px = ObjectToKopie.RotationCenterX
        py = ObjectToKopie.RotationCenterY

        'Utwórz pojedynczy
        baseShape = ObjectToKopie.CustomCommand("LV6_Tools", "ConvertToSinglePolygon")
        ' Every temporary polygon gets this name so the cleanup at eho can remove them all on any
        ' exit path.
        baseShape.Name = "_GHOST_OBJECT"

        ' The search rectangle has the copy's size and is centred on its placement point.
        rc = vgapp.ActivePage.SelectShapesFromRectangle(centreX - width / 2, _
        centreY + height / 2, centreX + width / 2, centreY - height / 2, True)
        ' The copy is taken out of the selection so it is not compared with itself.
        If ObjectToKopie.Selected Then ObjectToKopie.RemoveFromSelection()
        If vgapp.ActiveSelection.Shapes.Count > 0 Then


            Dim pomShapeRange As CorelDRAW.ShapeRange

            pomShapeRange = vgapp.ActiveSelection.Shapes.FindShapes(Nothing, CorelDRAW.cdrShapeType.cdrNoShape, _
            True, "_GHOST_OBJECT")
            If pomShapeRange.Shapes.Count > 0 Then
                Dim xs, tmpS As CorelDRAW.Shape
                Dim s1, s2 As CorelDRAW.SubPath
                For Each xs In pomShapeRange.Shapes
                    tmpS = xs.CustomCommand("LV6_Tools", "ConvertToSinglePolygon")
                    tmpS.Name = "_GHOST_OBJECT"
                    ' A copy whose centre falls inside a matched shape is deleted at once, without
                    ' testing edges.
                    If tmpS.IsOnShape(px, py) = CorelDRAW.cdrPositionOfPointOverShape.cdrInsideShape Then

                        baseShape.Delete()
                        ObjectToKopie.Delete()
                        ShowWarn = True
                        GoTo eho
                    End If
                    If tmpS.Type <> CorelDRAW.cdrShapeType.cdrCurveShape Then tmpS.ConvertToCurves()
                    If baseShape.Type <> CorelDRAW.cdrShapeType.cdrCurveShape Then baseShape.ConvertToCurves()
                    ' Every subpath pair is tested for crossings. The first crossing deletes the
                    ' copy and stops all loops.
                    For Each s1 In baseShape.Curve.SubPaths
                        For Each s2 In tmpS.Curve.SubPaths
                            Dim tmpC As CorelDRAW.CrossPoints
                            tmpC = s1.GetIntersections(s2)
                            If tmpC.Count > 0 Then
                                baseShape.Delete()
                                ObjectToKopie.Delete()
                                ShowWarn = True
                                GoTo eho
                            End If
                        Next
                    Next
                Next
            End If
        End If
eho:
        ' Deletes every temporary polygon on the active layer, whichever path led here.
        vgapp.ActivePage.ActiveLayer.Shapes.FindShapes("_GHOST_OBJECT", CorelDRAW.cdrShapeType.cdrNoShape, True, Nothing).Delete()
    End Sub

#End Region

    ''' <summary>The name the outline, centre-line and arc tools use for InstatiantiateObjectsAlongPath.</summary>
    Private Sub PlaceModulesAlongPath(ByVal path As CorelDRAW.Shape, ByVal spacing As Double, ByVal width As Double, ByVal element As CorelDRAW.Shape)
        ' spacing is passed as objWidth and width as distanceRequired. Only their sum is used for
        ' the step.
        InstatiantiateObjectsAlongPath(path, spacing, width, element)
    End Sub

End Class
