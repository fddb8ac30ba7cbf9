Imports CorelDRAW
Imports Color = System.Drawing.Color

Public Class MatrixBitmapTests
    ''' <summary>Opens the window from the Matrix menu and runs the steps while it is shown; closes it after.</summary>
    Private Shared Sub InWindow(ByVal steps As Action(Of frmMatrBit))
        Dim w = Ui.Window()
        Dim failure As Exception = Nothing
        ' A failure in the steps is kept and rethrown after Ui.Do, with the original as the inner
        ' exception, so the window is still closed first.
        Ui.Do(Sub()
                  Dim timer As New Windows.Forms.Timer With {.Interval = 50}
                  AddHandler timer.Tick, Sub()
                                             Dim f = Windows.Forms.Application.OpenForms.OfType(Of frmMatrBit)().FirstOrDefault()
                                             If f Is Nothing OrElse Not f.Visible Then Return
                                             timer.Stop()
                                             Try
                                                 steps(f)
                                             Catch ex As Exception
                                                 failure = ex
                                             End Try
                                             ' The steps may already have closed or disposed the
                                             ' form, so Close is called only when it has not been
                                             ' disposed.
                                             If Not f.IsDisposed Then f.Close()
                                         End Sub
                  timer.Start()
                  w.MatrixFillFromBitmapToolStripMenuItem.PerformClick()
                  ' Stopping again covers a window that never became visible, which would
                  ' otherwise leave the timer ticking into later tests.
                  timer.Stop()
              End Sub)
        If failure IsNot Nothing Then Throw New Exception("in the bitmap window", failure)
    End Sub

    ''' <summary>A red and a blue 50 mm square side by side, selected, and a 5 mm black dot at (150, 25) to pick.</summary>
    Private Shared Sub Drawing(Optional ByVal width As Double = 50, Optional ByVal blueWidth As Double = 0)
        ' Red spans 0 to width, and blue starts where red ends, as wide as blueWidth or, when that
        ' is 0, as wide as red; Drawing(90, 10) gives red 0 to 90 and blue 90 to 100.
        Ui.NewDrawing()
        Ui.Do(Sub()
                  a.CorelApp.ActiveDocument.Unit = cdrUnit.cdrMillimeter
                  a.CorelApp.ActiveLayer.CreateEllipse2(150, 25, 2.5).Fill.UniformColor.RGBAssign(0, 0, 0)
                  Dim red = a.CorelApp.ActiveLayer.CreateRectangle2(0, 0, width, 50)
                  red.Fill.UniformColor.RGBAssign(255, 0, 0)
                  Dim blue = a.CorelApp.ActiveLayer.CreateRectangle2(width, 0, If(blueWidth = 0, width, blueWidth), 50)
                  blue.Fill.UniformColor.RGBAssign(0, 0, 255)
                  red.AddToSelection()
              End Sub)
    End Sub

    Private Shared Function Dots() As List(Of CorelDRAW.Shape)
        ' Ellipses left of x 140 are the generated dots, which excludes the black pick dot at x
        ' 150.
        Return a.CorelApp.ActiveLayer.Shapes.Cast(Of CorelDRAW.Shape).Where(Function(s) s.Type = cdrShapeType.cdrEllipseShape AndAlso s.CenterX < 140).ToList()
    End Function

    Private Shared Sub Press(ByVal box As Control, ByVal x As Integer, ByVal y As Integer)
        ' Raises a single left click at pixel (x, y) through the control's non-public
        ' OnMouseClick.
        box.GetType().GetMethod("OnMouseClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(box, {New MouseEventArgs(MouseButtons.Left, 1, x, y, 0)})
    End Sub

    <Fact>
    Public Sub WindowRasterisesTheSelectionAndInvertsThePreview()
        Ui.NewDrawing()
        ' With nothing selected, the menu item yields only one entry in Ui.Messages.
        Ui.Do(Sub() Ui.Window().MatrixFillFromBitmapToolStripMenuItem.PerformClick())
        Assert.Equal({"pt755"}, Ui.Messages)
        Drawing()
        InWindow(Sub(f)
                     Dim bm = CType(f.PictureBox9.Image, Bitmap)
                     ' The 100 × 50 mm pair gives a 210 × 105 bitmap, twice as wide as it is high,
                     ' so pixel (50, 50) falls in the red half and (160, 50) in the blue.
                     Assert.Equal(New Size(210, 105), bm.Size)
                     Assert.Equal(Color.FromArgb(255, 0, 0).ToArgb(), bm.GetPixel(50, 50).ToArgb())
                     Assert.Equal(Color.FromArgb(0, 0, 255).ToArgb(), bm.GetPixel(160, 50).ToArgb())
                     Assert.Equal("R40", f.Label2.Text)
                     ' Button8 inverts every channel, so red 255, 0, 0 becomes 0, 255, 255.
                     f.Button8.PerformClick()
                     Assert.Equal(Color.FromArgb(0, 255, 255).ToArgb(), CType(f.PictureBox9.Image, Bitmap).GetPixel(50, 50).ToArgb())
                 End Sub)
        Ui.NewDrawing()
        ' Each test ends with an empty drawing and removes the bitmaps the window exported.
        RemoveExports()
    End Sub

    <Fact>
    Public Sub TickingTheEraserClearsTheBrushAndErases()
        Drawing()
        InWindow(Sub(f)
                     f.CheckBox2.Checked = True
                     f.CheckBox4.Checked = True
                     ' Ticking CheckBox4 unticks CheckBox2, so the two are never both on.
                     Assert.Equal({True, False}, {f.CheckBox4.Checked, f.CheckBox2.Checked})
                     For Each stroke In {"OnMouseDown", "OnMouseMove"}
                         ' A press and a move at (50, 50) make one stroke, which must paint that
                         ' pixel in Panel1's colour.
                         f.PictureBox9.GetType().GetMethod(stroke, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f.PictureBox9, {New MouseEventArgs(MouseButtons.Left, 1, 50, 50, 0)})
                     Next
                     Assert.Equal(f.Panel1.BackColor.ToArgb(), CType(f.PictureBox9.Image, Bitmap).GetPixel(50, 50).ToArgb())
                 End Sub)
        Ui.NewDrawing()
        RemoveExports()
    End Sub

    <Fact>
    Public Sub MosaicColoursOneDotPerCellOfTheMarkedRaster()
        Drawing()
        ShapePanelTests.Click(150, 25)
        InWindow(Sub(f)
                     f.Button3.PerformClick()
                     f.Button1.PerformClick()
                     Assert.Equal("5R405R40", f.Label4.Text)
                     f.Button2.PerformClick()
                     ' After Button2, a click at (160, 50) in the blue half paints it in Panel1's
                     ' colour, while the red half stays as it was.
                     Press(f.PictureBox9, 160, 50)
                     Dim bm = CType(f.PictureBox9.Image, Bitmap)
                     Assert.Equal(f.Panel1.BackColor.ToArgb(), bm.GetPixel(160, 50).ToArgb())
                     Assert.Equal(Color.FromArgb(255, 0, 0).ToArgb(), bm.GetPixel(50, 50).ToArgb())
                     f.Button3.PerformClick()
                 End Sub)
        Assert.Equal({"R12", ""}, Ui.Messages)
        ' 20 columns of 5 mm by 10 rows, halved unregistered; the blue half was marked empty.
        Dim made = Dots()
        ' The 200 cells halve to 100, and the empty blue half removes another 50, leaving 50 red
        ' dots between y 25 and 50.
        Assert.Equal(50, made.Count)
        Assert.All(made, Sub(s) Assert.InRange(s.CenterX, 0, 50))
        Assert.All(made, Sub(s) Assert.InRange(s.CenterY, 25, 50))
        Assert.All(made, Sub(s) Assert.Equal(255, s.Fill.UniformColor.RGBRed))
        Ui.NewDrawing()
        RemoveExports()
    End Sub

    <Fact>
    Public Sub EachDotTakesThePixelUnderItsCentre()
        ' 20 columns of 5 mm by 5 rows: the two columns on the 10 mm blue strip are blue, the rest red.
        ' On the zoomed preview the blue strip, right of the first 210 pixels, is marked empty.
        For Each zoom In {False, True}
            ' Without zoom, all 20 × 5 = 100 dots are made; with zoom, the two blue columns of 5
            ' dots each are dropped, leaving 90.
            Drawing(90, 10)
            ShapePanelTests.Click(150, 25)
            InWindow(Sub(f)
                         If zoom Then
                             ' Button11 zooms the preview, and the click at (240, 60) after
                             ' Button2 lies right of pixel 210, on the blue strip.
                             f.Button11.PerformClick()
                             f.Button2.PerformClick()
                             Press(f.PictureBox9, 240, 60)
                         End If
                         f.Button1.PerformClick()
                         f.Button3.PerformClick()
                     End Sub)
            Dim made = Dots()
            Assert.Equal(If(zoom, 90, 100), made.Count)
            ' Dots centred left of x 90 sit on red and must be red; the rest must have no red at
            ' all.
            Assert.All(made, Sub(s) Assert.Equal(If(s.CenterX < 90, 255, 0), s.Fill.UniformColor.RGBRed))
        Next
        Ui.NewDrawing()
        RemoveExports()
    End Sub

    <Fact>
    Public Sub DarknessSizesFollowTheRulerUnitAndOneColumnFills()
        Drawing()
        ShapePanelTests.Click(150, 25)
        ' The horizontal ruler is in centimetres while the window runs; it and the document unit
        ' both return to millimetres before the sizes are read.
        a.CorelApp.ActiveDocument.Rulers.HUnits = cdrUnit.cdrCentimeter
        InWindow(Sub(f)
                     f.Button1.PerformClick()
                     ' Ticking CheckBox3 before Button3 makes dot sizes differ by colour, as
                     ' asserted below.
                     f.CheckBox3.Checked = True
                     f.Button3.PerformClick()
                 End Sub)
        a.CorelApp.ActiveDocument.Rulers.HUnits = cdrUnit.cdrMillimeter
        a.CorelApp.ActiveDocument.Unit = cdrUnit.cdrMillimeter
        ' Blue (red channel 0) at the element's full 5 mm, red at the 1 mm minimum.
        Assert.Equal({1.0, 5.0}, Dots().Select(Function(s) Math.Round(s.SizeWidth, 3)).Distinct().OrderBy(Function(v) v))
        ' Drawing(2.5) makes the pair only 5 mm wide, which is a single element column, and the 10
        ' rows of the 50 mm height, halved, leave 5 dots.
        Drawing(2.5)
        ShapePanelTests.Click(150, 25)
        InWindow(Sub(f)
                     f.Button1.PerformClick()
                     f.Button3.PerformClick()
                 End Sub)
        Assert.Equal(5, Dots().Count)
        Ui.NewDrawing()
        RemoveExports()
    End Sub

    ''' <summary>
    ''' Binds unlink from the C library, which removes a file by its exact name; its result is
    ''' ignored.
    ''' </summary>
    <Runtime.InteropServices.DllImport("libc")>
    Private Shared Function unlink(ByVal path As String) As Integer
    End Function

    ''' <summary>Mono's System.Drawing takes the export's backslash path literally: the BMPs lie beside the folder.</summary>
    Private Shared Sub RemoveExports()
        For Each f In IO.Directory.GetFiles(IO.Path.GetDirectoryName(Ui.Folder)).Where(Function(n) n.StartsWith(Ui.Folder & "\"))
            unlink(f)
        Next
    End Sub
End Class
