Imports System.IO
Imports System.Reflection
Imports CorelDRAW

Public Class CenterlineTests
    Private Shared Function Shapes() As List(Of CorelDRAW.Shape)
        Return a.CorelApp.ActiveLayer.Shapes.Cast(Of CorelDRAW.Shape).ToList()
    End Function

    Private Shared Function Leds() As List(Of CorelDRAW.Shape)
        ' The laid LEDs are the shapes whose names carry the +Rd prefix.
        Return Shapes().Where(Function(s) s.Name.StartsWith("+Rd")).ToList()
    End Function

    Private Shared Sub Setup(ByVal w As frmMain, ByVal split As Boolean)
        a.CorelApp.ActiveDocument.Unit = cdrUnit.cdrMillimeter : a.UserUnit = cdrUnit.cdrMillimeter
        w.cmbShape.SelectedIndex = 0 : w.txtStdL.Text = "4"
        ' split goes to chkOuterOff, which the split-at-cusps test turns on; txtCntrOffset 5
        ' matches the 5 mm inner contour the first test expects.
        w.txtCntrOffset.Value = 5 : w.txtOutline.Value = 2 : w.chkOuterOff.Checked = split
    End Sub

    <Fact>
    Public Sub CentreLineLaysLedsAlongTheTracedLineAndUndoRemovesThem()
        Dim w = Ui.Window()
        Ui.NewDrawing()
        Ui.Do(Sub()
                  Setup(w, False)
                  a.CorelApp.ActiveLayer.CreateRectangle2(0, 0, 60, 30)
                  w.btnCenterline.PerformClick()
              End Sub)
        ' The trace of the 5 mm inner contour is the rectangle 5..55 x 5..25; the line itself and the template are gone.
        Assert.NotEmpty(Leds())
        ' Each LED lies within 0.01 of one side of the traced rectangle: x at 5 or 55, or y at 5
        ' or 25.
        Assert.All(Leds(), Sub(s) Assert.True(Math.Abs(s.CenterX - 5) < 0.01 OrElse Math.Abs(s.CenterX - 55) < 0.01 OrElse
                                              Math.Abs(s.CenterY - 5) < 0.01 OrElse Math.Abs(s.CenterY - 25) < 0.01))
        ' The +1 is the rectangle the line was traced from.
        Assert.Equal(Leds().Count + 1, Shapes().Count)
        ' Each fill is one command group: undo takes back the second fill only, then the first.
        Dim first = Leds().Count
        Ui.Do(Sub()
                  ' A second rectangle to the right, clear of the first, gets its own fill before
                  ' the undo.
                  a.CorelApp.ActiveLayer.CreateRectangle2(100, 0, 60, 30)
                  w.btnCenterline.PerformClick()
                  w.btnCntrUndo.PerformClick()
              End Sub)
        ' The first fill's count is back, so the undo removed the second fill only.
        Assert.Equal(first, Leds().Count)
        Ui.Do(Sub() w.btnCntrUndo.PerformClick())
        ' After the second undo a single shape is left on the layer.
        Assert.Single(Shapes())
    End Sub

    <Fact>
    Public Sub SplitAtCuspsLaysEachPieceOnce()
        Dim w = Ui.Window()
        Ui.NewDrawing()
        Ui.Do(Sub()
                  Setup(w, True)
                  a.CorelApp.ActiveLayer.CreateRectangle2(0, 0, 30, 30)
                  ' The two squares are selected and combined into one shape with two closed
                  ' paths, 10 apart.
                  a.CorelApp.ActiveLayer.CreateRectangle2(40, 0, 30, 30).AddToSelection()
                  a.CorelApp.ActiveLayer.Shapes(2).AddToSelection()
                  a.CorelApp.ActiveSelection.Combine()
                  w.btnCenterline.PerformClick()
                  ' Cleared so later tests run without the split.
                  w.chkOuterOff.Checked = False
              End Sub)
        ' Centres are rounded to 2 decimals; a repeated string would mean a piece was laid twice.
        Dim places = Leds().Select(Function(s) Math.Round(s.CenterX, 2) & "," & Math.Round(s.CenterY, 2)).ToList()
        Assert.Equal(places.Count, places.Distinct().Count())
        ' Each square has LEDs: those left of 30 are on the first, those right of 40 on the
        ' second.
        Assert.Contains(Leds(), Function(s) s.CenterX < 30)
        Assert.Contains(Leds(), Function(s) s.CenterX > 40)
        Ui.NewDrawing()
    End Sub

    <Fact>
    Public Sub CancelledModuleClickLaysNothing()
        Dim w = Ui.Window()
        Ui.NewDrawing()
        Ui.Do(Sub()
                  ' chkOuterSolid is on only for this run and is cleared again afterwards.
                  Setup(w, False) : w.chkOuterSolid.Checked = True
                  ' The red circle at the origin is 4 wide, the same size as the 4 mm module from
                  ' Setup.
                  a.CorelApp.ActiveLayer.CreateEllipse2(0, 0, 2).Fill.ApplyUniformFill(a.CorelApp.CreateRGBColor(255, 0, 0))
                  a.CorelApp.ActiveLayer.CreateRectangle2(20, 20, 60, 30)
                  w.btnCenterline.PerformClick()
                  w.chkOuterSolid.Checked = False
              End Sub)
        ' No click is queued, so the module click is cancelled: the circle at the page origin is not laid.
        Assert.Single(Shapes(), Function(s) Math.Abs(s.SizeWidth - 4) < 0.01)
        Ui.NewDrawing()
    End Sub

    <Fact>
    Public Sub ReportCountsEachKindAndExportsIt()
        Dim w = Ui.Window()
        Dim file = Path.Combine(Ui.Folder, "report.txt"), rows As New List(Of String), afterClick = 0
        Ui.NewDrawing()
        Ui.Do(Sub()
                  a.CorelApp.ActiveDocument.Unit = cdrUnit.cdrMillimeter
                  ' The 100 x 50 panel is selected with the LEDs, but no report row comes from it.
                  a.CorelApp.ActiveLayer.CreateRectangle2(0, 0, 100, 50).Name = "panel"
                  ' Chain 11 is a kind of its own, not part of chain 1.
                  For i = 0 To 5
                      ' Names are comma fields: chain, colour, then 2.5 and 1.5; three LEDs are
                      ' chain 1, two are chain 2 and one is chain 11, all Ping Pong.
                      a.CorelApp.ActiveLayer.CreateEllipse2(10 + i * 10, 10, 2).Name = If(i < 3, "PP Contour,Ping Pong,1,RED,2.5,1.5,PP Single LED", If(i < 5, "PP Contour,Ping Pong,2,BLUE,2,1,PP Single LED", "PP Contour,Ping Pong,11,RED,2.5,1.5,PP Single LED"))
                  Next
                  ' The rectangle reaches 1 past each side of the panel, so the panel and all six
                  ' circles are selected.
                  a.CorelApp.ActivePage.SelectShapesFromRectangle(-1, -1, 101, 51)
                  ' A timer does not tick while its own handler runs: a second one answers the save dialog.
                  Dim t As New Timer With {.Interval = 100}, t2 As New Timer With {.Interval = 100}, busy = False
                  ' Answers the save dialog once it is visible, going through private fields by
                  ' reflection.
                  AddHandler t2.Tick, Sub()
                                          Dim f = Windows.Forms.Application.OpenForms.OfType(Of frmCount)().FirstOrDefault()
                                          ' Returns while there is no report form or no visible
                                          ' dialog.
                                          If f Is Nothing OrElse Not Field(Of Form)(f.SaveFileDialog1, "form", GetType(CommonDialog)).Visible Then Return
                                          Field(Of ComboBox)(f.SaveFileDialog1, "fileNameComboBox").Text = file
                                          Field(Of Button)(f.SaveFileDialog1, "openSaveButton").PerformClick()
                                      End Sub
                  AddHandler t.Tick, Sub()
                                         Dim f = Windows.Forms.Application.OpenForms.OfType(Of frmCount)().FirstOrDefault()
                                         If f Is Nothing Then Return
                                         ' busy is never reset, so the form is read only on the
                                         ' first tick that finds it.
                                         If Not busy Then
                                             busy = True
                                             Try
                                                 ' Each list row becomes its cells joined with |.
                                                 rows.AddRange(f.ListView1.Items.Cast(Of ListViewItem).Select(Function(r) String.Join("|", r.SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(c) c.Text))))
                                                 ' The labels give 6|14|8: six LEDs, weight 7.5 + 4 +
                                                 ' 2.5 = 14 and length 4.5 + 2 + 1.5 = 8.
                                                 rows.Add(f.Label2.Text & "|" & f.Label4.Text & "|" & f.Label6.Text)
                                                 f.ListView1.Items(0).Selected = True
                                                 ' Read right after the first row is selected; the
                                                 ' test expects 3, the LED count of that first kind.
                                                 afterClick = a.CorelApp.ActiveSelectionRange.Count
                                                 f.Button2.PerformClick()
                                             Finally
                                                 ' In Finally, so Button1 is clicked even when
                                                 ' reading the form throws.
                                                 f.Button1.PerformClick()
                                             End Try
                                         End If
                                     End Sub
                  t.Start() : t2.Start()
                  ' The timers are stopped as soon as this click returns, so all their work must
                  ' happen during it.
                  w.btnReport.PerformClick()
                  t.Stop() : t2.Stop()
              End Sub)
        ' Length, then weight: per LED and for the whole kind; the second total is the weight.
        Assert.Equal({"1|Ping Pong| |RED|1|1.5|2.5|3|4.5|7.5", "2|Ping Pong| |BLUE|2|1|2|2|2|4", "3|Ping Pong| |RED|11|1.5|2.5|1|1.5|2.5", "6|14|8"}, rows)
        ' Selecting the first row selected its three LEDs.
        Assert.Equal(3, afterClick)
        Dim text = IO.File.ReadAllLines(file)
        ' The exported file has 8 lines; the third holds the second kind.
        Assert.Equal(8, text.Length)
        ' Separators may be ; or , so ; is turned into , before the compare.
        Assert.StartsWith("2,Ping Pong,BLUE,2,1,2,2,2,4", text(2).Replace(";", ","))
        Assert.Equal({"Total LEDs:   6", "Total Weight: 14"}, text.Skip(5).Take(2))
        ' The main window is back in the Normal state after the report.
        Assert.Equal(FormWindowState.Normal, w.WindowState)
        IO.File.Delete(file)
        Ui.NewDrawing()
    End Sub

    Private Shared Function Field(Of T)(ByVal owner As Object, ByVal name As String, Optional ByVal type As Type = Nothing) As T
        ' The field is looked up on the type that declares it, FileDialog unless another is given,
        ' because GetField does not find private fields declared on base types; "form" is declared
        ' on CommonDialog.
        Return CType(If(type, GetType(FileDialog)).GetField(name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(owner), T)
    End Function

    <Fact>
    Public Sub SideWindowOpensUnderItsBox()
        Dim w = Ui.Window()
        Ui.Do(Sub()
                  w.btnOperator.PerformClick()
                  Dim f = Windows.Forms.Application.OpenForms.OfType(Of frmOperator)().Single()
                  Assert.True(f.Visible)
                  ' The side window's left edge lines up with grbLogoCntrl's, both of its offsets
                  ' taken inside the main window.
                  Assert.Equal(w.Left + w.grbLogoCntrl.Left + w.grbMain.Left, f.Left)
                  ' Its top is 25 below the bottom of grbLogoCntrl.
                  Assert.Equal(w.Top + w.grbLogoCntrl.Bottom + 25, f.Top)
                  f.Close()
              End Sub)
    End Sub

    <Fact>
    Public Sub NothingSelectedGivesTheMessages()
        Dim w = Ui.Window()
        Ui.NewDrawing()
        Ui.Do(Sub()
                  w.btnCenterline.PerformClick()
                  w.btnReport.PerformClick()
                  w.SameColorToolStripMenuItem.PerformClick()
              End Sub)
        ' With nothing selected each command gives one message, in click order, and draws nothing.
        Assert.Equal({h.bn(-1908636491), h.bn(-1908627258), h.bn(-1908637004)}, Ui.Messages)
        Assert.Empty(Shapes())
    End Sub
End Class
