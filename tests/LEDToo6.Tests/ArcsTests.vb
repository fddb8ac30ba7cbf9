Imports System.IO
Imports System.Xml
Imports CorelDRAW

Public Class ArcsTests
    ''' <summary>
    ''' Takes every shape on the active layer whose name starts with +Rd; the template left at the
    ''' centre has that prefix too, so the first test finds exactly one such shape at radius 0 among
    ''' them.
    ''' </summary>
    Private Shared Function Modules() As List(Of CorelDRAW.Shape)
        Return a.CorelApp.ActiveLayer.Shapes.Cast(Of CorelDRAW.Shape).Where(Function(s) s.Name.StartsWith("+Rd")).ToList()
    End Function

    ''' <summary>The boxes back at the shipped settings: each change of them writes the settings file.</summary>
    Private Shared Sub ShippedSettings(ByVal w As frmMain)
        Ui.Do(Sub()
                  ' The unit is set before the two values because the boxes are read in the user
                  ' unit and kept in millimetres; under inches, 20 would be kept as 508 mm.
                  a.UserUnit = cdrUnit.cdrMillimeter
                  w.nudArcSpacing.Value = 20 : w.nudArcGap.Value = 0.08D
              End Sub)
    End Sub

    <Fact>
    Public Sub ArcsFillASquareAboutTheClickedCentreAndUndoRestores()
        Dim w = Ui.Window()
        Ui.NewDrawing()
        ' Modules 3 wide, 2 apart on arcs 2 apart: rings every 5 about the click (50, 50), cut by the
        ' square, out to the corners at 70.7; the outline gets modules too.
        Ui.Do(Sub()
                  w.cmbShape.SelectedIndex = 0 : w.txtStdL.Text = "3"
                  ' Every option box is cleared so the run is the plain one the asserts describe;
                  ' with chkNoOutline off the square's edge gets modules too, which the outline
                  ' count checks.
                  w.chkRotationCenter.Checked = False : w.chkClickedModule.Checked = False : w.chkNoOutline.Checked = False : w.chkKeepArcs.Checked = False : w.chkSplitAtCusps.Checked = False
                  w.nudArcSpacing.Value = 2 : w.nudArcGap.Value = 2
                  a.CorelApp.ActiveLayer.CreateRectangle2(0, 0, 100, 100)
                  ' The click is queued before the menu item runs, so the tool finds (50, 50)
                  ' waiting when it asks for the centre.
                  ShapePanelTests.Click(50, 50)
                  w.ArcsStyleToolStripMenuItem.PerformClick()
              End Sub)
        Dim leds = Modules()
        Assert.All(leds, Sub(s) Assert.True(s.CenterX > -0.01 AndAlso s.CenterX < 100.01 AndAlso s.CenterY > -0.01 AndAlso s.CenterY < 100.01, s.CenterX & ", " & s.CenterY))
        Dim radius = Function(s As CorelDRAW.Shape) Math.Sqrt((s.CenterX - 50) ^ 2 + (s.CenterY - 50) ^ 2)
        ' A module counts as on the outline when its centre is under 0.001 from the nearest side;
        ' (0, 37) gives min(0, 100, 37, 63) = 0.
        Dim onOutline = Function(s As CorelDRAW.Shape) Math.Min(Math.Min(s.CenterX, 100 - s.CenterX), Math.Min(s.CenterY, 100 - s.CenterY)) < 0.001
        ' Outline modules and the one at the centre are left out, so only ring modules are checked
        ' against the 5 mm ring spacing.
        Dim inner = leds.Where(Function(s) Not onOutline(s) AndAlso radius(s) > 0.001).ToList()
        ' IEEERemainder returns the remainder nearest zero, so a radius of 44.97 gives -0.03,
        ' which rounds to 0.0 at one decimal and passes.
        Assert.All(inner, Sub(s) Assert.Equal(0, Math.IEEERemainder(radius(s), 5), 1))
        ' Rings 5 to 70 are all present and no others: 75 lies beyond the corner at 70.7, and
        ' rings 50 to 70 survive only in the corner pieces.
        Assert.Equal(Enumerable.Range(1, 14).Select(Function(k) 5 * k), inner.Select(Function(s) CInt(Math.Round(radius(s)))).Distinct().OrderBy(Function(r) r))
        ' A whole ring inside the square is laid all round (a module every 6.4 degrees; the two at
        ' its start and end are taken by the overlap check).
        Dim angles = inner.Where(Function(s) Math.Abs(radius(s) - 45) < 0.1).Select(Function(s) Math.Atan2(s.CenterY - 50, s.CenterX - 50) * 180 / Math.PI).OrderBy(Function(t) t).ToList()
        ' Each gap runs to the next angle, the last wrapping round to the first plus 360; angles
        ' -177 … 177 close with 183 - 177 = 6.
        Assert.InRange(angles.Zip(angles.Skip(1).Concat({angles(0) + 360}), Function(p, q) q - p).Max(), 6, 13)
        ' The square's 400 mm perimeter must carry more than 40 modules.
        Assert.True(leds.Where(onOutline).Count() > 40)
        ' The arcs are removed; the template module stays at the centre; only the square is left besides.
        Assert.Equal(leds.Count + 1, a.CorelApp.ActiveLayer.Shapes.Count)
        Assert.Single(leds.Where(Function(s) radius(s) < 0.001))
        Assert.Empty(Ui.Messages)
        Ui.Do(Sub() w.btnArcsUndo.PerformClick())
        ' Undo leaves the square alone on the layer, still 100 wide.
        Assert.Equal(1, a.CorelApp.ActiveLayer.Shapes.Count)
        Assert.Equal(100, a.CorelApp.ActiveLayer.Shapes(1).SizeWidth, 3)
        ' Restored because each change of the two boxes writes the settings file, which later runs
        ' read back.
        ShippedSettings(w)
        Ui.NewDrawing()
    End Sub

    <Fact>
    Public Sub SelectUnderTheOutlineTakesTheCrossedModules()
        Dim w = Ui.Window()
        Ui.NewDrawing()
        Dim crossed As New List(Of CorelDRAW.Shape)
        Dim other As CorelDRAW.Shape = Nothing
        ' The line runs from (0, 0) to (40, 20): it crosses the modules at (10, 5) and (30, 15) and
        ' passes above the one at (30, 5), which lies inside its box.
        Ui.Do(Sub()
                  w.chkColourFromOutline.Checked = True
                  ' The line is y = x / 2, so it meets the centres (10, 5) and (30, 15); at x = 30
                  ' it is 10 above (30, 5), well outside the 1.5 radius.
                  crossed.Add(a.CorelApp.ActiveLayer.CreateEllipse2(10, 5, 1.5))
                  crossed.Add(a.CorelApp.ActiveLayer.CreateEllipse2(30, 15, 1.5))
                  other = a.CorelApp.ActiveLayer.CreateEllipse2(30, 5, 1.5)
                  Dim line = a.CorelApp.ActiveLayer.CreateLineSegment(0, 0, 40, 20)
                  line.Outline.Color.RGBAssign(255, 0, 0)
                  w.SelectUnderTheOutlineToolStripMenuItem.PerformClick()
                  ' Cleared again so later tests do not take their colour from an outline.
                  w.chkColourFromOutline.Checked = False
              End Sub)
        ' Static ids are sorted on both sides, so the selection's order does not matter.
        Assert.Equal(crossed.Select(Function(s) s.StaticID).OrderBy(Function(i) i), a.CorelApp.ActiveSelectionRange.Shapes.Cast(Of CorelDRAW.Shape).Select(Function(s) s.StaticID).OrderBy(Function(i) i))
        Assert.All(crossed, Sub(s) Assert.Equal({255, 0, 0}, {s.Fill.UniformColor.RGBRed, s.Fill.UniformColor.RGBGreen, s.Fill.UniformColor.RGBBlue}))
        ' The module the line misses gets no uniform fill, so the red goes only to the crossed
        ' ones.
        Assert.NotEqual(cdrFillType.cdrUniformFill, other.Fill.Type)
        ' Four shapes were drawn and three remain.
        Assert.Equal(3, a.CorelApp.ActiveLayer.Shapes.Count)
        Assert.Empty(Ui.Messages)
        Ui.NewDrawing()
    End Sub

    <Fact>
    Public Sub ArcSettingsAreKeptInMillimetres()
        Dim w = Ui.Window()
        Dim file = Path.Combine(Ui.Folder, "CorelDRAW", "LEDTool.xml")
        Try
            Ui.Do(Sub()
                      ' Inches are set first, so 0.5 and 0.25 are inches: 0.5 x 25.4 = 12.7 mm and
                      ' 0.25 x 25.4 = 6.35 mm.
                      a.UserUnit = cdrUnit.cdrInch
                      w.nudArcSpacing.Value = 0.5D : w.nudArcGap.Value = 0.25D
                  End Sub)
            Dim x As New XmlDocument
            x.Load(file)
            ' Parsed with the invariant culture so the read does not depend on the machine's
            ' decimal separator.
            Assert.Equal(12.7, Double.Parse(x.DocumentElement("bn-1908636647").InnerText, Globalization.CultureInfo.InvariantCulture), 6)
            Assert.Equal(6.35, Double.Parse(x.DocumentElement("bn-1908636661").InnerText, Globalization.CultureInfo.InvariantCulture), 6)
            Assert.Empty(Ui.Messages)
        Finally
            ' Runs even when an assert fails, so the file and the unit go back to the shipped
            ' state.
            ShippedSettings(w)
        End Try
    End Sub

    <Fact>
    Public Sub BothToolsCheckTheSelection()
        Dim w = Ui.Window()
        Ui.NewDrawing()
        Ui.Do(Sub()
                  ' Both tools are tried twice, first with nothing selected and then with one of
                  ' two rectangles selected; neither draws anything.
                  w.ArcsStyleToolStripMenuItem.PerformClick()
                  w.SelectUnderTheOutlineToolStripMenuItem.PerformClick()
                  Dim r1 = a.CorelApp.ActiveLayer.CreateRectangle2(0, 0, 10, 10)
                  a.CorelApp.ActiveLayer.CreateRectangle2(20, 0, 10, 10)
                  r1.AddToSelection()
                  w.ArcsStyleToolStripMenuItem.PerformClick()
                  w.SelectUnderTheOutlineToolStripMenuItem.PerformClick()
              End Sub)
        Assert.Equal({"bn-1908636491", "bn-1908636491", "bn-1908637176", "bn-1908637176"}, Ui.Messages)
        Assert.Equal(2, a.CorelApp.ActiveLayer.Shapes.Count)
        Ui.NewDrawing()
    End Sub
End Class
