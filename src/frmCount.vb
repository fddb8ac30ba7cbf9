''' <summary>
''' Lists the LED shapes in the current CorelDRAW selection, one row per group with the same name,
''' chain and colour, with counts and summed length and weight. The user can then export the table
''' or reselect a group. Load reads the form colour from the settings XML and narrows the selection
''' to the LED shapes. It then repeatedly takes the first selected shape, finds its whole group and
''' removes that group, until nothing is selected. The list's selection handler searches the all_in
''' range that Load keeps, and the export reads the rows and the three total labels that Load fills.
''' </summary>
Public Class frmCount

    '----------------------------------------------| Declarations
    Dim sel_in As CorelDRAW.ShapeRange
    ''' <summary>
    ''' Set once by Load and searched again by the list selection handler, so it still holds every
    ''' LED shape after the loop has emptied the document selection.
    ''' </summary>
    Dim all_in As CorelDRAW.ShapeRange
    Dim xDoc As New Xml.XmlDocument
    ''' <summary>
    ''' Settings XML under the user's application data folder; Load reads its PropertyBg element.
    ''' </summary>
    Dim ValuesFile As String = Environ("APPDATA") & "\Corel\CorelDRAW\14\LEDTool.xml"


    Private Sub frmCount_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' Errors and the normal path both end at the err label, so the application settings
        ' changed below are restored in either case.
        On Error GoTo err
        sel_in = theAPP.ActiveSelectionRange 'get current selection
        xDoc.Load(ValuesFile)
        Dim x As String = xDoc.DocumentElement("PropertyBg").InnerText
        Me.BackColor = System.Drawing.Color.FromName(x)
        ' Name pattern search within the selection; only shapes whose names match it are counted.
        all_in = sel_in.Shapes.FindShapes("PP Contour,*,PP Single LED")

        ' With no LED shapes, this jumps to the cleanup; Err.Number is still 0, so this is the
        ' only message shown.
        If all_in.Shapes.Count = 0 Then
            MsgBox("The only supported LED is Ping Pong type", MsgBoxStyle.Exclamation)
            GoTo err
        End If


        ' Speeds up the many selection changes below; the cleanup at err turns both settings back.
        theAPP.Optimization = True
        theAPP.EventsEnabled = False

        ' The loop consumes the document selection, so it must start from just the LED shapes.
        all_in.CreateSelection()

        Dim itr As Integer = 0

        Me.ListView1.Columns.Add("No.", 30, HorizontalAlignment.Center)
        Me.ListView1.Columns.Add("Name", 80, HorizontalAlignment.Center)
        Me.ListView1.Columns.Add("Angle", 20, HorizontalAlignment.Center)
        Me.ListView1.Columns.Add("Color", 70, HorizontalAlignment.Center)
        ' Rows put the chain number under this header, and the export labels that column "Divider
        ' Size" too.
        Me.ListView1.Columns.Add("Divider Size = " & dividerSize & Chr(34), 100, HorizontalAlignment.Center)
        Me.ListView1.Columns.Add("Length", 50, HorizontalAlignment.Center)
        Me.ListView1.Columns.Add("Weight", 50, HorizontalAlignment.Center)
        Me.ListView1.Columns.Add("Qty", 50, HorizontalAlignment.Center)
        Me.ListView1.Columns.Add("Length @", 70, HorizontalAlignment.Center)
        Me.ListView1.Columns.Add("Weight @", 70, HorizontalAlignment.Center)

        Dim LedName As String
        Dim SubName As String
        Dim LedColor, LedWeight, ang, color, LedLength, A4, splitname As String
        Dim tmp_shp_R As CorelDRAW.ShapeRange
        Dim ChainNo As String

        Dim cSum As Double
        Dim mlen, mWeight, groupLength, totalWeight, groupWeight As Double

        cSum = 0.0#
        totalWeight = 0.0#
        groupWeight = 0.0#
        groupLength = 0.0#
        mlen = 0.0#

        Me.Cursor = Cursors.WaitCursor
        '*********************************
        While theAPP.ActiveDocument.SelectionInfo.Count > 0
            LedName = theAPP.ActiveSelection.Shapes.Item(1).Name
            ' Name fields split on commas: 1 sub name, 2 chain, 3 colour, 4 weight, 5 length. A
            ' name with fewer than six fields raises an index error, which goes to err.
            SubName = Split(LedName, ",")(1)
            ChainNo = Split(LedName, ",")(2)  ' gets the chain #
            LedColor = Split(LedName, ",")(3)
            LedWeight = FromStoredNumber(Trim(Split(LedName, ",")(4)))
            LedLength = FromStoredNumber(Trim(Split(LedName, ",")(5)))
            ' The group is every selected shape sharing this sub name, chain and colour, including
            ' the first shape itself.
            tmp_shp_R = theAPP.ActiveSelection.Shapes.FindShapes("PP Contour,*" & SubName & "," & ChainNo & "," & LedColor & ",*")
            cSum = cSum + tmp_shp_R.Shapes.Count
            ' Per-shape value times group size: weight 0.5 with 4 shapes gives a group weight of
            ' 2, added to the running total; length works the same way.
            groupWeight = LedWeight * tmp_shp_R.Shapes.Count
            totalWeight = totalWeight + groupWeight

            groupLength = LedLength * tmp_shp_R.Shapes.Count
            mlen = mlen + groupLength

            ' The row text is itr + 1. Sub-items must be added in column order: 1 name, 2 angle
            ' swatch, 3 colour, 4 chain, 5 length, 6 weight, 7 quantity, 8 group length, 9 group
            ' weight.
            Me.ListView1.Items.Add((itr + 1))
            Me.ListView1.Items.Item(itr).SubItems.Add(SubName)


            If SubName = "Color Models" Then
                Me.ListView1.Items.Item(itr).SubItems.Add(" ")
            Else
                Me.ListView1.Items.Item(itr).SubItems.Add(" ")
                ' Without this, the row's own style overrides the sub-item back colour and the
                ' swatch would not show.
                Me.ListView1.Items.Item(itr).UseItemStyleForSubItems = False
                Me.ListView1.Items.Item(itr).SubItems(2).BackColor = findcol(LedColor)
            End If

            Me.ListView1.Items.Item(itr).SubItems.Add(LedColor)
            Me.ListView1.Items.Item(itr).SubItems.Add(ChainNo)
            Me.ListView1.Items.Item(itr).SubItems.Add(LedLength)
            Me.ListView1.Items.Item(itr).SubItems.Add(LedWeight)
            Me.ListView1.Items.Item(itr).SubItems.Add(tmp_shp_R.Shapes.Count.ToString)
            Me.ListView1.Items.Item(itr).SubItems.Add(groupLength.ToString)
            Me.ListView1.Items.Item(itr).SubItems.Add(groupWeight.ToString)

            ' Removing the group is what lets the loop move on to the next shape.
            tmp_shp_R.RemoveFromSelection()

            itr = itr + 1

        End While


        ' The export reads these totals back as label text.
        Label2.Text = cSum
        Label4.Text = totalWeight
        Label6.Text = mlen

err:
        ' Err.Number is 0 after normal completion and after the no-LED message, so no second
        ' message appears.
        If Err.Number <> 0 Then MsgBox(Err.Description, MsgBoxStyle.Exclamation, Me.Text)
        If theAPP.Documents.Count > 0 Then theAPP.ActiveDocument.EndCommandGroup()

        Me.Cursor = Cursors.Default
        theAPP.Optimization = False
        theAPP.EventsEnabled = True

        If theAPP.Documents.Count > 0 Then theAPP.ActiveWindow.Refresh()
        theAPP.Application.Refresh()
        theAPP.Windows.Refresh()
        Me.Refresh()


    End Sub

    ''' <summary>
    ''' Maps only these upper-case colour names; any other text returns the default Color value, so
    ''' the swatch gets no visible colour.
    ''' </summary>
    Function findcol(ByVal col2 As String) As Color

        If col2 = "RED" Then findcol = Color.Red
        If col2 = "GREEN" Then findcol = Color.LimeGreen
        If col2 = "BLUE" Then findcol = Color.Blue
        If col2 = "YELLOW" Then findcol = Color.Yellow
        If col2 = "AMBER" Then findcol = Color.Orange
        If col2 = "PINK" Then findcol = Color.Violet
        If col2 = "WHITE" Then findcol = Color.White

    End Function

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click

        Dim currCulture As System.Globalization.CultureInfo = System.Threading.Thread.CurrentThread.CurrentCulture
        ' The separator follows the current culture, so the file may be comma- or
        ' semicolon-separated.
        Dim listSeparator As String = currCulture.TextInfo.ListSeparator.ToString()

        Dim count As Integer
        count = Me.ListView1.Items.Count

        Me.SaveFileDialog1.RestoreDirectory = True
        Me.SaveFileDialog1.DefaultExt = "txt"
        Me.SaveFileDialog1.Title = String.Empty
        Me.SaveFileDialog1.Filter = "Text files (*.txt)|*.txt|All files (*.*)|*.*"   'For Text Files
        ' Suggests the active document's name as the file name.
        Me.SaveFileDialog1.FileName = theAPP.ActiveDocument.Name
        Dim sw As IO.StreamWriter
        Dim i As Integer
        Dim err As Exception

        Try
            If Me.SaveFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
                sw = New System.IO.StreamWriter((Me.SaveFileDialog1.FileName))
                ' The header has no Angle column, so sub-item 2 is never written.
                sw.Write("No." & listSeparator & "Name" & listSeparator & "Color" & listSeparator & "Divider Size" & listSeparator & "Length" & listSeparator & "Weight" & listSeparator & "Qty" & listSeparator & "Length @" & listSeparator & "Weight @")
                For i = 0 To count - 1
                    ' Each row starts with a line break after the header or the previous row, and
                    ' every field, including the last, is followed by a separator.
                    sw.WriteLine()
                    sw.Write(Me.ListView1.Items.Item(i).Text & listSeparator)
                    sw.Write(Me.ListView1.Items.Item(i).SubItems(1).Text & listSeparator)
                    sw.Write(Me.ListView1.Items.Item(i).SubItems(3).Text & listSeparator)
                    sw.Write(Me.ListView1.Items.Item(i).SubItems(4).Text & listSeparator)
                    sw.Write(Me.ListView1.Items.Item(i).SubItems(5).Text & listSeparator)
                    sw.Write(Me.ListView1.Items.Item(i).SubItems(6).Text & listSeparator)
                    sw.Write(Me.ListView1.Items.Item(i).SubItems(7).Text & listSeparator)
                    sw.Write(Me.ListView1.Items.Item(i).SubItems(8).Text & listSeparator)
                    sw.Write(Me.ListView1.Items.Item(i).SubItems(9).Text & listSeparator)
                Next
                ' Two line breaks leave a blank line between the table and the totals.
                sw.WriteLine()
                sw.WriteLine()
                sw.Write("Total LEDs:   " & Me.Label2.Text.ToString)
                sw.WriteLine()
                sw.Write("Total Weight: " & Me.Label4.Text.ToString)
                sw.WriteLine()
                sw.Write("Total Length: " & Me.Label6.Text.ToString)

                sw.Close()
                sw = Nothing
                MsgBox("Report Exported to : " & System.IO.Path.GetFileName(Me.SaveFileDialog1.FileName) & " ", MsgBoxStyle.Information)
            End If
        Catch err
            ' Shows failures from the dialog or from writing the file.
            MsgBox(err.Message, MsgBoxStyle.Exclamation, Me.Text)
        End Try


    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    Private Sub ListView1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.SelectedIndexChanged

        Dim i As Integer
        Dim count As Integer

        count = Me.ListView1.Items.Count

        ' Each selected row calls CreateSelection in turn with its own group.
        For i = 0 To count - 1
            If Me.ListView1.Items.Item(i).Selected Then
                Dim ShpName As String, ShpColor As String, ShpChn As String
                ShpName = Me.ListView1.Items.Item(i).SubItems(1).Text
                ShpColor = Me.ListView1.Items.Item(i).SubItems(3).Text
                ShpChn = Me.ListView1.Items.Item(i).SubItems(4).Text
                ' Same pattern as the Load loop, but it searches all_in, so it still finds the
                ' shapes after Load has emptied the document selection.
                Dim temp_Shp As CorelDRAW.ShapeRange = all_in.Shapes.FindShapes("PP Contour,*" & ShpName & "," & ShpChn & "," & ShpColor & ",*")
                temp_Shp.CreateSelection()
            End If
        Next

    End Sub

    ''' <summary>The divider size shown in the column header; nothing sets it.</summary>
    Dim dividerSize As String
End Class
