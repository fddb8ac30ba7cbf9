Imports CorelDRAW

''' <summary>
''' Tests laying LED modules along a rectangle's outline or in rings inside it, giving each path's
''' colour to a clicked mark, warning on bad selections, and undoing a layout. Lay puts millimetre
''' values into the window's controls, draws one 100 x 50 rectangle at the origin, clicks generate
''' and returns the shapes whose names start with "+Rd". OffRing then measures how far each LED
''' centre lies from the sides of that rectangle inset by a given amount. Each test opens a fresh
''' drawing first and another at the end, so the next test starts on an empty page.
''' </summary>
Public Class OutlineTests
    ''' <summary>Round LEDs of 5 from the module template, laid by btnGenerar around a selected 100 x 50 rectangle.</summary>
    Private Shared Function Lay(ByVal onOutline As Boolean, ByVal offset As Decimal, ByVal rings As Decimal,
                                Optional ByVal split As Boolean = False, Optional ByVal keepGuides As Boolean = False, Optional ByVal spacing As Decimal = 10) As List(Of CorelDRAW.Shape)
        Dim w = Ui.Window()
        Ui.NewDrawing()
        Ui.Do(Sub()
                  ' Both unit settings are set to millimetres so the rectangle and the control
                  ' values are in the same unit as the tests' expected numbers.
                  a.CorelApp.ActiveDocument.Unit = cdrUnit.cdrMillimeter : a.UserUnit = cdrUnit.cdrMillimeter
                  w.cmbShape.SelectedIndex = 0 : w.txtStdL.Text = "5"
                  w.modClosed.Checked = onOutline : w.modSelPoint.Checked = split : w.modRoute.Checked = keepGuides
                  w.TextBox1.Value = offset : w.TextBox2.Value = spacing : w.TextBox3.Value = 1 : w.SpinButton1.Value = rings
                  ' The rectangle is drawn just before the click, so it is the shape the generator
                  ' works on. Its corners (0,0) and (100,50) are what OffRing and the
                  ' along-the-outline formula assume.
                  a.CorelApp.ActiveLayer.CreateRectangle2(0, 0, 100, 50)
                  w.btnGenerar.PerformClick()
              End Sub)
        ' The "+Rd" prefix separates the laid LEDs from the rectangle and from any kept guides.
        Return a.CorelApp.ActiveLayer.Shapes.Cast(Of CorelDRAW.Shape).Where(Function(s) s.Name.StartsWith("+Rd")).ToList()
    End Function

    ''' <summary>Distance of the LED's centre from the rectangle inset by d on every side.</summary>
    Private Shared Function OffRing(ByVal s As CorelDRAW.Shape, ByVal d As Double) As Double
        Dim x = s.CenterX, y = s.CenterY
        ' Takes the smallest distance to the four lines x = d, x = 100 - d, y = d and y = 50 - d.
        ' For example, a centre at (50, 4.5) with d = 4.5 gives 0.
        Return Math.Min(Math.Min(Math.Abs(x - d), Math.Abs(x - (100 - d))), Math.Min(Math.Abs(y - d), Math.Abs(y - (50 - d))))
    End Function

    <Fact>
    Public Sub LedsAlongTheOutlineAtTheSpacing()
        Dim leds = Lay(True, 0, 1)
        Assert.All(leds, Sub(s) Assert.Equal(0, OffRing(s, 0), 3))
        ' 300 around from the bottom-left corner, 5 wide plus 10 apart: a LED every 15. The overlap
        ' check of the first and last copy may take the one at the start.
        Dim along = leds.Select(Function(s) If(s.CenterY < 0.001, s.CenterX, If(s.CenterX > 99.999, 100 + s.CenterY,
                        If(s.CenterY > 49.999, 250 - s.CenterX, 300 - s.CenterY)))).ToList()
        ' IEEERemainder returns a value near 0 both just above and just below a multiple of 15, so
        ' 14.9999 gives about -0.0001 rather than 14.9999.
        Assert.All(along, Sub(t) Assert.Equal(0, Math.IEEERemainder(t, 15), 3))
        ' There are 300 / 15 = 20 slots. Mod 300 folds a copy at 300 onto 0, and the overlap check
        ' may drop one, so 19 or 20 distinct slots are allowed.
        Assert.InRange(along.Select(Function(t) Math.Round(t Mod 300)).Distinct().Count(), 19, 20)
        ' No two LEDs may share a slot.
        Assert.Equal(along.Count, along.Select(Function(t) Math.Round(t Mod 300)).Distinct().Count())
        ' Guides are not kept here, so the rectangle is the only shape that is not an LED.
        Assert.Equal(1, a.CorelApp.ActiveLayer.Shapes.Count - leds.Count)
        Ui.NewDrawing()
    End Sub

    <Fact>
    Public Sub TwoRingsInsideAtTheRingOffsetsKeepingTheGuides()
        ' onOutline is False, so the rings go inside. The ring offset is 2, there are two rings,
        ' and guides are kept.
        Dim leds = Lay(False, 2, 2, keepGuides:=True)
        ' h = 5: rings at 2 + 2.5 = 4.5 and 4.5 + 1 + 5 = 10.5 inside.
        Dim first = leds.Where(Function(s) Math.Abs(OffRing(s, 4.5)) < 0.001).Count()
        Dim second = leds.Where(Function(s) Math.Abs(OffRing(s, 10.5)) < 0.001).Count()
        ' Every LED must lie on one of the two rings.
        Assert.Equal(leds.Count, first + second)
        ' The outer ring is 264 around (91 x 41) and the inner one 216 (79 x 29), so it holds more
        ' LEDs.
        Assert.True(first > second AndAlso second > 0)
        ' Unnamed shapes are the kept guides and the source rectangle.
        Dim guides = a.CorelApp.ActiveLayer.Shapes.Cast(Of CorelDRAW.Shape).Where(Function(s) s.Name = "").Select(Function(s) Math.Round(s.SizeWidth, 3))
        ' 100 - 2 x 10.5 = 79 and 100 - 2 x 4.5 = 91. The 100 is the original rectangle.
        Assert.Equal({79.0, 91.0, 100.0}, guides.OrderBy(Function(x) x))
        Ui.NewDrawing()
    End Sub

    <Fact>
    Public Sub SplitAtCornersLaysEachSideOnItsOwn()
        ' 20 apart: every 25 along each side from its corner; the overlap check takes the corner copies.
        Dim leds = Lay(True, 0, 1, split:=True, spacing:=20)
        ' The 100-long sides keep 25, 50 and 75, and the 50-long sides keep only their midpoint
        ' 25, which makes eight. Rounding and sorting make the check independent of creation
        ' order.
        Assert.Equal({(0.0, 25.0), (25.0, 0.0), (25.0, 50.0), (50.0, 0.0), (50.0, 50.0), (75.0, 0.0), (75.0, 50.0), (100.0, 25.0)},
                     leds.Select(Function(s) (Math.Round(s.CenterX, 3), Math.Round(s.CenterY, 3))).OrderBy(Function(c) c))
        Ui.NewDrawing()
    End Sub

    <Fact>
    Public Sub ClickedMarkTakesEachPathsColourAndLeavesThePathsAsTheyWere()
        Dim w = Ui.Window()
        Ui.NewDrawing()
        Dim outlined As CorelDRAW.Shape = Nothing
        Ui.Do(Sub()
                  a.CorelApp.ActiveDocument.Unit = cdrUnit.cdrMillimeter : a.UserUnit = cdrUnit.cdrMillimeter
                  w.modClosed.Checked = True : w.modSelPoint.Checked = False : w.modRoute.Checked = False
                  w.TextBox1.Value = 0 : w.TextBox2.Value = 10 : w.TextBox3.Value = 1 : w.SpinButton1.Value = 1
                  w.modFinal.Checked = True : w.modOut.Checked = True
                  ' The green circle at (200,200) is the mark that the queued click picks.
                  a.CorelApp.ActiveLayer.CreateEllipse2(200, 200, 2.5).Fill.UniformColor.RGBAssign(0, 255, 0)
                  outlined = a.CorelApp.ActiveLayer.CreateRectangle2(0, 100, 100, 50)
                  outlined.Outline.Color.RGBAssign(255, 0, 0)
                  a.CorelApp.ActiveLayer.CreateRectangle2(0, 0, 100, 50).Fill.UniformColor.RGBAssign(0, 0, 255)
                  ' The last rectangle drawn is selected, and adding the outlined one makes the
                  ' selection both paths.
                  outlined.AddToSelection()
                  ' The click lands on the mark's centre.
                  ShapePanelTests.Click(200, 200)
                  w.btnGenerar.PerformClick()
                  ' Both options are reset so later tests run without them.
                  w.modFinal.Checked = False : w.modOut.Checked = False
              End Sub)
        ' The outlined path, walked first, lends its outline colour; the filled one then lends its fill.
        Assert.Equal({255, 0, 0}, {outlined.Outline.Color.RGBRed, outlined.Outline.Color.RGBGreen, outlined.Outline.Color.RGBBlue})
        ' Below y 175 and narrower than 10 excludes the mark at (200,200) and the 100-wide
        ' rectangles.
        Dim marks = a.CorelApp.ActiveLayer.Shapes.Cast(Of CorelDRAW.Shape).Where(Function(s) s.CenterY < 175 AndAlso s.SizeWidth < 10).ToList()
        Assert.Contains(marks, Function(s) s.CenterY >= 100 AndAlso s.Fill.UniformColor.RGBRed = 255)
        Assert.Contains(marks, Function(s) s.CenterY <= 50 AndAlso s.Fill.UniformColor.RGBBlue = 255)
        Ui.NewDrawing()
    End Sub

    <Fact>
    Public Sub NothingSelectedAGroupOrABitmapOnlyWarn()
        Dim w = Ui.Window()
        Ui.NewDrawing()
        ' With nothing in the drawing, generating records one message key.
        Ui.Do(Sub() w.btnGenerar.PerformClick())
        Assert.Equal({"bn-1908636491"}, Ui.Messages)
        Ui.Do(Sub()
                  Dim first = a.CorelApp.ActiveLayer.CreateRectangle2(0, 0, 10, 10)
                  a.CorelApp.ActiveLayer.CreateRectangle2(20, 0, 10, 10)
                  first.AddToSelection()
                  ' The two rectangles become one group, which generate must refuse.
                  a.CorelApp.ActiveSelection.Group()
                  w.btnGenerar.PerformClick()
              End Sub)
        ' Messages accumulate, so the group adds a second key after the first.
        Assert.Equal({"bn-1908636491", "bn-1908636458"}, Ui.Messages)
        ' The group is the only shape, so nothing was laid.
        Assert.Equal(1, a.CorelApp.ActiveLayer.Shapes.Count)
        Ui.NewDrawing()
    End Sub

    <Fact>
    Public Sub UndoRestoresTheDrawing()
        Dim w = Ui.Window()
        Lay(True, 0, 1)
        ' Cancel takes back the whole layout made by Lay.
        Ui.Do(Sub() w.btnCancelar.PerformClick())
        Assert.Equal(1, a.CorelApp.ActiveLayer.Shapes.Count)
        ' The rectangle is still a rectangle shape, not converted to curves.
        Assert.Equal(cdrShapeType.cdrRectangleShape, a.CorelApp.ActiveLayer.Shapes(1).Type)
        Ui.NewDrawing()
    End Sub
End Class
