' Lays out repeated copies of a module shape along the selected CorelDRAW paths, or along contour
' offsets made from them, and lets the user undo the whole run. The generate handler first checks
' the active shape and reads the offset, spacing and repetition values from the form controls. It
' opens an undo command group and, when exactly two nodes of one curve are selected, copies and
' joins the segments between them into a named temporary path. A module is then either built by
' MakeModuleTemplate or picked with a click, and is handed with each target path to
' PlaceModulesAlongPath. The cancel handler undoes the last command and redraws the views.
Imports LEDToo6.h
Imports CorelDRAW
Imports System.Math
Imports Microsoft.Win32
Imports System.Security.Permissions
Imports System.Management
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' closedSubpathMet is set when a closed subpath is seen in the closed-path, split-at-corners
    ''' mode. outlineRunning is True from just before the two-node extraction until the shape loop
    ''' ends. Both are cleared only when the shape loop finishes, not when control jumps straight to
    ''' Cleanup.
    ''' </summary>
    Dim closedSubpathMet, outlineRunning As Boolean
    Private Sub btnGenerar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnGenerar.Click
        Dim i As Integer
        ' Any COM error jumps to Cleanup, and the checks below use it too. The temporary combined path
        ' is therefore deleted and Stopped runs on every exit.
        On Error GoTo Cleanup
        ' The checks run in order: nothing active, a group, then a bitmap. Each shows a message
        ' and leaves before the command group is opened, so such a run leaves nothing to undo.
        If a.CorelApp.ActiveShape Is Nothing Then
            MsgBox(h.bn(-1908636491), MsgBoxStyle.Exclamation)
            GoTo Cleanup
        End If
        If a.CorelApp.ActiveShape.Type = cdrShapeType.cdrGroupShape Then
            MsgBox(h.bn(-1908636458), MsgBoxStyle.Exclamation)
            GoTo Cleanup
        End If
        If a.CorelApp.ActiveShape.Type = cdrShapeType.cdrBitmapShape Then
            MsgBox(h.bn(-1908636467), MsgBoxStyle.Exclamation)
            GoTo Cleanup
        End If
        '(NodeDistance > "The distance between 2 nodes, in Units
        '(SegmentsRepetitions > Number of times the offset is repeated
        a.CorelApp.ActiveDocument.Unit = a.UserUnit
        ' The document unit is set to the user unit so the text box values are read in that unit.
        ' The centre reference point sets how CorelDRAW measures and places the shapes edited
        ' below.
        a.CorelApp.ActiveDocument.ReferencePoint = cdrReferencePoint.cdrCenter
        Dim nodeDistance As Double
        Dim SegmentsRepetitions As Integer
        Dim OffsetV As Double
        Dim OffsetH As Double
        ' The sign of OffsetV later picks the contour direction and its size sets the first
        ' offset. OffsetH is the extra gap between repeated contours, and nodeDistance goes
        ' unchanged to PlaceModulesAlongPath.
        OffsetV = TextBox1.Value
        nodeDistance = TextBox2.Value
        OffsetH = TextBox3.Value
        SegmentsRepetitions = SpinButton1.Value
        ' Grouping every edit into one command lets btnCancelar_Click remove the whole run with a
        ' single Undo.
        a.CorelApp.ActiveDocument.BeginCommandGroup(h.bn(-1908636182))
        a.CorelApp.Optimization = True
        outlineRunning = True
        Dim firstIndex As Integer
        Dim secondIndex As Integer
        Dim oneShapeCount As Integer
        Dim olpath As Shape
        ' The segment extraction runs only when exactly one shape is selected and exactly two of
        ' its nodes are selected. Otherwise the selection is used as it stands.
        If a.CorelApp.ActiveSelection.Shapes.Count = 1 Then
            olpath = a.CorelApp.ActiveShape
            ' The shape must be a curve before its node selection and segments can be read.
            olpath.ConvertToCurves()
            Dim rn As NodeRange
            rn = a.CorelApp.ActiveShape.Curve.Selection
            If rn.Count = 2 Then
                Dim myACopy As Shape
                Dim myACurve As Curve
                Dim shprTemp As ShapeRange
                shprTemp = New ShapeRange
                Dim myNode As Node
                For Each myNode In rn
                    oneShapeCount = oneShapeCount + 1
                    If oneShapeCount = 1 Then
                        firstIndex = myNode.AbsoluteIndex
                    End If
                    If oneShapeCount = 2 Then
                        secondIndex = myNode.AbsoluteIndex
                    End If
                    ' This sits inside the node loop. On the first node secondIndex is still 0, so the
                    ' range is empty. On the second it copies segments firstIndex to secondIndex-1, so nodes 3 and
                    ' 7 give segments 3, 4, 5 and 6. If the second index is not above the first,
                    ' nothing is copied.
                    For i = firstIndex To secondIndex - 1
                        myACurve = olpath.Curve.Segments(i).GetCopy
                        myACopy = a.CorelApp.ActiveLayer.CreateCurve(myACurve)
                        myACopy.Selected = False
                        shprTemp.Add(myACopy)
                    Next
                Next
                shprTemp.CreateSelection()
                Dim joinedPath As Shape
                ' Combine merges the copied segments into one curve. Each segment stays a separate
                ' open subpath until the loop below joins them.
                joinedPath = a.CorelApp.ActiveSelection.Combine()
                Dim keepJoining As Boolean
                keepJoining = True
                Dim ni, nj As Node
                Dim connected As Boolean
                Dim subp As SubPath
                ' Each pass takes the first open subpath and connects its end node to the start of
                ' the next open subpath. The scan then restarts, because the subpath collection
                ' has changed. Four copied segments need three joining passes, and a fourth pass
                ' finds only one open subpath and stops.
                Do While keepJoining
                    ni = Nothing
                    nj = Nothing
                    connected = False
                    For Each subp In joinedPath.Curve.SubPaths
                        If subp.Closed = False Then
                            If nj Is Nothing Then
                                ni = subp.StartNode
                                nj = subp.EndNode
                            Else
                                nj.ConnectWith(subp.StartNode)
                                connected = True
                                Exit For
                            End If
                        End If
                    Next
                    If connected = False Then
                        keepJoining = False
                    End If
                Loop
                ' This name marks the joined path so the code at Cleanup can find and delete it.
                a.CorelApp.ActiveShape.Name = h.bn(-1908637157)
            End If
        End If
        Dim selectedShapes As ShapeRange 'Guarda los objetos seleccionados
        ' The selection is captured here, after the join and before MakeModuleTemplate or the user
        ' click change it. In the two-node case it holds the combined path.
        selectedShapes = a.CorelApp.ActiveSelectionRange
        '
        ' Saved or modify path
        '
        Dim olPath1 As Shape
        ' Unchecked, a fresh module template is built and becomes the active shape. Checked, the
        ' user clicks an existing shape on the page to serve as the module.
        If Not (modFinal.Checked) Then
            MakeModuleTemplate()
            olPath1 = a.CorelApp.ActiveShape
        Else
            MsgBox(h.bn(-1908636392), MsgBoxStyle.Information + MsgBoxStyle.SystemModal)
            Dim Continued As Boolean
            Dim xClick, yClick As Double
            Dim shiftState As Long
            Continued = False
            Continued = a.CorelApp.ActiveDocument.GetUserClick(xClick, yClick, shiftState, 10, False, cdrCursorShape.cdrCursorPick)
            If Continued = False Then GoTo Cleanup
            Dim clickShape As Shape
            ' SelectShapesAtPoint selects whatever lies under the click. When several shapes are
            ' hit they are grouped, so one shape is always passed on as the module.
            clickShape = a.CorelApp.ActivePage.SelectShapesAtPoint(xClick, yClick, False)
            If a.CorelApp.ActiveShape Is Nothing Then
                MsgBox(h.bn(-1908636392), MsgBoxStyle.Exclamation + MsgBoxStyle.SystemModal)
                GoTo Cleanup
            End If
            If clickShape.Shapes.Count > 1 Then
                olPath1 = clickShape.Group
            Else
                olPath1 = a.CorelApp.ActiveShape
            End If
            ' A picked shape is renamed unless its first three characters already match the
            ' expected prefix.
            If Mid(olPath1.Name, 1, 3) <> h.bn(-1908636360) Then
                olPath1.Name = h.bn(-1908636378)
            End If
        End If
        olPath1.ConvertToCurves()
        Dim ori_path_size_w, ori_path_size_h As Double
        ' The module is measured once, after conversion to curves. Its width is passed to
        ' PlaceModulesAlongPath, and its height enters the contour offset distances.
        olPath1.GetSize(ori_path_size_w, ori_path_size_h)
        Dim path_size_w As Double
        Dim path_size_h As Double
        path_size_w = ori_path_size_w
        path_size_h = ori_path_size_h
        '
        Dim isOrigFountain As Boolean
        Dim color1 As New CorelDRAW.Color
        ' A fountain fill on the module takes only a new start color later, while any other fill
        ' is replaced by a uniform fill.
        If olPath1.Fill.Type = cdrFillType.cdrFountainFill Then
            isOrigFountain = True
        Else
            isOrigFountain = False
        End If
        Dim shp As Shape
        Dim shapeIndex As Integer
        ' The captured shapes are walked from last to first, and each is converted to curves
        ' before use.
        For shapeIndex = selectedShapes.Shapes.Count To 1 Step -1
            shp = selectedShapes.Shapes.Item(shapeIndex)
            ' color1 takes the uniform fill color, or the outline color of an unfilled outlined
            ' shape. Otherwise it keeps the value from an earlier shape, or a new Color on the
            ' first one.
            If (modFinal.Checked) Then
                If modOut.Checked Then
                    If shp.Fill.Type = cdrFillType.cdrUniformFill Then
                        color1.CopyAssign(shp.Fill.UniformColor)
                    End If
                    If shp.Fill.Type = cdrFillType.cdrNoFill And shp.Outline.Type = cdrOutlineType.cdrOutline Then
                        color1.CopyAssign(shp.Outline.Color)
                    End If
                End If
            End If
            shp.ConvertToCurves()
            ' In contour mode open curves are closed before contours are made from them.
            If Not modClosed.Checked Then
                If shp.Curve.Closed = False Then
                    shp.Curve.Closed = True
                End If
            End If
            a.CorelApp.ActiveDocument.Unit = a.UserUnit
            If modClosed.Checked Then
                ' Each subpath is copied and split at its cusp nodes, so modules are laid along
                ' each corner-to-corner piece on its own. For example, a rectangle with four cusp
                ' corners is placed as four separate sides.
                If modSelPoint.Checked Then
                    Dim mysp As SubPath
                    Dim shpr1 As Shape
                    Dim asn As Node
                    Dim nrr As NodeRange
                    Dim aCurve As Curve
                    For Each mysp In shp.Curve.SubPaths
                        If mysp.Closed Then
                            closedSubpathMet = True
                        End If
                        nrr = New NodeRange
                        aCurve = mysp.GetCopy
                        shpr1 = a.CorelApp.ActiveLayer.CreateCurve(aCurve)
                        For Each asn In shpr1.Curve.Nodes
                            If asn.Type = cdrNodeType.cdrCuspNode Then
                                nrr.Add(asn)
                            End If
                        Next
                        nrr.BreakApart()
                        ' The module is recolored before each placement so the placed copies carry
                        ' the source shape's color. Fountain fills get that color converted to RGB
                        ' as their start color.
                        If (modFinal.Checked) Then
                            If modOut.Checked Then
                                If isOrigFountain = False Then
                                    olPath1.Fill.ApplyUniformFill(color1)
                                Else
                                    color1.ConvertToRGB()
                                    olPath1.Fill.Fountain.StartColor.RGBAssign(color1.RGBRed, color1.RGBGreen, color1.RGBBlue)
                                End If
                            End If
                        End If
                        PlaceModulesAlongPath(shpr1, nodeDistance, path_size_w, olPath1)
                        ' The per-subpath copy is only a carrier for the marks and is removed once
                        ' PlaceModulesAlongPath has used it.
                        shpr1.Delete()
                    Next
                Else
                    If (modFinal.Checked) Then
                        If modOut.Checked Then
                            If isOrigFountain = False Then
                                olPath1.Fill.ApplyUniformFill(color1)
                            Else
                                color1.ConvertToRGB()
                                olPath1.Fill.Fountain.StartColor.RGBAssign(color1.RGBRed, color1.RGBGreen, color1.RGBBlue)
                            End If
                        End If
                    End If
                    ' Without corner splitting, the whole converted shape is used as the path in
                    ' one call.
                    PlaceModulesAlongPath(shp, nodeDistance, path_size_w, olPath1)
                End If
            End If
            If Not modClosed.Checked Then
                Dim cornerpar As cdrContourCornerType
                ' Combo box indexes 0 to 3 map to mitered, round, bevel and mitered-bevel corners.
                If combobox.SelectedIndex = 0 Then
                    cornerpar = cdrContourCornerType.cdrContourCornerMitered
                End If
                If combobox.SelectedIndex = 1 Then
                    cornerpar = cdrContourCornerType.cdrContourCornerRound
                End If
                If combobox.SelectedIndex = 2 Then
                    cornerpar = cdrContourCornerType.cdrContourCornerBevel
                End If
                If combobox.SelectedIndex = 3 Then
                    cornerpar = cdrContourCornerType.cdrContourCornerMiteredBevel
                End If
                Dim directionpar As cdrContourDirection
                ' Zero or positive offsets contour inward and negative offsets contour outward.
                ' The magnitude is taken with Abs below.
                If OffsetV >= 0 Then
                    directionpar = cdrContourDirection.cdrContourInside
                End If
                If OffsetV < 0 Then
                    directionpar = cdrContourDirection.cdrContourOutside
                End If
                '
                Dim shpr As ShapeRange
                Dim offsetsh As Shape
                Dim repetition As Integer
                '
                For repetition = 0 To SegmentsRepetitions - 1
                    shp.CreateSelection()
                    ' The distance is |OffsetV| plus half the module height, then one gap plus one
                    ' module height per repetition. With OffsetV 2, height 4 and OffsetH 1,
                    ' repetitions 0, 1 and 2 give 4, 9 and 14. Separate detaches the contour from
                    ' its source as independent shapes.
                    shpr = shp.CreateContour(directionpar, (Math.Abs(OffsetV) + (path_size_h / 2)) + ((OffsetH + path_size_h) * repetition), 1, , , , , , , cdrContourEndCapType.cdrContourSquareCap, cornerpar, 15).Separate
                    If Not shpr Is Nothing Then
                        ' Swapping the selection makes the new contour the active shape read on
                        ' the next line.
                        shpr.AddToSelection()
                        shp.RemoveFromSelection()
                        offsetsh = a.CorelApp.ActiveShape
                        offsetsh.Curve.Nodes.All.Smoothen(5)
                        ' A contour with several subpaths is broken apart, so each piece becomes
                        ' its own shape in the selection range read next.
                        If offsetsh.Curve.SubPaths.Count > 1 Then
                            offsetsh.BreakApart()
                        End If
                        Dim osr As ShapeRange
                        osr = a.CorelApp.ActiveSelectionRange
                        Dim lpath As Shape
                        For Each lpath In osr.Shapes
                            If modSelPoint.Checked Then
                                Dim mysp As SubPath
                                Dim shpr1 As Shape
                                Dim asn As Node
                                Dim nrr As NodeRange
                                Dim aCurve As Curve
                                For Each mysp In lpath.Curve.SubPaths
                                    nrr = New NodeRange
                                    aCurve = mysp.GetCopy
                                    shpr1 = a.CorelApp.ActiveLayer.CreateCurve(aCurve)
                                    For Each asn In shpr1.Curve.Nodes
                                        If asn.Type = cdrNodeType.cdrCuspNode Then
                                            nrr.Add(asn)
                                        End If
                                    Next
                                    nrr.BreakApart()
                                    If (modFinal.Checked) Then
                                        If modOut.Checked Then
                                            If isOrigFountain = False Then
                                                olPath1.Fill.ApplyUniformFill(color1)
                                            Else
                                                color1.ConvertToRGB()
                                                olPath1.Fill.Fountain.StartColor.RGBAssign(color1.RGBRed, color1.RGBGreen, color1.RGBBlue)
                                            End If
                                        End If
                                    End If
                                    PlaceModulesAlongPath(shpr1, nodeDistance, path_size_w, olPath1)
                                    shpr1.Delete()
                                Next
                            Else
                                If (modFinal.Checked) Then
                                    If modOut.Checked Then
                                        If isOrigFountain = False Then
                                            olPath1.Fill.ApplyUniformFill(color1)
                                        Else
                                            color1.ConvertToRGB()
                                            olPath1.Fill.Fountain.StartColor.RGBAssign(color1.RGBRed, color1.RGBGreen, color1.RGBBlue)
                                        End If
                                    End If
                                End If
                                PlaceModulesAlongPath(lpath, nodeDistance, path_size_w, olPath1)
                            End If
                            ' Unless modRoute is checked, the contour paths are removed once
                            ' modules have been placed on them. Otherwise they stay on the page.
                            If Not modRoute.Checked Then
                                lpath.Delete()
                            End If
                        Next
                    End If
                Next
            End If
            ' The original shapes are sent to the back so the generated modules sit in front of
            ' them.
            selectedShapes.OrderToBack()
        Next
        ' In this mode the mark came from MakeModuleTemplate() and is only a template, so it is deleted after use.
        If Not (modFinal.Checked) Then
            olPath1.Delete()
        End If
        closedSubpathMet = False
        outlineRunning = False
Cleanup:
        Dim shp2 As ShapeRange
        ' The search covers the active page recursively by name, so the joined temporary path is
        ' found even inside groups. It is deleted only if one exists.
        shp2 = a.CorelApp.ActiveDocument.ActivePage.Shapes.FindShapes(h.bn(-1908637157), cdrShapeType.cdrNoShape, True)
        If shp2.Count > 0 Then shp2.Delete()
        Stopped()
    End Sub
    Private Sub btnCancelar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        ' The Undo reverses the last command, which after a run is the whole command group opened
        ' by btnGenerar_Click. If Undo raises an error, control skips straight to NoUndo.
        On Error GoTo NoUndo
        a.CorelApp.Optimization = True
        a.CorelApp.ActiveDocument.Undo()
NoUndo:
        ' Optimization is switched off so that the refresh calls below redraw the views.
        a.CorelApp.Optimization = False
        ' The active window is refreshed here when a document is open.
        If a.CorelApp.Documents.Count > 0 Then
            a.CorelApp.ActiveWindow.Refresh()
        End If
        a.CorelApp.Application.Refresh()
        a.CorelApp.Windows.Refresh()
    End Sub

End Class
