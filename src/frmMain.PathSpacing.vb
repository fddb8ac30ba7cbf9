' Spaces module shapes evenly along a path in CorelDRAW. The menu handlers choose the path: the
' whole selected curve, one clicked segment copied out as a temporary curve, or each segment of
' the selected curve copied in turn. Each handler passes that path to ModulesOptimazing.
' ModulesOptimazing finds the shapes in the path's bounds that cross it, and records each
' crossing's offset, StaticID and unrotated width as text. It sorts those records along the path,
' works out one gap from the path length minus the module widths, then centres and turns each
' module on the path. Each spacing handler ends through Stopped, and a separate handler shows the
' settings form modally.
Partial Public Class frmMain
   Inherits System.Windows.Forms.Form

   ''' <summary>
   ''' Only SubPaths.Item(1) of node is used for placement, so node should have a single subpath.
   ''' When source is given, it is kept out of the modules. If nothing crosses the path, the method
   ''' shows a message and leaves. Otherwise it leaves the placed modules selected.
   ''' </summary>
   Private Sub ModulesOptimazing(ByVal node As CorelDRAW.Shape, Optional ByVal source As CorelDRAW.Shape = Nothing)

      Dim str() As String
      Dim boolIsClose As Boolean, i%, j%, k%
      Dim dblShapePosX As Double, dblShapePosY As Double, dbl As Double
      Dim dblSizeX As Double, dblSizeY As Double, dblRotation As Double
      Dim dblLen As Double, dblSinges As Double, shXmin#, shYmmax#
      Dim shapeModule As CorelDRAW.Shape, shapeRangeModule As CorelDRAW.Shape, shapeNode As CorelDRAW.Shape


      ' shXmin and shYmmax receive the left and bottom edges, so the rectangle on the next line
      ' runs from the top-left corner to the bottom-right.
      node.GetBoundingBox(shXmin, shYmmax, dblSizeX, dblSizeY)
      ' With True, the rectangle also takes shapes that only touch it, so modules sticking out
      ' past the path's bounds are still found.
      shapeRangeModule = app.ActiveDocument.ActivePage.SelectShapesFromRectangle(shXmin, shYmmax + dblSizeY, shXmin + dblSizeX, shYmmax, True)
      ' The path itself, and the path a segment copy was taken from, lie inside these bounds and
      ' must not be counted as modules.
      node.RemoveFromSelection()
      If Not source Is Nothing Then source.RemoveFromSelection()
      ' Recursive:=True also takes shapes inside groups of the selection.
      Dim shapeRang As CorelDRAW.ShapeRange = app.ActiveSelection.Shapes.FindShapes(Recursive:=True, Query:="")
      If shapeRang.Shapes.Count = 0 Then
         MsgBox(locale.Strings(28), MsgBoxStyle.Exclamation) : Exit Sub
      Else
         Me.Cursor = Cursors.WaitCursor
         shapeRang.CreateSelection()
      End If
      Dim shapeNodeSelect As New CorelDRAW.ShapeRange
      ' dblLen totals the unrotated widths of every recorded module, and i only drives the
      ' progress bar.
      dblLen = 0 : i = 0
      Call showProg(shapeRang.Shapes.Count, locale.Strings(32))
      progressIndicator.Value = 0
      Erase str
      Dim count As Integer = 0
      For Each shapeModule In shapeRang.Shapes
         ' Curves are tested directly; any other shape type is tested through a temporary curve
         ' copy.
         If shapeModule.Type = CorelDRAW.cdrShapeType.cdrCurveShape Then
            For Each pathSubPath As CorelDRAW.SubPath In node.Curve.SubPaths
               For Each moduleSubPath As CorelDRAW.SubPath In shapeModule.Curve.SubPaths
                  ' Relative offsets run from 0 at the path start to 1 at its end, so the first
                  ' crossing's offset gives the module's place along the path.
                  Dim crossPoints As CorelDRAW.CrossPoints = pathSubPath.GetIntersections(moduleSubPath, CorelDRAW.cdrSegmentOffsetType.cdrRelativeSegmentOffset)
                  If crossPoints.Count > 0 Then
                     shapeNodeSelect.Add(shapeModule)
                     dbl = shapeModule.RotationAngle
                     ' Rotating back to zero first makes SizeWidth the module's own width. It also
                     ' lets the relative Rotate at placement leave the module at the tangent
                     ' angle.
                     shapeModule.Rotate(-dbl)
                     dblLen += shapeModule.SizeWidth
                     ReDim Preserve str(count)
                     ' Each record is offset, StaticID and width parted by tabs, with the offset of
                     ' the first crossing on the path first so that it leads the sort. A tab sorts
                     ' below every digit and stays apart from a decimal comma.
                     str(count) = Math.Round(crossPoints.Item(1).Offset, 3) & vbTab & shapeModule.StaticID & vbTab & shapeModule.SizeWidth
                     count += 1
                     ' This exits only the module's subpath loop, so one record is made per path
                     ' subpath. The callers pass single-subpath paths, so each module gets one
                     ' record.
                     Exit For
                  End If
               Next
               progressIndicator.Value = i : i += 1
            Next
         Else
            ' The copy is used only for the crossing test; the original shape is what gets
            ' recorded and moved. Its name lets all such copies be deleted together after the
            ' loop.
            shapeNode = shapeModule.CustomCommand("Convert To Curve", "Convert To Curve")
            shapeNode.Name = "Convert To Curves_al"
            For Each pathSubPath As CorelDRAW.SubPath In node.Curve.SubPaths
               For Each moduleSubPath As CorelDRAW.SubPath In shapeNode.Curve.SubPaths
                  Dim crossPoints As CorelDRAW.CrossPoints = pathSubPath.GetIntersections(moduleSubPath, CorelDRAW.cdrSegmentOffsetType.cdrRelativeSegmentOffset)
                  If crossPoints.Count > 0 Then
                     shapeNodeSelect.Add(shapeModule)
                     dbl = shapeModule.RotationAngle
                     shapeModule.Rotate(-dbl)
                     dblLen += shapeModule.SizeWidth
                     ReDim Preserve str(count)
                     str(count) = Math.Round(crossPoints.Item(1).Offset, 3) & vbTab & shapeModule.StaticID & vbTab & shapeModule.SizeWidth
                     count += 1
                     Exit For
                  End If
               Next
               progressIndicator.Value = i : i += 1
            Next
         End If
      Next
      progressIndicator.Value = 0
      shapeRang.RemoveFromSelection()
      shapeNodeSelect.CreateSelection()

      ' This runs before the empty check, so no temporary copy is left behind on that exit.
      app.ActivePage.ActiveLayer.Shapes.FindShapes(Name:="Convert To Curves_al").Delete()
      ' No module crossed the path, so no record was made.
      If count = 0 Then MsgBox(locale.Strings(28), MsgBoxStyle.Exclamation) : Exit Sub

      ' Bubble sort on the record text. Offsets lie between 0 and 1 with three decimals, so text
      ' order follows numeric order. For example, 0.05 sorts before 0.1 because 0 is below 1 at
      ' the first differing digit.
      For i = 0 To str.Length - 1
         For j = 0 To str.Length - 2
            If str(j) > str(j + 1) Then
               Dim le As Double, nom As Double, sizeX As Double
               ' The swap rebuilds the earlier record from its three fields, each passed through
               ' Double.
               le = Split(str(j), vbTab)(0)
               nom = Split(str(j), vbTab)(1)
               sizeX = Split(str(j), vbTab)(2)
               str(j) = str(j + 1)
               str(j + 1) = le & vbTab & nom & vbTab & sizeX
            End If
         Next
      Next

      boolIsClose = False : i = 0

      ' An open path has a module centred on each end. On a closed path, the last gap wraps back
      ' to the first module.
      If node.Curve.Closed = False Then
         boolIsClose = False
      Else
         boolIsClose = True
      End If

      Dim orderedModules As New CorelDRAW.ShapeRange
      For k = 0 To str.Length - 1
         Dim nomObj As Double = Split(str(k), vbTab)(1)
         ' The StaticID read back as a number finds the same module on the active layer.
         ' OrderToFront in sorted order leaves the last module along the path on top.
         Dim shape1 As CorelDRAW.Shape = app.ActiveLayer.FindShape(StaticID:=nomObj)
         shape1.OrderToFront()
         If boolIsClose = False Then

            ' On an open path the end modules are centred on the path ends, so half of each hangs
            ' outside the path and is taken off the width total.
            If i = 0 Then
               dblLen = dblLen - shape1.SizeWidth / 2
            End If
            If i = str.Length - 1 Then
               dblLen = dblLen - shape1.SizeWidth / 2
            End If
         End If

         orderedModules.Add(shape1)
         i += 1
      Next

      If boolIsClose = False Then
         ' Example: an open path 100 long with modules 10, 20 and 10 wide gives dblLen 40 - 5 - 5
         ' = 30, and a gap of (100 - 30) / 2 = 35. With one module the divisor is zero, but that
         ' module is simply placed at the path end.
         dblSinges = (node.Curve.Length - dblLen) / (orderedModules.Shapes.Count - 1)
      Else
         ' A closed path with n modules has n gaps.
         dblSinges = (node.Curve.Length - dblLen) / orderedModules.Shapes.Count
      End If

      i = 0
      orderedModules.CreateSelection()
      Call showProg(orderedModules.Shapes.Count, locale.Strings(32))
      progressIndicator.Value = 0
      For j = 1 To orderedModules.Shapes.Count
         With orderedModules.Shapes.Item(j)
            .CreateSelection()
            If j = 1 Then
               dbl = 0
               node.Curve.SubPaths.Item(1).GetPointPositionAt(dblShapePosX, dblShapePosY, dbl, 1)
               ' The perpendicular minus 90 degrees is the direction along the path at that point.
               dblRotation = node.Curve.SubPaths.Item(1).GetPerpendicularAt(dbl, 1) - 90
               ' The centre reference point matches the half-width spacing.
               orderedModules.Shapes.Item(j).SetPositionEx(CorelDRAW.cdrReferencePoint.cdrCenter, dblShapePosX, dblShapePosY)
               orderedModules.Shapes.Item(j).Rotate(dblRotation)
            End If
            If boolIsClose = False Then
               If j > 1 And j < orderedModules.Shapes.Count Then
                  Dim dbl1#, dbl2#
                  ' Records are 0-based and shapes 1-based, so str(j - 2) is the previous module
                  ' and str(j - 1) is this one.
                  dbl1 = Split(str(j - 2), vbTab)(2) / 2
                  dbl2 = Split(str(j - 1), vbTab)(2) / 2
                  ' The next centre is the previous centre plus half the previous width, the gap,
                  ' and half this width. In the example: 0 + 5 + 35 + 10 = 50.
                  dbl = dbl + dbl1 + dblSinges + dbl2
                  ' dbl is now a running distance along the path, so it is passed with offset type
                  ' 0 rather than the 1 used for the end points.
                  node.Curve.SubPaths.Item(1).GetPointPositionAt(dblShapePosX, dblShapePosY, dbl, 0)
                  dblRotation = node.Curve.SubPaths.Item(1).GetPerpendicularAt(dbl, 0) - 90
                  orderedModules.Shapes.Item(j).SetPositionEx(CorelDRAW.cdrReferencePoint.cdrCenter, dblShapePosX, dblShapePosY)
                  orderedModules.Shapes.Item(j).Rotate(dblRotation)
               End If
               ' The last module is placed at the path end instead of at the running distance. In
               ' the example its centre lands at 100, which is 35 past the middle module's right
               ' edge at 60.
               If j = orderedModules.Shapes.Count Then
                  dbl = 1
                  node.Curve.SubPaths.Item(1).GetPointPositionAt(dblShapePosX, dblShapePosY, dbl, 1)
                  dblRotation = node.Curve.SubPaths.Item(1).GetPerpendicularAt(dbl, 1) - 90
                  orderedModules.Shapes.Item(j).SetPositionEx(CorelDRAW.cdrReferencePoint.cdrCenter, dblShapePosX, dblShapePosY)
                  orderedModules.Shapes.Item(j).Rotate(dblRotation)
               End If
            Else
               ' On a closed path, every module after the first follows the running distance, and
               ' the gap after the last one closes the loop to the first.
               If j > 1 And j <= orderedModules.Shapes.Count Then
               Dim dbl1#, dbl2#
               dbl1 = Split(str(j - 2), vbTab)(2) / 2
               dbl2 = Split(str(j - 1), vbTab)(2) / 2
               dbl = dbl + dbl1 + dblSinges + dbl2
               node.Curve.SubPaths.Item(1).GetPointPositionAt(dblShapePosX, dblShapePosY, dbl, 0)
               dblRotation = node.Curve.SubPaths.Item(1).GetPerpendicularAt(dbl, 0) - 90
               orderedModules.Shapes.Item(j).SetPositionEx(CorelDRAW.cdrReferencePoint.cdrCenter, dblShapePosX, dblShapePosY)
               orderedModules.Shapes.Item(j).Rotate(dblRotation)
               End If
            End If
         End With
         progressIndicator.Value = j
      Next j
      orderedModules.CreateSelection()
   End Sub

   Private Sub EqualSpacingAlongTheCurveToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EqualSpacingAlongTheCurveToolStripMenuItem.Click
      If app.ActiveShape Is Nothing Then
         ' On Error is not set yet, so these checks jump to errEx themselves and still end through
         ' Stopped.
         MsgBox(locale.Strings(26), MsgBoxStyle.Exclamation) : GoTo errEx
      End If
      If app.ActiveSelection.Shapes.Count > 1 Then
         MsgBox(locale.Strings(27), MsgBoxStyle.Exclamation) : GoTo errEx
      End If
      If (app.ActiveShape.Type <> CorelDRAW.cdrShapeType.cdrCurveShape) Then
         app.ActiveShape.ConvertToCurves()
      End If

      ' ModulesOptimazing places modules on the first subpath only, so shapes with several
      ' subpaths are refused here.
      If app.ActiveShape.Type = CorelDRAW.cdrShapeType.cdrCurveShape And app.ActiveShape.Curve.SubPaths.Count > 1 Then
         MsgBox(locale.Strings(29), MsgBoxStyle.Exclamation) : GoTo errEx
      End If
      ' Millimetres are set before anything is measured, so the length, widths and running
      ' distances share this unit.
      app.ActiveDocument.Unit = CorelDRAW.cdrUnit.cdrMillimeter
      Dim shape As CorelDRAW.Shape
      ' After this point, any run-time error, including one raised inside ModulesOptimazing, jumps
      ' to errEx so that Stopped still runs.
      On Error GoTo errEx
      app.ActiveDocument.BeginCommandGroup(locale.Strings(19))
      app.Optimization = True
      shape = app.ActiveShape

      ' A two-node shape whose only segment is curved gets a node added at its middle before
      ' spacing.
      If shape.Curve.Nodes.Count = 2 And Not (shape.Curve.SubPaths.Item(1).Segments.Item(1).Type = CorelDRAW.cdrSegmentType.cdrLineSegment) Then
         shape.Curve.SubPaths.Item(1).AddNodeAt(0.5, CorelDRAW.cdrSegmentOffsetType.cdrRelativeSegmentOffset)
      End If
      ModulesOptimazing(shape)

errEx:
      Stopped()
   End Sub

   ''' <summary>
   ''' Waits for a click, copies the clicked segment of the curve under it into a temporary curve,
   ''' spaces modules along that copy, then deletes the copy.
   ''' </summary>
   Private Sub EqualSpacingAlongASingleSegmentToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EqualSpacingAlongASingleSegmentToolStripMenuItem.Click
      Dim shiftState As Long
      Dim shapeReferens As CorelDRAW.Shape, shapeNode As CorelDRAW.Shape
      Dim dblX As Double, dblY As Double
      On Error GoTo errEx
      Dim isClick As Boolean = False
      Dim doc As CorelDRAW.Document = app.ActiveDocument
      isClick = doc.GetUserClick(dblX, dblY, shiftState, 1000, False, CorelDRAW.cdrCursorShape.cdrCursorSmallcrosshair) 'прицел
      ' With no click, the handler leaves before the command group is opened.
      If isClick = False Then GoTo errEx
      Dim shapeRang As CorelDRAW.Shape

      app.ActiveDocument.BeginCommandGroup(locale.Strings(18))
      app.Optimization = True
      shapeRang = app.ActiveDocument.ActivePage.SelectShapesAtPoint(dblX, dblY, False, -1)

      shapeReferens = Nothing
      For Each shapeNode In shapeRang.Shapes
         If shapeNode.Type = CorelDRAW.cdrShapeType.cdrCurveShape Then
            Dim bl As Boolean = False
            ' A shape without an outline gets one for the margin test, and it is removed again on
            ' either branch.
            If shapeNode.Outline.Type = CorelDRAW.cdrOutlineType.cdrNoOutline Then
               shapeNode.Outline.Type = CorelDRAW.cdrOutlineType.cdrOutline : bl = True
            End If

            If shapeNode.IsOnShape(dblX, dblY, -1) = CorelDRAW.cdrPositionOfPointOverShape.cdrOnMarginOfShape Then
               Dim segm As CorelDRAW.Segment = Nothing
               Dim pos As Double
               ' pos receives the click's position on the segment and is not used afterwards.
               segm = shapeNode.Curve.FindSegmentAtPoint(dblX, dblY, pos, -1)
               Dim curveForm As CorelDRAW.Curve = segm.GetCopy
               shapeReferens = app.ActiveLayer.CreateCurve(curveForm)
               If bl = True Then shapeNode.Outline.Type = CorelDRAW.cdrOutlineType.cdrNoOutline
               Exit For
            ElseIf bl = True Then
               shapeNode.Outline.Type = CorelDRAW.cdrOutlineType.cdrNoOutline
            End If
         End If
      Next
      ' The clicked shape is passed as source so its own outline is not counted as a module. If no
      ' curve margin was hit, shapeReferens is still Nothing, the call raises an error, and
      ' control goes to errEx without the delete.
      ModulesOptimazing(shapeReferens, shapeNode)
      If Not shapeReferens Is Nothing Then shapeReferens.Delete()
errEx:
      Stopped()
   End Sub

   ''' <summary>
   ''' Runs the spacing once per segment, each time on a temporary copy of that single segment. Each
   ''' segment therefore gets its own set of modules and its own gap.
   ''' </summary>
   Private Sub EqualSpacingAlongEachSegmentsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EqualSpacingAlongEachSegmentsToolStripMenuItem.Click
      Dim shapeNodeSelect As CorelDRAW.Shape
      On Error GoTo errEx
      If app.ActiveShape Is Nothing Then
         MsgBox(locale.Strings(22), MsgBoxStyle.Exclamation) : GoTo errEx
      End If
      If app.ActiveSelection.Shapes.Count > 1 Then
         MsgBox(locale.Strings(27), MsgBoxStyle.Exclamation) : GoTo errEx
      End If
      If (app.ActiveShape.Type <> CorelDRAW.cdrShapeType.cdrCurveShape) Then
         app.ActiveShape.ConvertToCurves()
      End If

      If app.ActiveShape.Type = CorelDRAW.cdrShapeType.cdrCurveShape And app.ActiveShape.Curve.SubPaths.Count > 1 Then
         MsgBox(locale.Strings(29), MsgBoxStyle.Exclamation) : GoTo errEx
      End If
      app.ActiveDocument.Unit = CorelDRAW.cdrUnit.cdrMillimeter
      app.ActiveDocument.BeginCommandGroup(locale.Strings(19))
      app.Optimization = True
      Dim shapeNode As CorelDRAW.Shape = app.ActiveShape
      For Each segm As CorelDRAW.Segment In shapeNode.Curve.SubPaths.Item(1).Segments

         Dim curveForm As CorelDRAW.Curve = segm.GetCopy
         shapeNodeSelect = app.ActiveLayer.CreateCurve(curveForm)

         ' The whole shape is passed as source to keep it out of the modules. A segment with no
         ' crossing module shows the message, and the loop moves on to the next segment.
         ModulesOptimazing(shapeNodeSelect, shapeNode)
         shapeNodeSelect.Delete()


      Next

errEx:
      Stopped()
   End Sub
   Private Sub ShowSetting(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem10.Click

      ' The main form stays minimized while frmNet is shown modally. Setting the My.Forms default
      ' instance to Nothing disposes it, so the next opening builds a fresh form.
      Me.WindowState = FormWindowState.Minimized
      My.Forms.frmNet.ShowDialog()
      My.Forms.frmNet = Nothing
      Me.WindowState = FormWindowState.Normal

   End Sub
End Class
