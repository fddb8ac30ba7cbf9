''' <summary>
''' Edits layout templates kept in an XML file under the user's application data folder, using a
''' CorelDRAW document to convert offsets between millimetres and a custom unit. Loading reads a
''' background colour name and lists the entries under the root's first child in the combo box.
''' Picking an entry reloads the file and fills the grid from that entry's '#'-separated attributes,
''' one row per segment. Saving joins the grid back into those attributes and writes the file. The
''' shared myXML is what gets saved, and a combo index is also a child index into it, so an entry
''' must be selected before saving.
''' </summary>
Public Class frmEdit
    Dim myXML As New Xml.XmlDocument
    Dim _path As String = Environ("appdata") + "\LEDTool6\templates.xml"
    Dim txtCell As TextBox
    Const offsetsNote As String = "offsets in the working unit"

    Private Sub frmEdit_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim n As Xml.XmlNode
        Try
            Label3.Text = offsetsNote
            ' The file is read again here and on every selection, so myXML always holds the disk
            ' copy before the grid is filled from it.
            myXML.Load(_path)
            Dim b As String
            'FOND COLOR
            b = myXML.DocumentElement("BACK_COLOR").InnerText
            Me.BackColor = System.Drawing.Color.FromName(b)
            ' The root's first child holds the templates, so BACK_COLOR and any other settings
            ' must come after it.
            n = myXML.DocumentElement.FirstChild
            ComboBox1.Items.Clear()
            Dim i As Integer
            ' Each child's InnerText becomes one item in document order. That keeps combo index i
            ' equal to child index i, which the selection and save handlers both rely on.
            For i = 0 To n.ChildNodes.Count - 1
                ComboBox1.Items.Add(n.ChildNodes(i).InnerText)
            Next i
            ' Selecting index 0 raises SelectedIndexChanged, which fills the grid. With no
            ' templates, this assignment throws and the Catch shows the message.
            ComboBox1.SelectedIndex = 0
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, Me.Text)
        End Try
    End Sub
    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        Try
            Dim path As String = Environ("appdata") + "\LEDTool6\templates.xml"
            myXML.Load(_path)
            ' Offsets are stored in millimetres. With the document unit set to the custom unit,
            ' ToUnits(value, cdrMillimeter) returns the value in that custom unit for display, and
            ' the save handler reverses this.
            iApp.ActiveDocument.Unit = mUnitCustom
            Dim i As Integer
            i = ComboBox1.SelectedIndex

            ' Entries 0 and 7 carry one offset list. Entries 1 to 6 carry separate horizontal and
            ' vertical lists, handled by the next block.
            If ComboBox1.SelectedIndex = 0 Or ComboBox1.SelectedIndex = 7 Then
                DataGridView1.Rows.Clear()
                DataGridView1.Columns.Clear()
                DataGridView1.Columns.Add("Offset", "Offset")
                DataGridView1.Columns.Add("Thickness", "Thickness(pt)")
                DataGridView1.Columns.Add("Pantone", "Pantone")
                DataGridView1.Columns(0).Width = 75
                DataGridView1.Columns(1).Width = 75
                DataGridView1.Columns(2).Width = 75
                Dim mystring As String = Nothing
                Dim myThick As String = Nothing
                Dim myPant As String = Nothing
                mystring = myXML.DocumentElement.FirstChild.ChildNodes(i).Attributes.GetNamedItem("layout_string").InnerText
                myThick = myXML.DocumentElement.FirstChild.ChildNodes(i).Attributes.GetNamedItem("layout_thick").InnerText
                myPant = myXML.DocumentElement.FirstChild.ChildNodes(i).Attributes.GetNamedItem("layout_pant").InnerText
                Dim AnArg() As String
                ' The row count comes from the offset list only. For "5#10#15" there are three
                ' rows, and the thickness and Pantone lists need at least three segments each.
                ' Otherwise indexing a split list throws and the Catch reports it.
                AnArg = Split(mystring, "#")

                Dim xxx As Integer
                xxx = AnArg.Length()
                Dim ar, at, ap As String
                Dim arg() As String
                Dim ia As Integer
                For ia = 0 To xxx - 1
                    ar = Split(mystring, "#")(ia)
                    at = Split(myThick, "#")(ia)
                    ap = Split(myPant, "#")(ia)
                    ' Only the offset is converted and rounded to three decimals. Thickness (in
                    ' points) and Pantone pass through FromStoredNumber unchanged in unit.
                    arg = New String() {CStr(Math.Round(iApp.ActiveDocument.ToUnits(CDbl(FromStoredNumber(ar)), CorelDRAW.cdrUnit.cdrMillimeter), 3)), FromStoredNumber(at), FromStoredNumber(ap)}
                    DataGridView1.Rows.Add(arg)
                Next ia
            End If

            If ComboBox1.SelectedIndex > 0 And ComboBox1.SelectedIndex < 7 Then
                DataGridView1.Rows.Clear()
                DataGridView1.Columns.Clear()
                DataGridView1.Columns.Add("Offset", "Horiz. Offset")
                ' Two columns share the name "Offset". The code reaches them by index only, so the
                ' duplicate name is never used for lookup.
                DataGridView1.Columns.Add("Offset", "Vert. Offset")
                DataGridView1.Columns.Add("Thickness", "Thickness(pt)")
                DataGridView1.Columns.Add("Pantone", "Pantone")
                DataGridView1.Columns(0).Width = 58
                DataGridView1.Columns(1).Width = 58
                DataGridView1.Columns(2).Width = 58
                DataGridView1.Columns(3).Width = 50
                Dim mystring1 As String = Nothing
                Dim mystring2 As String = Nothing
                Dim mystring4 As String = Nothing
                Dim myThick As String = Nothing
                mystring1 = myXML.DocumentElement.FirstChild.ChildNodes(i).Attributes.GetNamedItem("layout_hstring").InnerText
                mystring2 = myXML.DocumentElement.FirstChild.ChildNodes(i).Attributes.GetNamedItem("layout_vstring").InnerText
                myThick = myXML.DocumentElement.FirstChild.ChildNodes(i).Attributes.GetNamedItem("layout_thick").InnerText
                mystring4 = myXML.DocumentElement.FirstChild.ChildNodes(i).Attributes.GetNamedItem("layout_pant").InnerText
                Dim AnArg() As String
                AnArg = Split(mystring1, "#")
                Dim xxx As Integer
                xxx = AnArg.Length()
                Dim hOffset, vOffset, at, ap As String
                Dim arg() As String
                Dim x As Integer
                ' Again the horizontal list sets the row count, so the vertical, thickness and
                ' Pantone lists must each have at least that many segments.
                For x = 0 To xxx - 1
                    hOffset = Split(mystring1, "#")(x)
                    vOffset = Split(mystring2, "#")(x)
                    at = Split(myThick, "#")(x)
                    ap = Split(mystring4, "#")(x)
                    arg = New String() {CStr(Math.Round(iApp.ActiveDocument.ToUnits(CDbl(FromStoredNumber(hOffset)), CorelDRAW.cdrUnit.cdrMillimeter), 3)), CStr(Math.Round(iApp.ActiveDocument.ToUnits(CDbl(FromStoredNumber(vOffset)), CorelDRAW.cdrUnit.cdrMillimeter), 3)), FromStoredNumber(at), FromStoredNumber(ap)}
                    DataGridView1.Rows.Add(arg)
                Next x
            End If
            ' The cell that entered edit mode while the rows were added shows its value.
            DataGridView1.RefreshEdit()

            ' Each template index has its own preview image from the project resources; other
            ' indexes leave the picture unchanged.
            Select Case ComboBox1.SelectedIndex
                Case 0
                    PictureBox1.Image = My.Resources._1a
                Case 1
                    PictureBox1.Image = My.Resources._2
                Case 2
                    PictureBox1.Image = My.Resources._3
                Case 3
                    PictureBox1.Image = My.Resources._4
                Case 4
                    PictureBox1.Image = My.Resources._5
                Case 5
                    PictureBox1.Image = My.Resources._6
                Case 6
                    PictureBox1.Image = My.Resources._12
                Case 7
                    PictureBox1.Image = My.Resources._9
            End Select
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, Me.Text)
        End Try
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' frmEdit_Load clears the list, which resets the selection, so it reloads template 0 even if
    ''' already chosen; restoring t then reloads the previous template from the file.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim t As Integer = ComboBox1.SelectedIndex
        ' frmEdit_Load does not read sender, so passing AcceptButton has no effect on what it
        ' does.
        frmEdit_Load(AcceptButton, e)
        ComboBox1.SelectedIndex = t
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Removing the grid's uncommitted new row, or a Nothing CurrentRow, throws. Resume Next
        ' turns such a delete into a silent no-op.
        On Error Resume Next
        If MsgBox("Are you sure you want to delete this item?", MsgBoxStyle.OkCancel + MsgBoxStyle.Question) = MsgBoxResult.Ok Then
            DataGridView1.Rows.Remove(DataGridView1.CurrentRow)
        End If
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        If MsgBox("Are you sure you want to save the changes?", MsgBoxStyle.OkCancel + MsgBoxStyle.Question) = MsgBoxResult.Ok Then
            Try
                ' The unit is switched to millimetres so that ToUnits(value, mUnitCustom) below
                ' yields millimetres, the unit the file stores. The document stays in millimetres
                ' until the next selection sets the custom unit again.
                iApp.ActiveDocument.Unit = CorelDRAW.cdrUnit.cdrMillimeter
                Dim j As Integer
                Dim ix As Integer
                ix = ComboBox1.SelectedIndex
                Dim ls, lt, lst, v1, v2, v3, v5, v6 As String
                ' No columns means no template was ever loaded into the grid, so there is no
                ' layout to save.
                If DataGridView1.Columns.Count = 0 Then
                    MsgBox("Changes could not be saved.", MsgBoxStyle.Exclamation)
                    Exit Sub
                End If
                'verific intrările incomplete
                If DataGridView1.RowCount <= 1 Then
                    MsgBox("Changes could not be saved.", MsgBoxStyle.Exclamation)
                    Exit Sub
                End If
                Dim l As Integer
                Dim c As Integer
                ' Empty cells become 0. A single trailing '#' or ';' is removed, because '#' is
                ' the segment separator and a leftover one would add an extra segment. For
                ' example, "5#" becomes "5", while "5##" becomes only "5#".
                For l = 0 To DataGridView1.RowCount() - 2
                    For c = 0 To DataGridView1.Rows(l).Cells.Count - 1
                        If DataGridView1.Rows(l).Cells(c).Value Is Nothing Then
                            DataGridView1.Rows(l).Cells(c).Value = 0
                        End If

                        ls = Strings.Right(DataGridView1.Rows(l).Cells(c).Value, 1)
                        If ls = "#" Or ls = ";" Then
                            DataGridView1.Rows(l).Cells(c).Value = DataGridView1.Rows(l).Cells(c).Value.ToString.Substring(0, DataGridView1.Rows(l).Cells(c).Value.ToString.Length - 1)
                        End If
                    Next c
                Next l
                'aceasta e pentru sistemele 1 + 8
                If ComboBox1.SelectedIndex = 0 Or ComboBox1.SelectedIndex = 7 Then
                    ' Row 0 seeds each list without a separator, and later rows are appended with
                    ' "#". Rows 5, 10 and 15 therefore give "5#10#15" after conversion, the same
                    ' shape the selection handler splits.
                    ls = FromStoredNumber(DataGridView1.Rows(0).Cells(0).Value.ToString)
                    If ls = String.Empty Then
                        ls = 0
                    End If
                    ' CDbl needs a number, hence the fallback to 0 just above. The result is
                    ' rounded to three decimals before ToStoredNumber formats it for the file.
                    ls = (ToStoredNumber(CStr(Math.Round(iApp.ActiveDocument.ToUnits(CDbl(ls), mUnitCustom), 3))))
                    lt = ToStoredNumber(DataGridView1.Rows(0).Cells(1).Value.ToString)
                    If lt = String.Empty Then
                        lt = 0
                    End If
                    lst = ToStoredNumber(DataGridView1.Rows(0).Cells(2).Value.ToString)
                    If lst = String.Empty Then
                        lst = 0
                    End If
                    For j = 1 To DataGridView1.RowCount() - 2
                        v1 = FromStoredNumber(DataGridView1.Rows(j).Cells(0).Value.ToString)
                        v1 = (ToStoredNumber(CStr(Math.Round(iApp.ActiveDocument.ToUnits(CDbl(v1), mUnitCustom), 3))))
                        If v1 = String.Empty Then
                            v1 = 0
                        End If
                        ls = ls & "#" & v1
                        v2 = (ToStoredNumber((DataGridView1.Rows(j).Cells(1).Value.ToString)))
                        If v2 = String.Empty Then
                            v2 = 0
                        End If
                        lt = lt & "#" & v2
                        v3 = (ToStoredNumber((DataGridView1.Rows(j).Cells(2).Value.ToString)))
                        If v3 = String.Empty Then
                            v3 = 0
                        End If
                        lst = lst & "#" & v3
                    Next j
                    ' The index saved to is the current selection, so the lists overwrite the
                    ' attributes of the entry that was loaded into the grid.
                    myXML.DocumentElement.FirstChild.ChildNodes(ix).Attributes.GetNamedItem("layout_string").InnerText = ls
                    myXML.DocumentElement.FirstChild.ChildNodes(ix).Attributes.GetNamedItem("layout_thick").InnerText = lt
                    myXML.DocumentElement.FirstChild.ChildNodes(ix).Attributes.GetNamedItem("layout_pant").InnerText = lst
                    ' The attributes are reset to Normal so that a read-only flag on the file does
                    ' not make Save fail.
                    IO.File.SetAttributes(_path, IO.FileAttributes.Normal)
                    myXML.Save(_path)
                    MsgBox("Changes were saved successfully.", MsgBoxStyle.Information + MsgBoxStyle.SystemModal)
                End If
                'aceasta e pentru sistemele 2 - 7
                If ComboBox1.SelectedIndex > 0 And ComboBox1.SelectedIndex < 7 Then
                    ' This is the same seeding and joining as for entries 0 and 7, but with two
                    ' offset columns converted separately and thickness and Pantone stored without
                    ' conversion.
                    Dim ls1 As String = FromStoredNumber(DataGridView1.Rows(0).Cells(0).Value.ToString)
                    ls1 = (ToStoredNumber(CStr(Math.Round(iApp.ActiveDocument.ToUnits(CDbl(ls1), mUnitCustom), 3))))
                    Dim ls2 As String = FromStoredNumber(DataGridView1.Rows(0).Cells(1).Value.ToString)
                    ls2 = ToStoredNumber(CStr(Math.Round(iApp.ActiveDocument.ToUnits(CDbl(ls2), mUnitCustom), 3)))
                    Dim lt2 As String = ToStoredNumber(DataGridView1.Rows(0).Cells(2).Value.ToString)
                    Dim strTest As String = Strings.Right(lt2, 1)
                    If strTest = "#" Or strTest = ";" Then
                        lt2 = lt2.Substring(0, lt2.Length - 1)
                    End If
                    Dim lp As String = ToStoredNumber(DataGridView1.Rows(0).Cells(3).Value.ToString)
                    For j = 1 To DataGridView1.RowCount() - 2
                        v1 = FromStoredNumber(DataGridView1.Rows(j).Cells(0).Value.ToString)
                        v1 = (ToStoredNumber(CStr(Math.Round(iApp.ActiveDocument.ToUnits(CDbl(v1), mUnitCustom), 3))))
                        v2 = FromStoredNumber(DataGridView1.Rows(j).Cells(1).Value.ToString)
                        v2 = ToStoredNumber(CStr(Math.Round(iApp.ActiveDocument.ToUnits(CDbl(v2), mUnitCustom), 3)))
                        If v1 = String.Empty Then
                            v1 = 0
                        End If
                        If v2 = String.Empty Then
                            v2 = 0
                        End If
                        If Not DataGridView1.Rows(j).Cells(2).Value Is Nothing Then
                            v5 = ToStoredNumber(DataGridView1.Rows(j).Cells(2).Value.ToString)
                        Else
                            v5 = 0
                        End If
                        If Not DataGridView1.Rows(j).Cells(3).Value Is Nothing Then
                            v6 = ToStoredNumber(DataGridView1.Rows(j).Cells(3).Value.ToString)
                        Else
                            v6 = 0
                        End If

                        ls1 = ls1 & "#" & v1
                        ls2 = ls2 & "#" & v2
                        lt2 = lt2 & "#" & v5
                        lp = lp & "#" & v6
                    Next j
                    ' All four lists have one segment per non-placeholder row, so on reload the
                    ' horizontal list's count still matches the other three.
                    myXML.DocumentElement.FirstChild.ChildNodes(ix).Attributes.GetNamedItem("layout_hstring").InnerText = ls1
                    myXML.DocumentElement.FirstChild.ChildNodes(ix).Attributes.GetNamedItem("layout_vstring").InnerText = ls2
                    myXML.DocumentElement.FirstChild.ChildNodes(ix).Attributes.GetNamedItem("layout_thick").InnerText = lt2
                    myXML.DocumentElement.FirstChild.ChildNodes(ix).Attributes.GetNamedItem("layout_pant").InnerText = lp
                    IO.File.SetAttributes(_path, IO.FileAttributes.Normal)
                    myXML.Save(_path)

                    MsgBox("Changes were saved successfully.", MsgBoxStyle.Information)
                End If
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Exclamation, Me.Text)
            End Try

        End If
    End Sub

    Private Sub DataGridView1_EditingControlShowing(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles DataGridView1.EditingControlShowing
        ' The grid reuses its editing control across cells. Removing the handler before adding it
        ' keeps exactly one KeyPress subscription however often editing starts.
        txtCell = e.Control()
        RemoveHandler txtCell.KeyPress, AddressOf txtCell_KeyPress
        AddHandler txtCell.KeyPress, AddressOf txtCell_KeyPress

    End Sub

    ''' <summary>
    ''' Every key typed in any column passes through Rakam.
    ''' </summary>
    Private Sub txtCell_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        ' A current cell always has a column index of 0 or more, so this test passes for every
        ' column.
        If DataGridView1.CurrentCell.ColumnIndex >= 0 Then
            Rakam(txtCell, e)

        End If
    End Sub

End Class
