Imports System.IO
Imports System.Xml
Imports CorelDRAW

Public Class LaserToolTests
    ''' <summary>
    ''' Returns the fill's red, green and blue as an array so Assert.Equal compares all three
    ''' channels at once.
    ''' </summary>
    Private Shared Function Rgb(ByVal s As CorelDRAW.Shape) As Integer()
        Dim c = s.Fill.UniformColor
        Return {c.RGBRed, c.RGBGreen, c.RGBBlue}
    End Function

    <Fact>
    Public Sub UnderTheShapeSelectsAndRecoloursTheModulesItCovers()
        Dim w = Ui.Window()
        Ui.NewDrawing()
        Ui.Do(Sub()
                  a.CorelApp.ActiveDocument.Unit = cdrUnit.cdrMillimeter
                  Dim inside = a.CorelApp.ActiveLayer.CreateRectangle2(-5, -5, 10, 10)
                  Dim crossing = a.CorelApp.ActiveLayer.CreateRectangle2(48, -2, 12, 4)
                  Dim corner = a.CorelApp.ActiveLayer.CreateRectangle2(42, 42, 6, 6)
                  For Each m In {inside, crossing, corner} : m.Fill.UniformColor.RGBAssign(0, 0, 255) : Next
                  ' The circle is centred on (0, 0) with radius 50. The inside square lies within
                  ' it, and the crossing square straddles its edge at x 50. The corner square, at
                  ' 42 to 48, is inside the circle's bounding box, but its nearest corner is about
                  ' 59.4 from the centre, so it lies outside the circle.
                  a.CorelApp.ActiveLayer.CreateEllipse2(0, 0, 50).Fill.UniformColor.RGBAssign(255, 0, 0)
                  w.SelectUnderTheShapeToolStripMenuItem.PerformClick()
                  ' The circle itself is gone, leaving the three squares; only the two it covers
                  ' or crosses are selected and take its red.
                  Assert.Equal(3, a.CorelApp.ActiveLayer.Shapes.Count)
                  ' Ordering by CenterX (0 for inside, 54 for crossing) makes the comparison
                  ' independent of selection order.
                  Assert.Equal({inside, crossing}, a.CorelApp.ActiveSelectionRange.Shapes.Cast(Of CorelDRAW.Shape).OrderBy(Function(s) s.CenterX))
                  Assert.Equal({255, 0, 0}, Rgb(inside))
                  Assert.Equal({255, 0, 0}, Rgb(crossing))
                  Assert.Equal({0, 0, 255}, Rgb(corner))
              End Sub)
        Assert.Empty(Ui.Messages)
    End Sub

    <Fact>
    Public Sub UnderTheShapeWithNothingOrTwoSelectedOnlyWarns()
        Dim w = Ui.Window()
        Ui.NewDrawing()
        Ui.Do(Sub() w.SelectUnderTheShapeToolStripMenuItem.PerformClick())
        Ui.Do(Sub()
                  a.CorelApp.ActiveLayer.CreateRectangle2(0, 0, 10, 10)
                  a.CorelApp.ActiveLayer.CreateRectangle2(20, 0, 10, 10)
                  a.CorelApp.ActiveLayer.Shapes.AddToSelection()
                  w.SelectUnderTheShapeToolStripMenuItem.PerformClick()
              End Sub)
        ' Nothing selected gives the first entry and two selected shapes give the second; neither
        ' run adds or removes shapes.
        Assert.Equal({"bn-1908636491", "bn-1908637176"}, Ui.Messages)
        Assert.Equal(2, a.CorelApp.ActiveLayer.Shapes.Count)
    End Sub

    <Fact>
    Public Sub SpeedItemsFillTheirBoxesFromTheSettingsInTheDocumentUnit()
        Dim w = Ui.Window()
        Ui.NewDrawing()
        Ui.Do(Sub()
                  a.CorelApp.ActiveDocument.Unit = cdrUnit.cdrCentimeter
                  w.SetAllSpeedToolStripMenuItem.PerformClick()
                  w.SetAllSpeedToolStripMenuItem3.PerformClick()
                  a.CorelApp.ActiveDocument.Unit = cdrUnit.cdrMillimeter : a.UserUnit = cdrUnit.cdrMillimeter
                  ' Setting the carve speed saves the carve power too: it must not overwrite the power it reads next.
                  w.setAllSpeedToolStripMenuItem4.PerformClick()
              End Sub)
        Assert.Equal({20D, 60D}, {w.LaserspeedTextBox2.Value, w.LaserpowerNumericUpDown7.Value})
        Assert.Equal({25D, 2D, 0.008D}, {w.LaserspeedTextBox10.Value, w.LaserspeedTextBox11.Value, w.DecimalLineDistanceTextBox1.Value})
        Assert.Equal(2D, w.LaserspeedTextBox0111.Value)
        Assert.Equal(80D, w.LaserpowerNumericUpDown6.Value)
        Assert.Empty(Ui.Messages)
    End Sub

    <Fact>
    Public Sub CarveSpeedAndPowerAreSavedToTheSettingsFile()
        Dim w = Ui.Window()
        Dim settings As New XmlDocument
        Ui.Do(Sub()
                  a.CorelApp.ActiveDocument.Unit = cdrUnit.cdrMillimeter : a.UserUnit = cdrUnit.cdrMillimeter
                  w.LaserspeedTextBox2.Value = 35
                  w.LaserpowerNumericUpDown7.Value = 70
              End Sub)
        ' The file is read after Ui.Do returns, so the two value changes alone must have written
        ' it.
        settings.Load(Path.Combine(Ui.Folder, "CorelDRAW", "LEDTool.xml"))
        ' Each value is stored as the text of a direct child element of the root.
        Assert.Equal("35", settings.DocumentElement("bn-1908636647").InnerText)
        Assert.Equal("70", settings.DocumentElement("bn-1908636633").InnerText)
        ' Back to the shipped values, which the speed items read.
        Ui.Do(Sub()
                  w.LaserspeedTextBox2.Value = 20
                  w.LaserpowerNumericUpDown7.Value = 60
              End Sub)
    End Sub

    <Fact>
    Public Sub ClickOnA45DegreeLineGivesItsAngle()
        Dim w = Ui.Window()
        Ui.NewDrawing()
        Ui.Do(Sub()
                  a.CorelApp.ActiveDocument.Unit = cdrUnit.cdrMillimeter
                  a.CorelApp.ActiveLayer.CreateLineSegment(0, 0, 10, 10)
                  ' Clicks is a private queue on Document. The point (5, 5) queued before the
                  ' click lies on the line from (0, 0) to (10, 10), whose angle is atan(10 / 10) =
                  ' 45 degrees.
                  Dim clicks = GetType(Document).GetField("Clicks", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                  CType(clicks.GetValue(a.CorelApp.ActiveDocument), Queue(Of Double())).Enqueue({5, 5, 0})
                  w.GetSubPathSearchSpeedToolStripMenuItem.PerformClick()
              End Sub)
        ' The angle must match 45 to six decimal places.
        Assert.Equal(45, CDbl(w.LaserAngleNumericUpDown.Value), 6)
    End Sub

    <Fact>
    Public Sub FilterItemShowsTheFilterWindow()
        Dim w = Ui.Window()
        Ui.Do(Sub()
                  w.ToolStripMenuItem6.PerformClick()
                  Dim f = Windows.Forms.Application.OpenForms.OfType(Of ToolbarSearchControl)().Single()
                  Assert.True(f.Visible)
                  ' Closing the filter window stops a later Single() lookup from finding two.
                  f.Close()
              End Sub)
    End Sub
End Class
