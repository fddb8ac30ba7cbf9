Imports CorelDRAW

Public Class BlendTests
    ''' <summary>
    ''' The outline is passed as a function so the shape is drawn inside the same block that sets
    ''' the boxes and runs the command; the +Rd shapes on the layer afterwards are returned.
    ''' </summary>
    Private Shared Function Fill(ByVal w As frmMain, ByVal outline As Func(Of CorelDRAW.Shape)) As List(Of CorelDRAW.Shape)
        Ui.Do(Sub()
                  ' Both the document unit and the user unit are millimetres, so box values and
                  ' coordinates share one unit.
                  a.CorelApp.ActiveDocument.Unit = cdrUnit.cdrMillimeter : a.UserUnit = cdrUnit.cdrMillimeter
                  w.cmbShape.SelectedIndex = 0 : w.txtStdL.Text = "3" : w.rbMulti.Checked = True
                  ' toNumStep 4 matches the 4 mm between the rows the first test expects.
                  w.toNumStep.Value = 4 : w.toNumRange.Value = 2
                  ' The outline becomes the only selection, which is what the command fills.
                  outline().CreateSelection()
                  w.BlendFillToolStripMenuItem.PerformClick()
              End Sub)
        Return a.CorelApp.ActiveLayer.Shapes.Cast(Of CorelDRAW.Shape).Where(Function(s) s.Name.StartsWith("+Rd")).ToList()
    End Function

    <Fact>
    Public Sub BlendFillLaysFourRowsInsideAndUndoRestores()
        Dim w = Ui.Window()
        Ui.NewDrawing()
        ' The outline opens at its end node (0, 40); the rows blend towards (0, 20), so their tops
        ' run at 36, 32, 28 and 24 inside the 100 x 40 rectangle.
        Dim modules = Fill(w, Function() a.CorelApp.ActiveLayer.CreateRectangle2(0, 0, 100, 40))
        For Each y In {24, 28, 32, 36}
            ' Each row needs at least three modules strictly between the rectangle's sides.
            Assert.True(modules.Where(Function(s) Math.Abs(s.CenterY - y) < 0.01 AndAlso s.CenterX > 0 AndAlso s.CenterX < 100).Count() >= 3, "row " & y)
        Next
        Assert.All(modules, Sub(s) Assert.InRange(s.CenterY, -0.01, 40.01))
        Dim shapes = a.CorelApp.ActiveLayer.Shapes
        ' Only the rectangle remains besides the modules.
        Assert.Equal(modules.Count + 1, shapes.Count)
        ' The layer's last shape, at index Count since indexes start at 1, is 100 wide like the
        ' rectangle.
        Assert.Equal(100, shapes(shapes.Count).SizeWidth, 3)
        Assert.Empty(Ui.Messages)
        Ui.Do(Sub() w.btnStopen.PerformClick())
        Assert.Equal(1, a.CorelApp.ActiveLayer.Shapes.Count)
        ' After undo the outline is a closed curve again.
        Assert.True(a.CorelApp.ActiveLayer.Shapes(1).Curve.Closed)
    End Sub

    <Fact>
    Public Sub PiecesOutsideTheOutlineGetNoModules()
        Dim w = Ui.Window()
        Ui.NewDrawing()
        ' An L 20 wide around the corner (0, 0) of the polyline (0, 60) - (0, 0) - (100, 0): its rows
        ' cross the inner corner, and the pieces beyond it are cut away.
        Dim modules = Fill(w, Function()
                                  Dim r = a.CorelApp.ActiveLayer.CreateRectangle2(0, 0, 100, 60)
                                  r.ConvertToCurves()
                                  Dim cut As New NodeRange
                                  ' Breaking at the second and fourth nodes splits the converted
                                  ' rectangle into open pieces.
                                  cut.Add(r.Curve.Nodes(2)) : cut.Add(r.Curve.Nodes(4))
                                  cut.BreakApart()
                                  Dim parts = r.BreakApartEx()
                                  ' parts(1) is contoured 10 outward, and the first shape of the
                                  ' separated contour is the L that gets filled.
                                  Dim l = parts(1).CreateContour(cdrContourDirection.cdrContourOutside, 10).Separate()(1)
                                  ' The broken pieces are deleted so only the L is left to select.
                                  parts.Delete()
                                  Return l
                              End Function)
        Assert.NotEmpty(modules)
        ' The L spans 10 either side of the two axes; a module beyond the inner corner would have
        ' both coordinates above 10.5, the 0.5 being tolerance.
        Assert.All(modules, Sub(s) Assert.True(s.CenterX <= 10.5 OrElse s.CenterY <= 10.5, s.CenterX & ", " & s.CenterY))
    End Sub

    <Fact>
    Public Sub BlendFillChecksTheSelection()
        Dim w = Ui.Window()
        Ui.NewDrawing()
        Ui.Do(Sub()
                  w.BlendFillToolStripMenuItem.PerformClick()
                  Dim r1 = a.CorelApp.ActiveLayer.CreateRectangle2(0, 0, 10, 10)
                  a.CorelApp.ActiveLayer.CreateRectangle2(20, 0, 10, 10)
                  r1.AddToSelection()
                  w.BlendFillToolStripMenuItem.PerformClick()
                  ' The combined rectangles become one shape with two paths.
                  a.CorelApp.ActiveSelection.Combine()
                  w.BlendFillToolStripMenuItem.PerformClick()
                  a.CorelApp.ActiveLayer.CreateLineSegment(0, 20, 50, 20)
                  w.BlendFillToolStripMenuItem.PerformClick()
              End Sub)
        Assert.Equal({"messText21", "messText21", "messText21"}, Ui.Messages)
        ' The combined rectangles and the line are the two shapes, so no click laid modules.
        Assert.Equal(2, a.CorelApp.ActiveLayer.Shapes.Count)
    End Sub

    <Fact>
    Public Sub LoadSettingsFillsBothBoxes()
        Dim w = Ui.Window()
        Try
            For Each u In {cdrUnit.cdrMillimeter, cdrUnit.cdrInch}
                Ui.Do(Sub()
                          a.CorelApp.ActiveDocument.Unit = u
                          w.toNumStep.Value = 1 : w.toNumRange.Value = 0
                          w.btnIni.PerformClick()
                      End Sub)
                ' The step comes back as 6 under either unit.
                Assert.Equal(6D, w.toNumStep.Value)
                ' The range is 3.5 mm in the document unit, rounded to 3 places: in inches 3.5 /
                ' 25.4 = 0.1378 gives 0.138.
                Assert.Equal(CDec(Math.Round(a.CorelApp.ActiveDocument.ToUnits(3.5, cdrUnit.cdrMillimeter), 3)), w.toNumRange.Value)
            Next
        Finally
            ' Millimetres come back even when an assert fails, for the tests that follow.
            a.CorelApp.ActiveDocument.Unit = cdrUnit.cdrMillimeter
        End Try
    End Sub
End Class
