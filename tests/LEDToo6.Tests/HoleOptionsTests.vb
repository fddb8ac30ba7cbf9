Imports System.IO

''' <summary>The window's setup on load, the hole / V-cut / lacing options and the template editor.</summary>
Public Class HoleOptionsTests
    ''' <summary>
    ''' Calls a non-public instance method of the control by name, with e as its only argument;
    ''' OnLoad is run this way so the window reads the ruler unit again.
    ''' </summary>
    Private Shared Sub Raise(ByVal target As Control, ByVal method As String, ByVal e As EventArgs)
        target.GetType().GetMethod(method, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(target, {e})
    End Sub

    ''' <summary>Clicks btnEdit and runs the action on the editor it opens, then closes the editor.</summary>
    Private Shared Sub InEditor(ByVal action As Action(Of frmEdit))
        Dim w = Ui.Window(), failure As Exception = Nothing
        Ui.Do(Sub()
                  ' The timer starts before the click so that its ticks can reach the editor even
                  ' if PerformClick does not return until the editor is closed.
                  Dim t As New Timer With {.Interval = 100}
                  AddHandler t.Tick, Sub()
                                         Dim ed = Application.OpenForms.OfType(Of frmEdit)().FirstOrDefault()
                                         ' Ticks before the editor is shown do nothing, and
                                         ' stopping the timer first makes the action run only
                                         ' once.
                                         If ed Is Nothing OrElse Not ed.Visible Then Return
                                         t.Stop()
                                         Try
                                             action(ed)
                                         Catch ex As Exception
                                             failure = ex
                                         End Try
                                         ed.Close()
                                     End Sub
                  t.Start()
                  w.btnEdit.PerformClick()
              End Sub)
        If failure IsNot Nothing Then Throw New Exception("in the editor", failure)
    End Sub

    <Fact>
    Public Sub WindowOpensWithTheUnitAndListsOfTheSettings()
        Dim w = Ui.Window()
        Ui.Do(Sub()
                  Assert.Equal("mm", w.lblUnits1.Text)
                  Assert.Equal(8, w.cmbHoleShape.Items.Count)
                  Assert.Equal("Round", w.cmbHoleShape.Text)
                  Assert.Equal({"Default", "Custom"}, w.cmbDrillLacing.Items.Cast(Of String)())
                  Assert.Equal(4, w.cmbVCut.Items.Count)
                  Assert.Equal("Black,White", w.cmbHoleClr.Text)
                  Assert.Equal(12.5D, w.txtXDistance2.Value)
                  Assert.Equal(10D, w.txtYDistance2.Value)
                  ' Rulers in centimetres: the labels say so and the millimetres are converted.
                  a.CorelApp.ActiveDocument.Rulers.HUnits = CorelDRAW.cdrUnit.cdrCentimeter
                  ' With the rulers in centimetres, the 12.5 mm X distance reads back as 1.25.
                  Raise(w, "OnLoad", EventArgs.Empty)
                  Assert.Equal("cm", w.lblUnits1.Text)
                  Assert.Equal(CorelDRAW.cdrUnit.cdrCentimeter, a.UserUnit)
                  Assert.Equal(1.25D, w.txtXDistance2.Value)
                  ' Millimetres are restored and OnLoad is run again, so the window goes back to
                  ' its initial units.
                  a.CorelApp.ActiveDocument.Rulers.HUnits = CorelDRAW.cdrUnit.cdrMillimeter
                  Raise(w, "OnLoad", EventArgs.Empty)
              End Sub)
        Assert.Empty(Ui.Messages)
    End Sub

    <Fact>
    Public Sub OneOptionPanelIsShownAtATime()
        Dim w = Ui.Window()
        Ui.Do(Sub()
                  w.btnEllipseTaper.PerformClick()
                  Assert.True(w.pnlEllipseTaper.Visible)
                  Assert.False(w.pnlVCutOptions.Visible)
                  ' A white background marks the active option button.
                  Assert.Equal(Color.White, w.btnEllipseTaper.BackColor)
                  w.btnVCut.PerformClick()
                  Assert.True(w.pnlVCutOptions.Visible)
                  Assert.False(w.pnlEllipseTaper.Visible)
                  ' Lacing index 1, Custom, swaps the first lacing panel for the second; index 0
                  ' is set back before the manual form is opened.
                  w.cmbDrillLacing.SelectedIndex = 1
                  Assert.True(w.pnlDrillLacing2.Visible)
                  Assert.False(w.pnlDrillLacing1.Visible)
                  w.cmbDrillLacing.SelectedIndex = 0
                  w.btnManual.PerformClick()
                  Dim manual = Application.OpenForms.OfType(Of ManualCutForm)().Single()
                  ' The manual cut form opens lower on screen than the window's top edge.
                  Assert.True(manual.Top > w.Top)
                  manual.Close()
              End Sub)
    End Sub

    <Fact>
    Public Sub LinkedFieldsFollowTheirSource()
        Dim w = Ui.Window()
        Ui.Do(Sub()
                  ' The original X distance and V-cut are saved and put back at the end, with
                  ' every checkbox unticked again, so other tests see the default links.
                  Dim x = w.txtXDistance.Value, v = w.txtVCut.Value
                  ' With chkNoVertDistance ticked, the Y distance copies each new X distance and
                  ' is locked.
                  w.chkNoVertDistance.Checked = True
                  w.txtXDistance.Value = 7.5D
                  Assert.Equal(7.5D, w.txtYDistance.Value)
                  Assert.False(w.txtYDistance.Enabled)
                  ' chkHoleCenter makes txtHoleCenter take the V-cut value, and chkNoHDistance
                  ' disables the V-cut list.
                  w.chkHoleCenter.Checked = True
                  w.txtVCut.Value = 3D
                  Assert.Equal(3D, w.txtHoleCenter.Value)
                  w.chkNoHDistance.Checked = True
                  Assert.False(w.cmbVCut.Enabled)
                  w.chkNoHDistance.Checked = False
                  w.chkNoVertDistance.Checked = False
                  w.chkHoleCenter.Checked = False
                  w.txtXDistance.Value = x : w.txtVCut.Value = v
              End Sub)
    End Sub

    <Fact>
    Public Sub HoleShapeFillsItsSizesAndColour()
        Dim w = Ui.Window()
        Ui.Do(Sub()
                  w.cmbHoleShape.SelectedIndex = 1
                  ' Hole shape 1 offers two sizes; the items are turned into strings for the
                  ' comparison because Items holds objects.
                  Assert.Equal({"5,3", "8,4"}, w.cmbHoleSize.Items.Cast(Of Object).Select(Function(i) CStr(i)))
                  Assert.Equal("Rectangle", w.lblhole.Text)
                  Assert.True(w.txtCutoutX.Enabled)
                  ' Picking the second size, "8,4", fills the entry cut width and height with 1.5
                  ' and 0.8.
                  w.cmbHoleSize.SelectedIndex = 1
                  Assert.Equal("1.5", w.txtEntryCutWidth.Text)
                  Assert.Equal("0.8", w.txtEntryCutHeight.Text)
                  w.cmbHoleShape.SelectedIndex = 0
                  Assert.False(w.txtCutoutX.Enabled)
                  w.cmbHoleClr.SelectedIndex = 1
                  ' Colours are compared by ARGB because Color equality also compares how a colour
                  ' was named, so Color.Yellow would not equal the same colour built from numbers.
                  Assert.Equal(Color.Yellow.ToArgb(), w.pnlHoleColour.BackColor.ToArgb())
                  w.cmbHoleClr.SelectedIndex = 0
              End Sub)
    End Sub

    ''' <summary>Types into a cell as a user does: the cell enters edit mode, then the current cell moves on.</summary>
    Private Shared Sub Type(ByVal grid As DataGridView, ByVal row As Integer, ByVal column As Integer, ByVal text As String)
        ' Moving the current cell to the next column ends the edit, which commits the typed text
        ' as a user tabbing away would; column + 1 must exist in the grid.
        grid.CurrentCell = grid.Rows(row).Cells(column)
        grid.EditingControl.Text = text
        grid.CurrentCell = grid.Rows(row).Cells(column + 1)
    End Sub

    <Fact>
    Public Sub EditorSavesEveryOffsetOfAnEditedLayout()
        ' The shipped templates.xml is read first and written back in Finally, so the saves below
        ' do not carry into later tests even when an assertion fails.
        Dim templates = Path.Combine(Ui.Folder, "LEDTool6", "templates.xml"), shipped = File.ReadAllText(templates)
        Ui.NewDrawing()
        Try
            ' Template 7 keeps one offset list, like template 0; template 6 a horizontal and a vertical one.
            InEditor(Sub(ed)
                         ed.ComboBox1.SelectedIndex = 7
                         Assert.Equal("0", ed.DataGridView1.CurrentCell.EditedFormattedValue)
                         Assert.Equal("PANTONE 032 C", ed.DataGridView1.Rows(1).Cells(2).Value)
                         ' Row 1, column 0 of template 7's single list becomes 0.75, and Button4
                         ' saves it.
                         Type(ed.DataGridView1, 1, 0, "0.75")
                         ed.Button4.PerformClick()
                         ed.ComboBox1.SelectedIndex = 6
                         ' Row 2, column 1 is the third vertical offset of template 6, which is
                         ' why only layout_vstring ends in 5 below.
                         Type(ed.DataGridView1, 2, 1, "5")
                         ed.Button4.PerformClick()
                         ' After Button3, the editor must still show template 6 with the typed 5.
                         ed.Button3.PerformClick()
                         Assert.Equal(6, ed.ComboBox1.SelectedIndex)
                         Assert.Equal("5", ed.DataGridView1.Rows(2).Cells(1).Value)
                     End Sub)
            Dim saved = File.ReadAllText(templates)
            ' Each offset list is saved as one string joined with #, so 0 and 0.75 give 0#0.75.
            Assert.Contains("layout_string=""0#0.75""", saved)
            Assert.Contains("layout_hstring=""0#2#4"" layout_vstring=""0#2#5""", saved)
            ' Each of the two Button4 clicks reports one success.
            Assert.Equal(2, Ui.Messages.Where(Function(m) m = "Changes were saved successfully.").Count())
        Finally
            File.WriteAllText(templates, shipped)
        End Try
    End Sub

    <Fact>
    Public Sub DeletingARowAsksFirst()
        Ui.NewDrawing()
        InEditor(Sub(ed)
                     ' The same Button1 click keeps the row count while Ui.Answer is Cancel, and
                     ' removes one row once it is OK.
                     Dim rows = ed.DataGridView1.RowCount
                     ed.DataGridView1.CurrentCell = ed.DataGridView1.Rows(0).Cells(0)
                     Ui.Answer = DialogResult.Cancel
                     ed.Button1.PerformClick()
                     Assert.Equal(rows, ed.DataGridView1.RowCount)
                     Ui.Answer = DialogResult.OK
                     ed.Button1.PerformClick()
                     Assert.Equal(rows - 1, ed.DataGridView1.RowCount)
                 End Sub)
    End Sub
End Class
