Imports CorelDRAW

''' <summary>
''' Tests the spiral fill and its undo and cancel paths, turning curves into circles of their
''' widths, which tool button each tab shows, settings saved in millimetres, and the warnings for
''' wrong selections. Modules finds the laid modules by their "+Rd" name prefix. Most tests reset
''' the checkboxes they change and finish on a new drawing so later tests start clean.
''' </summary>
Public Class SpiralTests
    Private Shared Function Modules() As List(Of CorelDRAW.Shape)
        Return a.CorelApp.ActiveLayer.Shapes.Cast(Of CorelDRAW.Shape).Where(Function(s) s.Name.StartsWith("+Rd")).ToList()
    End Function

    <Fact>
    Public Sub SpiralFillLaysModulesInsideTheSquareAndUndoRestores()
        Dim w = Ui.Window()
        Ui.NewDrawing()
        Ui.Do(Sub()
                  w.cmbShape.SelectedIndex = 0 : w.txtStdL.Text = "3"
                  ' The rotation-centre option is on here, so no click is needed for the centre.
                  w.chkUseRotationCenter.Checked = True : w.chkSkipSource.Checked = True
                  w.nudLedSize.Value = 2 : w.nudSpacing.Value = 1
                  a.CorelApp.ActiveLayer.CreateRectangle2(0, 0, 100, 100)
                  w.SpiralStyleToolStripMenuItem.PerformClick()
              End Sub)
        ' Turns 4 apart over a 100 x 100 square, modules 5 apart along them: hundreds of modules,
        ' and besides them only the square (the clipped spiral is removed).
        Dim placed = Modules()
        ' The count is checked only against a broad range, and every centre must fall inside the
        ' square.
        Assert.InRange(placed.Count, 300, 800)
        Assert.All(placed, Sub(s)
                               Assert.InRange(s.CenterX, 0, 100)
                               Assert.InRange(s.CenterY, 0, 100)
                           End Sub)
        ' Besides the modules, only the source square remains.
        Assert.Equal(placed.Count + 1, a.CorelApp.ActiveLayer.Shapes.Count)
        Assert.Empty(Ui.Messages)
        ' Undo leaves only the 100-wide square.
        Ui.Do(Sub() w.Undo.PerformClick())
        Assert.Equal(1, a.CorelApp.ActiveLayer.Shapes.Count)
        Assert.Equal(100, a.CorelApp.ActiveLayer.Shapes(1).SizeWidth, 3)
        Ui.Do(Sub()
                  w.chkUseRotationCenter.Checked = False : w.chkSkipSource.Checked = False
              End Sub)
        Ui.NewDrawing()
    End Sub

    <Fact>
    Public Sub SpiralFillWithTheCentreClickCancelledBuildsNothing()
        Dim w = Ui.Window()
        Ui.NewDrawing()
        Ui.Do(Sub()
                  w.cmbShape.SelectedIndex = 0 : w.txtStdL.Text = "3"
                  ' Without the rotation-centre option, the fill waits for a click to set the
                  ' spiral's centre.
                  w.chkSkipSource.Checked = True
                  w.nudLedSize.Value = 2 : w.nudSpacing.Value = 1
                  a.CorelApp.ActiveLayer.CreateRectangle2(10, 10, 20, 20)
                  w.SpiralStyleToolStripMenuItem.PerformClick()
                  w.chkSkipSource.Checked = False
              End Sub)
        ' No click is queued, so the wait for the spiral's centre answers cancelled.
        Assert.Empty(Modules())
        Assert.Equal(1, a.CorelApp.ActiveLayer.Shapes.Count)
        Ui.NewDrawing()
    End Sub

    <Fact>
    Public Sub CurvesBecomeCirclesOfTheirWidths()
        Ui.Window()
        Ui.NewDrawing()
        Ui.Do(Sub()
                  For Each x In {4, 6, 8}
                      ' The rectangles have widths 4, 6 and 8, placed at x 40, 60 and 80 and 2
                      ' high.
                      Dim r = a.CorelApp.ActiveLayer.CreateRectangle2(x * 10, 0, x, 2)
                      r.ConvertToCurves()
                      r.Name = "m" & x
                      ' Only the 8-wide shape is filled white (255,255,255).
                      r.Fill.UniformColor.RGBAssign(If(x = 8, 255, 200), 255, 255)
                  Next
                  a.CorelApp.ActiveLayer.Shapes.CreateSelection()
                  Ui.Window().ConvertEllipses.PerformClick()
              End Sub)
        Dim shapes = a.CorelApp.ActiveLayer.Shapes.Cast(Of CorelDRAW.Shape).OrderBy(Function(s) s.CenterX).ToList()
        Assert.Equal({"m4", "m6", "m8"}, shapes.Select(Function(s) s.Name))
        For i = 0 To 2
            Dim s = shapes(i), x = 4 + 2 * i
            Assert.Equal(cdrShapeType.cdrEllipseShape, s.Type)
            Assert.Equal(x, s.SizeWidth, 3)
            Assert.Equal(x, s.SizeHeight, 3)
            ' The circle keeps the rectangle's centre. For example, 6 wide at 60 gives 60 + 3 =
            ' 63, and the height of 2 gives y 1.
            Assert.Equal(x * 10 + x / 2, s.CenterX, 3)
            Assert.Equal(1, s.CenterY, 3)
            ' Only the white one keeps its outline.
            Assert.Equal(If(x = 8, cdrOutlineType.cdrOutline, cdrOutlineType.cdrNoOutline), s.Outline.Type)
        Next
        Ui.NewDrawing()
    End Sub

    <Fact>
    Public Sub EachTabShowsOnlyItsButton()
        Dim w = Ui.Window()
        Dim tools = {w.Button1, w.Button7, w.Button8, w.Button9, w.Button10, w.Button11, w.Button12, w.Button13}
        Try
            ' Each pair is a tab button and the single tool button it should leave visible.
            For Each t In {Tuple.Create(w.ObjetMultiples, w.Button13), Tuple.Create(w.Button14, w.Button7), Tuple.Create(w.SpirographeShapeCtl, w.Button1)}
                Ui.Do(Sub() t.Item1.PerformClick())
                Assert.Equal({t.Item2}, tools.Where(Function(b) b.Visible))
                Assert.Equal(Drawing.Color.White, w.ObjetMultiples.BackColor)
                Assert.Equal(SystemColors.Control, w.Button6.BackColor)
            Next
            ' The spacing tools keep their own opener.
            Ui.Do(Sub() w.btnSpacing.PerformClick())
            Assert.True(w.btnSpacing.Visible)
            Assert.True(w.ContextMenuStrip5.Visible)
        Finally
            Ui.Do(Sub()
                      ' The menu is closed and every tool button shown again, even after a
                      ' failure.
                      w.ContextMenuStrip5.Close()
                      Array.ForEach(tools, Sub(b) b.Visible = True)
                  End Sub)
        End Try
    End Sub

    <Fact>
    Public Sub SavedSettingsAreStoredInMillimetresAndReadBackInTheWorkingUnit()
        Dim w = Ui.Window()
        ' The settings file's text is kept so the Finally block can restore it.
        Dim file = IO.Path.Combine(Ui.Folder, "CorelDRAW", "LEDTool.xml"), kept = IO.File.ReadAllText(file)
        Try
            Ui.Do(Sub()
                      a.UserUnit = cdrUnit.cdrInch
                      ' The values are 1 inch and half an inch in the working unit.
                      w.nudLedSize.Value = 1 : w.nudSpacing.Value = 0.5D
                      w.SaveSettings.PerformClick()
                      w.nudLedSize.Value = 0 : w.nudSpacing.Value = 0
                      ' Loading after zeroing both fields must bring back the saved values in
                      ' inches.
                      w.LoadSettings.PerformClick()
                  End Sub)
            Assert.Equal(1D, w.nudLedSize.Value)
            Assert.Equal(0.5D, w.nudSpacing.Value)
            ' One inch is stored as 25.4 millimetres.
            Assert.Contains("<bn-1908636647>25.4</bn-1908636647>", IO.File.ReadAllText(file))
            Assert.Empty(Ui.Messages)
        Finally
            IO.File.WriteAllText(file, kept)
            Ui.Do(Sub()
                      a.UserUnit = cdrUnit.cdrMillimeter
                      ' Reloading after restoring the file puts the window back to its former
                      ' values.
                      w.LoadSettings.PerformClick()
                  End Sub)
        End Try
    End Sub

    <Fact>
    Public Sub SpiralFillAndCirclesCheckTheSelection()
        Dim w = Ui.Window()
        Ui.NewDrawing()
        Ui.Do(Sub()
                  ' With nothing selected, both commands record a message key.
                  w.SpiralStyleToolStripMenuItem.PerformClick()
                  w.ConvertEllipses.PerformClick()
                  a.CorelApp.ActiveLayer.CreateRectangle2(0, 0, 10, 10)
                  a.CorelApp.ActiveLayer.CreateRectangle2(20, 0, 10, 10)
                  a.CorelApp.ActiveLayer.Shapes.CreateSelection()
                  ' A selection of two shapes gives a third key, and nothing is added to the
                  ' drawing.
                  w.SpiralStyleToolStripMenuItem.PerformClick()
              End Sub)
        Assert.Equal({"bn-1908636761", "bn-1908627258", "bn-1908637176"}, Ui.Messages)
        Assert.Equal(2, a.CorelApp.ActiveLayer.Shapes.Count)
        Ui.NewDrawing()
    End Sub
End Class
