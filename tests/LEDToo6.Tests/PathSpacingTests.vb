Imports CorelDRAW

''' <summary>
''' Tests equal spacing of modules along lines, closed paths and single segments, and the strip
''' window frmNet: saved distances, ruler units, the contour track, unrolling, and start and end
''' arrows. Modules draws 4-high rectangles centred on given x values on y = 0. Saved reloads the
''' drawing file named by CORELDRAW_DRAWING and runs an XPath on it. Net shows frmNet without
''' blocking. SelectNode marks a node as selected through reflection on Node's non-public fields.
''' LPath and Centres build and compare an open L path for the segment modes.
''' </summary>
Public Class PathSpacingTests
    Private Shared Function Modules(ByVal xs As Double(), ByVal width As Double) As List(Of CorelDRAW.Shape)
        ' Each rectangle spans y from -2 to 2, so its centre lies on the line y = 0 used by the
        ' tests.
        Return xs.Select(Function(x) a.CorelApp.ActiveLayer.CreateRectangle2(x - width / 2, -2, width, 4)).ToList()
    End Function

    ''' <summary>The drawing as the stand-in wrote it back after the last command group.</summary>
    Private Shared Function Saved(ByVal path As String) As List(Of Xml.XmlElement)
        Dim d As New Xml.XmlDocument
        ' The file is loaded on every call, so it reflects the latest write.
        d.Load(Environment.GetEnvironmentVariable("CORELDRAW_DRAWING"))
        Return d.SelectNodes(path).Cast(Of Xml.XmlElement).ToList()
    End Function

    ''' <summary>Opens the strip-unrolling window as the program does, without waiting for it.</summary>
    Private Shared Function Net() As frmNet
        Dim f As New frmNet
        ' Show rather than ShowDialog lets the test carry on and press buttons. The caller closes
        ' the window.
        f.Show()
        Return f
    End Function

    Private Shared Function Ugl() As CorelDRAW.SubPath
        ' Single fails unless exactly one shape is named "ugl". SubPaths is one-based, so this is
        ' the first subpath.
        Return a.CorelApp.ActivePage.FindShapes(Name:="ugl").Cast(Of CorelDRAW.Shape).Single().Curve.SubPaths(1)
    End Function

    ''' <summary>The user's node selection, which the drawing file carries (selected="1" on a node).</summary>
    Private Shared Sub SelectNode(ByVal n As CorelDRAW.Node)
        Dim flags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance
        Dim p = GetType(CorelDRAW.Node).GetField("P", flags).GetValue(n)
        Dim node = p.Nodes(CInt(GetType(CorelDRAW.Node).GetField("I", flags).GetValue(n)))
        node.GetType().GetField("Selected").SetValue(node, True)
    End Sub

    <Fact>
    Public Sub ModulesOnALineAndARectangleGetEqualGaps()
        Dim w = Ui.Window()
        Ui.NewDrawing()
        Ui.Do(Sub()
                  a.CorelApp.ActiveDocument.Unit = cdrUnit.cdrMillimeter
                  ' Two modules start at 45, so after combining them the list holds three: 45, 10
                  ' and 30, all 10 wide.
                  Dim m = Modules({45, 45, 10, 30}, 10)
                  ' The first module is one curve of two subpaths, both crossing the line: counted once.
                  Dim pair As New CorelDRAW.ShapeRange
                  pair.Add(m(0)) : pair.Add(m(1)) : pair.CreateSelection()
                  m(0) = a.CorelApp.ActiveSelection.Combine() : m.RemoveAt(1)
                  ' The rotation checks that spacing along the line resets each module's angle.
                  m(2).Rotate(30)
                  a.CorelApp.ActiveLayer.CreateLineSegment(0, 0, 100, 0)
                  w.EqualSpacingAlongTheCurveToolStripMenuItem.PerformClick()
                  ' Open: first and last on the ends, 40 between the 10 wide modules.
                  Assert.Equal({100.0, 0.0, 50.0}, m.Select(Function(s) Math.Round(s.CenterX, 3)))
                  Assert.All(m, Sub(s) Assert.Equal(0, s.CenterY, 3))
                  Assert.All(m, Sub(s) Assert.Equal(0, s.RotationAngle, 3))
              End Sub)
        Ui.NewDrawing()
        Ui.Do(Sub()
                  Dim m = Modules({10, 25, 40, 55, 70}, 6)
                  a.CorelApp.ActiveLayer.CreateRectangle2(0, 0, 100, 50)
                  w.EqualSpacingAlongTheCurveToolStripMenuItem.PerformClick()
                  ' Closed, 300 long: five gaps of (300 - 30) / 5, centres 60 apart from the start node.
                  Assert.Equal({"0,0", "60,0", "100,20", "70,50", "10,50"}, m.Select(Function(s) Math.Round(s.CenterX, 3) & "," & Math.Round(s.CenterY, 3)))
                  ' The centres sit at 0, 60, 120, 180 and 240 along the perimeter, starting from
                  ' (0,0). 120 is 20 up the right side, giving (100,20), and 180 is 30 back along
                  ' the top, giving (70,50). Each module turns with its side: 0 on the bottom, 90
                  ' on the right and 180 on the top.
                  Assert.Equal({0.0, 0.0, 90.0, 180.0, 180.0}, m.Select(Function(s) Math.Round(s.RotationAngle, 3)))
              End Sub)
        Ui.NewDrawing()
        ' The culture is saved so the Finally block can restore it even if an assertion fails.
        Dim kept = Threading.Thread.CurrentThread.CurrentCulture
        Ui.Do(Sub()
                  ' A culture whose decimal separator is a comma, with fractional offsets and widths.
                  Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("de-DE")
                  Try
                      ' Modules 10.5 wide on a 100 line still land at 0, 50 and 100 when numbers
                      ' format with a comma.
                      Dim m = Modules({20, 33, 70}, 10.5)
                      a.CorelApp.ActiveLayer.CreateLineSegment(0, 0, 100, 0)
                      w.EqualSpacingAlongTheCurveToolStripMenuItem.PerformClick()
                      Assert.Equal({0.0, 50.0, 100.0}, m.Select(Function(s) Math.Round(s.CenterX, 3)))
                  Finally
                      Threading.Thread.CurrentThread.CurrentCulture = kept
                  End Try
              End Sub)
        Ui.NewDrawing()
        ' With an empty drawing the command only records a message key.
        Ui.Do(Sub() w.EqualSpacingAlongTheCurveToolStripMenuItem.PerformClick())
        Assert.Equal({"locale26"}, Ui.Messages)
    End Sub

    <Fact>
    Public Sub SettingOpensTheStripWindowWithTheSavedDistances()
        Dim w = Ui.Window()
        Ui.NewDrawing()
        Dim seen As String = Nothing
        Ui.Do(Sub()
                  ' The menu click may not return while the strip window is open, so a timer polls
                  ' the open forms every 100 ms, reads the window's values and then closes it.
                  Dim t As New Windows.Forms.Timer With {.Interval = 100}
                  AddHandler t.Tick, Sub()
                                         Dim f = Windows.Forms.Application.OpenForms.OfType(Of frmNet).FirstOrDefault()
                                         If f Is Nothing Then Return
                                         t.Stop()
                                         seen = f.NumericUpDown1.Value & " " & f.NumericUpDown2.Value & " " & f.NumericUpDown9.Value & " " & f.CheckBox2.Checked
                                         f.Close()
                                     End Sub
                  t.Start()
                  w.ToolStripMenuItem10.PerformClick()
              End Sub)
        ' These are the distances and the option the window loaded from the saved settings.
        Assert.Equal("10 20 50 False", seen)
        ' The main window must be left in its normal state after the strip window closes.
        Assert.Equal(FormWindowState.Normal, w.WindowState)
    End Sub

    <Fact>
    Public Sub SavedSettingsReadBackInTheRulersUnit()
        Ui.Window()
        Ui.NewDrawing()
        ' The settings file's text is kept so the Finally block can put it back.
        Dim file = IO.Path.Combine(Ui.Folder, "LED_setings.xml"), kept = IO.File.ReadAllText(file)
        Try
            Ui.Do(Sub()
                      a.CorelApp.ActiveDocument.Rulers.HUnits = cdrUnit.cdrInch
                      Dim f = Net()
                      ' A saved 10 mm in inches is 10 / 25.4 = 0.3937, shown as 0.394.
                      Assert.Equal(0.394D, f.NumericUpDown1.Value)
                      f.NumericUpDown1.Value = 1 : f.CheckBox2.Checked = True
                      ' Button7 saves 1 and the checked box. Button8 then loads them back over the
                      ' changed 2 and the unchecked box.
                      f.Button7.PerformClick()
                      f.NumericUpDown1.Value = 2 : f.CheckBox2.Checked = False
                      f.Button8.PerformClick()
                      Assert.Equal(1D, f.NumericUpDown1.Value)
                      Assert.True(f.CheckBox2.Checked)
                      f.Close()
                  End Sub)
            ' The file stores millimetres, so 1 inch is written as 25.4.
            Assert.Contains("<RadRast>25.4</RadRast>", IO.File.ReadAllText(file))
        Finally
            IO.File.WriteAllText(file, kept)
            Ui.Do(Sub()
                      ' The rulers and units go back to millimetres for later tests.
                      a.CorelApp.ActiveDocument.Rulers.HUnits = cdrUnit.cdrMillimeter
                      a.CorelApp.ActiveDocument.Unit = cdrUnit.cdrMillimeter : a.UserUnit = cdrUnit.cdrMillimeter
                  End Sub)
        End Try
    End Sub

    <Fact>
    Public Sub ContourMakesTheTrackAndUndoTakesItBack()
        Ui.Window()
        Ui.NewDrawing()
        Ui.Do(Sub()
                  Dim f = Net()
                  Dim r = a.CorelApp.ActiveLayer.CreateRectangle2(0, 0, 100, 50)
                  ' Button1 builds the track from the rectangle.
                  f.Button1.PerformClick()
                  Dim track = a.CorelApp.ActiveShape
                  Assert.Equal("дорожка", track.Name)
                  ' The source rectangle is renamed and locked.
                  Assert.Equal({"Контур", "True"}, {r.Name, r.Locked.ToString()})
                  ' The track is inset 5 on each side: 100 - 10 = 90 and 50 - 10 = 40.
                  Assert.Equal({90.0, 40.0}, {Math.Round(track.SizeWidth, 3), Math.Round(track.SizeHeight, 3)})
                  Dim e = Saved("/drawing/*[@name='дорожка']").Single()
                  Assert.Equal({"255,255,255", "50"}, {e.GetAttribute("fill"), e.GetAttribute("transparency")})
                  Assert.StartsWith("255,0,0;", e.GetAttribute("outline"))
                  ' Button6 removes the track and gives the rectangle back its empty name and
                  ' unlocked state.
                  f.Button6.PerformClick()
                  Dim left = a.CorelApp.ActiveLayer.Shapes.Cast(Of CorelDRAW.Shape).Single()
                  Assert.Equal({"", "False"}, {left.Name, left.Locked.ToString()})
                  f.Close()
              End Sub)
    End Sub

    <Fact>
    Public Sub UnrollsARectangleIntoAStripWithMarksAtTheNodes()
        Ui.Window()
        Ui.NewDrawing()
        Ui.Do(Sub()
                  Dim f = Net()
                  a.CorelApp.ActiveDocument.Unit = cdrUnit.cdrMillimeter
                  a.CorelApp.ActiveLayer.CreateRectangle2(0, 0, 100, 50)
                  ' Button5 unrolls the rectangle into a strip with labels.
                  f.Button5.PerformClick()
                  Dim strip = a.CorelApp.ActiveLayer.Shapes.Cast(Of CorelDRAW.Shape).Where(Function(s) s.Type = cdrShapeType.cdrRectangleShape AndAlso s.SizeHeight = 20)
                  ' The strip is 20 high and as long as the perimeter, 2 x (100 + 50) = 300.
                  Assert.Equal(300, strip.Single().SizeWidth, 3)
                  ' The labels give running distances at the nodes: 100, 50, 100 and 50 along the
                  ' sides add up to 100, 150, 250 and 300. Only texts ending in " мм." that begin
                  ' with a number are compared, sorted by value.
                  Assert.Equal({"0 мм.", "100 мм.", "150 мм.", "250 мм.", "300 мм."}, Saved("/drawing/text").Select(Function(t) t.InnerText).Where(Function(t) t.EndsWith(" мм.") AndAlso IsNumeric(t.Split(" "c)(0))).OrderBy(Function(t) Val(t)))
                  f.Close()
              End Sub)
    End Sub

    <Fact>
    Public Sub ArrowsFollowTheStartNodeAndTheReversal()
        Ui.Window()
        Ui.NewDrawing()
        Ui.Do(Sub()
                  Dim f = Net()
                  a.CorelApp.ActiveDocument.Unit = cdrUnit.cdrMillimeter
                  Dim r = a.CorelApp.ActiveLayer.CreateRectangle2(0, 0, 100, 50)
                  f.Button3.PerformClick()
                  ' Button3 runs the arrow from x 0 to x 100.
                  Assert.Equal({0.0, 100.0}, {Ugl().StartNode.PositionX, Ugl().EndNode.PositionX})
                  SelectNode(r.Curve.Nodes(3))
                  ' With node 3 selected, Button2 puts the arrow from (100,50) to (0,50).
                  f.Button2.PerformClick()
                  Assert.Equal({100.0, 50.0, 0.0, 50.0}, {Ugl().StartNode.PositionX, Ugl().StartNode.PositionY, Ugl().EndNode.PositionX, Ugl().EndNode.PositionY})
                  ' Button4 keeps the start at (100,50) and ends the arrow at (100,0).
                  f.Button4.PerformClick()
                  Assert.Equal({100.0, 50.0, 100.0, 0.0}, {Ugl().StartNode.PositionX, Ugl().StartNode.PositionY, Ugl().EndNode.PositionX, Ugl().EndNode.PositionY})
                  ' The rectangle keeps its four nodes, so the arrows leave the path unchanged.
                  Assert.Equal(4, r.Curve.Nodes.Count)
                  f.Close()
              End Sub)
    End Sub

    ''' <summary>The L path (0,300)-(100,300)-(100,400): a square opened at its first corner and cut at its third.</summary>
    Private Shared Function LPath() As CorelDRAW.Shape
        Dim l = a.CorelApp.ActiveLayer.CreateRectangle2(0, 300, 100, 100)
        l.ConvertToCurves()
        ' Breaking at nodes 1 and 3 and then breaking the curve apart leaves two open pieces.
        ' Deleting the second selected piece keeps l as the L.
        l.Curve.Nodes(1).BreakApart()
        l.Curve.Nodes(3).BreakApart()
        l.BreakApart()
        a.CorelApp.ActiveSelection.Shapes(2).Delete()
        Return l
    End Function

    Private Shared Function Centres(ByVal shapes As IEnumerable(Of CorelDRAW.Shape)) As String()
        ' Rounding to 3 places lets exact comparisons survive small floating error.
        Return shapes.Select(Function(s) Math.Round(s.CenterX, 3) & "," & Math.Round(s.CenterY, 3)).ToArray()
    End Function

    <Fact>
    Public Sub SegmentModesSpaceTheirModulesAndLeaveThePath()
        Dim w = Ui.Window()
        Ui.NewDrawing()
        Ui.Do(Sub()
                  Dim l = LPath()
                  Dim m = {20, 30, 60}.Select(Function(x) a.CorelApp.ActiveLayer.CreateRectangle2(x - 5, 298, 10, 4)).ToList()
                  ' The click at (50,300) picks the bottom leg of the L.
                  ShapePanelTests.Click(50, 300)
                  w.EqualSpacingAlongASingleSegmentToolStripMenuItem.PerformClick()
                  ' Modules 10 wide on the 100-long leg land on both ends and the middle.
                  Assert.Equal({"0,300", "50,300", "100,300"}, Centres(m))
                  ' The L's bounding box centre is unchanged, so the path did not move.
                  Assert.Equal({"50,350"}, Centres({l}))
              End Sub)
        Ui.NewDrawing()
        Ui.Do(Sub()
                  Dim l = LPath()
                  Dim m = {20, 30, 60}.Select(Function(x) a.CorelApp.ActiveLayer.CreateRectangle2(x - 5, 298, 10, 4)).ToList()
                  m.AddRange({330, 360}.Select(Function(y) a.CorelApp.ActiveLayer.CreateRectangle2(95, y - 2, 10, 4)))
                  ' The two modules on the upright leg are turned to run along it.
                  m(3).Rotate(90) : m(4).Rotate(90)
                  l.CreateSelection()
                  w.EqualSpacingAlongEachSegmentsToolStripMenuItem.PerformClick()
                  ' The module on the corner ends the first segment and starts the second.
                  Assert.Equal({"0,300", "50,300", "100,300", "100,350", "100,400"}, Centres(m))
                  Assert.Equal({"50,350"}, Centres({l}))
              End Sub)
        Ui.NewDrawing()
        Ui.Do(Sub()
                  ' A click inside an outline-less shape, off its edge, leaves it without an outline.
                  Dim r = a.CorelApp.ActiveLayer.CreateRectangle2(0, 0, 100, 50)
                  r.ConvertToCurves() : r.Fill.ApplyUniformFill(a.CorelApp.CreateRGBColor(0, 0, 255)) : r.Outline.Type = cdrOutlineType.cdrNoOutline
                  ' The click falls inside the filled rectangle but away from its edge.
                  ShapePanelTests.Click(50, 25)
                  w.EqualSpacingAlongASingleSegmentToolStripMenuItem.PerformClick()
                  Assert.Equal(cdrOutlineType.cdrNoOutline, r.Outline.Type)
              End Sub)
    End Sub
End Class
