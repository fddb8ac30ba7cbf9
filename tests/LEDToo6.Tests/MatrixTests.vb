Imports CorelDRAW

Public Class MatrixTests
    ''' <summary>A 100 x 60 rectangle selected, 5 mm round LEDs from the module template, spacing 5; runs the menu item.</summary>
    Private Shared Function Fill(ByVal layout As Integer, ByVal inset As Decimal) As List(Of Shape)
        Dim w = Ui.Window()
        Ui.NewDrawing()
        Ui.Do(Sub()
                  a.CorelApp.ActiveDocument.Unit = cdrUnit.cdrMillimeter : a.UserUnit = cdrUnit.cdrMillimeter
                  w.cmbShape.SelectedIndex = 0 : w.txtStdL.Text = "5"
                  w.nudRowSpacing.Value = 5 : w.nudColumnSpacing.Value = 5 : w.nudContour.Value = inset
                  w.nudAngle.Value = 0 : w.cboLayout.SelectedIndex = layout
                  a.CorelApp.ActiveLayer.CreateRectangle2(0, 0, 100, 60).Fill.UniformColor.RGBAssign(0, 0, 255)
                  ' The item must be on ContextMenuStrip3 before it is clicked.
                  Assert.Contains(w.MatrixToolStripMenuItem, w.ContextMenuStrip3.Items.Cast(Of ToolStripItem))
                  w.MatrixToolStripMenuItem.PerformClick()
              End Sub)
        Return a.CorelApp.ActiveLayer.Shapes.Cast(Of Shape).Where(Function(s) s.Name.StartsWith("+Rd")).ToList()
    End Function

    Private Shared Function Rows(ByVal copies As List(Of Shape)) As List(Of Double())
        ' Copies are grouped into rows by CenterY, and each row's x values are sorted; rounding to
        ' 2 decimals keeps tiny floating differences from splitting a row.
        Return copies.GroupBy(Function(s) Math.Round(s.CenterY, 2)).OrderBy(Function(g) g.Key).
            Select(Function(g) g.Select(Function(s) Math.Round(s.CenterX, 2)).OrderBy(Function(x) x).ToArray()).ToList()
    End Function

    <Fact>
    Public Sub SquareGridFillsHalfTheRowsInsideAndUndoRestores()
        Dim copies = Fill(0, 0)
        ' Columns CInt(95 / 10) = 10 and rows CInt(55 / 10) = 6 put centres every 10 from 0; those on the outline are
        ' skipped, and unregistered only rows 0 to 3 are tried.
        Dim grid = Rows(copies)
        ' Three rows at y 10, 20 and 30 hold nine copies each, at x 10 to 90.
        Assert.Equal({10.0, 20.0, 30.0}, copies.Select(Function(s) Math.Round(s.CenterY, 2)).Distinct().OrderBy(Function(y) y))
        Assert.All(grid, Sub(r) Assert.Equal({10.0, 20, 30, 40, 50, 60, 70, 80, 90}, r))
        Assert.Equal({"bn-1908636330"}, Ui.Messages)
        Dim all = a.CorelApp.ActiveLayer.Shapes.Cast(Of Shape).ToList()
        ' The 27 copies plus one curve, which is last in the layer and is not a copy, make 28
        ' shapes.
        Assert.Equal(28, all.Count)
        Assert.Equal(cdrShapeType.cdrCurveShape, all.Last().Type)
        Assert.False(all.Last().Name.StartsWith("+Rd"))
        Dim w = Ui.Window()
        ' Undo leaves the single original rectangle and nothing else.
        Ui.Do(Sub() w.btnUndoMatrix.PerformClick())
        Assert.Equal(cdrShapeType.cdrRectangleShape, a.CorelApp.ActiveLayer.Shapes.Cast(Of Shape).Single().Type)
        Ui.NewDrawing()
    End Sub

    <Fact>
    Public Sub StaggeredLayoutShiftsOddRowsHalfAPitch()
        Dim grid = Rows(Fill(1, 0))
        ' Row pitch 10 * tan 60° / 2 = 8.66 from 4.02; odd rows start half a pitch (5) to the right.
        Assert.Equal(4, grid.Count)
        Assert.Equal({10.0, 20, 30, 40, 50, 60, 70, 80, 90}, grid(0))
        Assert.Equal({5.0, 15, 25, 35, 45, 55, 65, 75, 85, 95}, grid(1))
        Assert.Equal(grid(0), grid(2))
        Assert.Equal(grid(1), grid(3))
        Ui.NewDrawing()
    End Sub

    <Fact>
    Public Sub InsetFillsOneInnerContourAndLeavesNoRing()
        Dim copies = Fill(0, 5)
        ' The inset area 90 x 50 from (5, 5): columns CInt(8.5) = 8 and rows CInt(4.5) = 4, halved, from 10.
        Assert.Equal(27, copies.Count)
        Assert.All(Rows(copies), Sub(r) Assert.Equal({10.0, 20, 30, 40, 50, 60, 70, 80, 90}, r))
        ' The layer holds 27 copies and one other shape, the same count as without an inset, so no
        ' extra ring is left.
        Assert.Equal(28, a.CorelApp.ActiveLayer.Shapes.Count)
        Ui.NewDrawing()
    End Sub

    <Fact>
    Public Sub ClickedLedKeepsEachTargetsColourAndLeavesTheTargetsAsTheyWere()
        Dim w = Ui.Window()
        Ui.NewDrawing()
        Dim outlined As Shape = Nothing
        Ui.Do(Sub()
                  a.CorelApp.ActiveDocument.Unit = cdrUnit.cdrMillimeter : a.UserUnit = cdrUnit.cdrMillimeter
                  w.nudRowSpacing.Value = 5 : w.nudColumnSpacing.Value = 5 : w.nudContour.Value = 0
                  w.nudAngle.Value = 0 : w.cboLayout.SelectedIndex = 0
                  ' Both options are ticked for this run only and unticked after it, so the other
                  ' tests run without them.
                  w.chkCustomLed.Checked = True : w.chkKeepColor.Checked = True
                  ' The green 5 mm dot at (200, 200) is the one the click picks; the outlined
                  ' target spans y 100 to 160 and the filled one y 0 to 60.
                  a.CorelApp.ActiveLayer.CreateEllipse2(200, 200, 2.5).Fill.UniformColor.RGBAssign(0, 255, 0)
                  outlined = a.CorelApp.ActiveLayer.CreateRectangle2(0, 100, 100, 60)
                  outlined.Outline.Color.RGBAssign(255, 0, 0)
                  a.CorelApp.ActiveLayer.CreateRectangle2(0, 0, 100, 60).Fill.UniformColor.RGBAssign(0, 0, 255)
                  outlined.AddToSelection()
                  ShapePanelTests.Click(200, 200)
                  w.MatrixToolStripMenuItem.PerformClick()
                  w.chkCustomLed.Checked = False : w.chkKeepColor.Checked = False
              End Sub)
        ' The outlined target, walked first, lends its outline colour; the filled one then lends its fill.
        Assert.Equal({255, 0, 0}, {outlined.Outline.Color.RGBRed, outlined.Outline.Color.RGBGreen, outlined.Outline.Color.RGBBlue})
        ' Copies are told apart by being narrower than 10 and centred below y 150, which leaves
        ' out both targets and the green dot.
        Dim copies = a.CorelApp.ActiveLayer.Shapes.Cast(Of Shape).Where(Function(s) s.CenterY < 150 AndAlso s.SizeWidth < 10).ToList()
        Assert.Contains(copies, Function(s) s.CenterY > 100 AndAlso s.Fill.UniformColor.RGBRed = 255)
        Assert.Contains(copies, Function(s) s.CenterY < 60 AndAlso s.Fill.UniformColor.RGBBlue = 255)
        Ui.NewDrawing()
    End Sub

    <Fact>
    Public Sub NothingSelectedOrAGroupOnlyWarns()
        Dim w = Ui.Window()
        Ui.NewDrawing()
        ' With nothing selected, no shape is made.
        Ui.Do(Sub() w.MatrixToolStripMenuItem.PerformClick())
        Assert.Equal(0, a.CorelApp.ActiveLayer.Shapes.Count)
        Ui.Do(Sub()
                  Dim first = a.CorelApp.ActiveLayer.CreateRectangle2(0, 0, 10, 10)
                  a.CorelApp.ActiveLayer.CreateRectangle2(20, 0, 10, 10)
                  first.AddToSelection()
                  a.CorelApp.ActiveSelection.Group()
                  w.MatrixToolStripMenuItem.PerformClick()
              End Sub)
        ' Each run leaves one entry, and the group survives as the layer's single shape.
        Assert.Equal({"bn-1908636491", "bn-1908636458"}, Ui.Messages)
        Assert.Equal(1, a.CorelApp.ActiveLayer.Shapes.Count)
        Ui.NewDrawing()
    End Sub
End Class
