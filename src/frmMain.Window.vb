' Handles the main window's own behaviour. A settings XML document supplies a pair of background
' colours; a double-click swaps between them and saves the choice back to the file. Paired
' MouseDown/MouseMove handlers on the form and on several panels let the user drag the whole
' window, and all of them share one cursor offset, so a MouseDown must come before the MouseMove
' it steers. On closing, the form sets flags on c_App back and empties a temp folder. Numeric
' boxes pass their key presses to Rakam, and a colour combo box is owner-drawn with a round swatch
' per item.
Partial Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Settings document read by Kalem and edited by the double-click handler; it must already be
    ''' loaded before either runs.
    ''' </summary>
    Private e_Form As System.Xml.XmlDocument
    ''' <summary>
    ''' Path the settings document is written back to after each colour toggle.
    ''' </summary>
    Private dosya_xml As String

    ''' <summary>
    ''' Entry i of the named list in the settings file, e.g. Kalem("Renkler", 0) is the first
    ''' colour name.
    ''' </summary>
    Private Function Kalem(ByVal list As String, ByVal i As Integer) As String
        ' DocumentElement(list) returns the first child element with that name, and ChildNodes(i)
        ' is zero-based; a missing element gives Nothing here and the call throws.
        Return e_Form.DocumentElement(list).ChildNodes(i).InnerText
    End Function

    ''' <summary>
    ''' Each of these key-press handlers only forwards the event to Rakam together with one control,
    ''' so any filtering lives in Rakam.
    ''' </summary>
    Private Sub NumericUpDown15_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        Call Rakam(Me.NumericUpDown15, e)
    End Sub

    Private Sub NumericUpDown17_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        Call Rakam(Me.NumericUpDown17, e)
    End Sub

    Private Sub NumericUpDown14_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        Call Rakam(Me.NumericUpDown14, e)
    End Sub

    Private Sub NumericUpDown13_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        Call Rakam(Me.NumericUpDown13, e)
    End Sub

    Private Sub NumericUpDown12_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        Call Rakam(Me.NumericUpDown12, e)
    End Sub

    Private Sub NumericUpDown11_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        Call Rakam(Me.NumericUpDown11, e)
    End Sub

    Private Sub NumericUpDown10_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        Call Rakam(Me.NumericUpDown10, e)
    End Sub

    Private Sub NumericUpDown16_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        Call Rakam(Me.NumericUpDown16, e)
    End Sub

    Private Sub NumericUpDown9_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        Call Rakam(NumericUpDown9, e)
    End Sub

    Private Sub NumericUpDown8_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        Call Rakam(NumericUpDown8, e)
    End Sub

    Private Sub NumericUpDown18_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        Call Rakam(NumericUpDown18, e)
    End Sub

    Private Sub NumericUpDown7_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        Call Rakam(NumericUpDown7, e)
    End Sub

    Private Sub NumericUpDown23_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        Call Rakam(NumericUpDown23, e)
    End Sub

    Private Sub NumericUpDown19_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        Call Rakam(NumericUpDown19, e)
    End Sub

    Private Sub NumericUpDown28_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        Call Rakam(NumericUpDown19, e)
    End Sub

    Private Sub NumericUpDown6_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        Call Rakam(NumericUpDown6, e)
    End Sub

    Private Sub NumericUpDown5_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        Call Rakam(NumericUpDown5, e)
    End Sub

    Private Sub NumericUpDown4_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        Call Rakam(NumericUpDown4, e)
    End Sub

    Private Sub NumericUpDown20_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown20.KeyPress
        Call Rakam(NumericUpDown20, e)
    End Sub

    Private Sub NumericUpDown21_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown21.KeyPress
        Call Rakam(NumericUpDown21, e)
    End Sub

    Private Sub NumericUpDown22_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        Call Rakam(NumericUpDown22, e)
    End Sub

    Private Sub NumericUpDown3_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown3.KeyPress
        Call Rakam(NumericUpDown3, e)
    End Sub

    Private Sub NumericUpDown2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown2.KeyPress
        Call Rakam(NumericUpDown2, e)
    End Sub

    Private Sub frmMain_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.DoubleClick
        ' If the current colour matches entry 0, switch to entry 1; in any other case, including a
        ' colour that matches neither entry, fall back to entry 0. For example, with entries Black
        ' and White, a Black form turns White and a White form turns Black.
        If Me.BackColor = Color.FromName(Kalem("Renkler", 0)) Then
            Me.BackColor = Color.FromName(Kalem("Renkler", 1))
            ' The new colour name is written to the Panel element and saved right away, so the
            ' choice is kept even if the form closes abnormally.
            e_Form.DocumentElement("Panel").InnerText = Kalem("Renkler", 1)
            e_Form.Save(dosya_xml)

        Else
            Me.BackColor = Color.FromName(Kalem("Renkler", 0))
            e_Form.DocumentElement("Panel").InnerText = Kalem("Renkler", 0)
            e_Form.Save(dosya_xml)

        End If
    End Sub

    ''' <summary>
    ''' Point is a structure, so the handlers edit this copy and then assign the whole value to
    ''' Location; changing Me.Location.X directly would not move the form.
    ''' </summary>
    Private start_pos As System.Drawing.Point
    ''' <summary>
    ''' Offset from the form's top-left corner to the cursor at mouse-down, in screen pixels; every
    ''' drag pair below reads and writes these same fields.
    ''' </summary>
    Private X_aradegeri, Y_aradegeri As Integer

    Private Sub frmMain_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseDown
        ' Both MousePosition and Location are in screen coordinates. Example: a form at (100,50)
        ' pressed at (130,70) gives an offset of (30,20).
        X_aradegeri = MousePosition.X - Me.Location.X
        Y_aradegeri = MousePosition.Y - Me.Location.Y
    End Sub

    Private Sub frmMain_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseMove
        If e.Button = Windows.Forms.MouseButtons.Left Then
            ' Subtracting the offset keeps the grab point under the cursor. Continuing the
            ' example, a cursor at (200,90) places the form at (170,70).
            start_pos = MousePosition
            start_pos.X = start_pos.X - X_aradegeri
            start_pos.Y = start_pos.Y - Y_aradegeri
            Me.Location = start_pos
        End If
    End Sub

    ''' <summary>
    ''' The panel handlers below repeat the form's drag logic exactly, so dragging any of these
    ''' panels moves the whole window rather than the panel.
    ''' </summary>
    Private Sub Hakkında_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        X_aradegeri = MousePosition.X - Me.Location.X
        Y_aradegeri = MousePosition.Y - Me.Location.Y
    End Sub

    Private Sub Hakkında_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        If e.Button = Windows.Forms.MouseButtons.Left Then
            start_pos = MousePosition
            start_pos.X = start_pos.X - X_aradegeri
            start_pos.Y = start_pos.Y - Y_aradegeri
            Me.Location = start_pos
        End If
    End Sub

    Private Sub Notlar_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        X_aradegeri = MousePosition.X - Me.Location.X
        Y_aradegeri = MousePosition.Y - Me.Location.Y
    End Sub

    Private Sub Notlar_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        If e.Button = Windows.Forms.MouseButtons.Left Then
            start_pos = MousePosition
            start_pos.X = start_pos.X - X_aradegeri
            start_pos.Y = start_pos.Y - Y_aradegeri
            Me.Location = start_pos
        End If
    End Sub
    Private Sub IZCIZ_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        X_aradegeri = MousePosition.X - Me.Location.X
        Y_aradegeri = MousePosition.Y - Me.Location.Y
    End Sub

    Private Sub IZCIZ_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        If e.Button = Windows.Forms.MouseButtons.Left Then
            start_pos = MousePosition
            start_pos.X = start_pos.X - X_aradegeri
            start_pos.Y = start_pos.Y - Y_aradegeri
            Me.Location = start_pos
        End If
    End Sub

    Private Sub NotDeger_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        X_aradegeri = MousePosition.X - Me.Location.X
        Y_aradegeri = MousePosition.Y - Me.Location.Y
    End Sub

    Private Sub NotDeger_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        If e.Button = Windows.Forms.MouseButtons.Left Then
            start_pos = MousePosition
            start_pos.X = start_pos.X - X_aradegeri
            start_pos.Y = start_pos.Y - Y_aradegeri
            Me.Location = start_pos
        End If
    End Sub

    Private Sub AyarlarPanel_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        X_aradegeri = MousePosition.X - Me.Location.X
        Y_aradegeri = MousePosition.Y - Me.Location.Y
    End Sub

    Private Sub AyarlarPanel_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        If e.Button = Windows.Forms.MouseButtons.Left Then
            start_pos = MousePosition
            start_pos.X = start_pos.X - X_aradegeri
            start_pos.Y = start_pos.Y - Y_aradegeri
            Me.Location = start_pos
        End If
    End Sub
    Private Sub Modullamp_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        X_aradegeri = MousePosition.X - Me.Location.X
        Y_aradegeri = MousePosition.Y - Me.Location.Y
    End Sub

    Private Sub Modullamp_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        If e.Button = Windows.Forms.MouseButtons.Left Then
            start_pos = MousePosition
            start_pos.X = start_pos.X - X_aradegeri
            start_pos.Y = start_pos.Y - Y_aradegeri
            Me.Location = start_pos
        End If
    End Sub

    Private Sub frmMain_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' Any error, such as a missing temp folder or a locked file, jumps to label 7; the sub
        ' then ends silently, files not yet deleted stay, and closing proceeds.
        On Error GoTo 7

        ' The reset and cleanup run only while c_App.Application reports itself visible; otherwise
        ' the form closes without touching anything.
        If c_App.Application.Visible = True Then
            c_App.Optimization = False
            c_App.EventsEnabled = True
            c_App.Application.Refresh()
            c_App.ActiveWindow.Refresh()

            ' GetFiles lists only the files directly in the folder, so subfolders and their
            ' contents are left in place.
            Dim dosyalar() As String = System.IO.Directory.GetFiles(Environ("UserProfile") + "\LEDTool\temp")
            Dim iSayı As Integer = dosyalar.Length
            For i As Integer = 0 To iSayı - 1
                System.IO.File.Delete(dosyalar(i))
            Next
        End If

7:
    End Sub

    ''' <summary>
    ''' Owner-draw handler: each item's text holds a display name and a colour name separated by ©.
    ''' </summary>
    Private Sub ComboBox7_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs)
        On Error Resume Next
        e.DrawBackground()
        ' An Index of -1 means there is no item to paint, so only the background is drawn.
        If e.Index <> -1 Then

            Dim pens As Pen
            Dim b As SolidBrush
            Dim swatchRect As Rectangle
            ' 15×15 swatch placed 3 px in and 1 px down, so it fits inside the 18 px item height
            ' set in MeasureItem.
            swatchRect = New Rectangle(e.Bounds.Left + 3, e.Bounds.Top + 1, 15, 15)
            Dim renkADI, renkKODU As String
            renkADI = Split(ComboBox7.Items.Item(e.Index).ToString, "©")(0)
            ' An item without © has no second part; On Error Resume Next then moves on to the
            ' following statement instead of raising.
            renkKODU = Split(ComboBox7.Items.Item(e.Index).ToString, "©")(1)

            pens = New Pen(Color.Black)
            pens.Width = 1.0!
            ' The part after © must be a known colour name for Color.FromName to give a real fill.
            b = New SolidBrush(Color.FromName(renkKODU))

            e.Graphics.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
            e.Graphics.FillEllipse(b, swatchRect)
            e.Graphics.DrawEllipse(pens, swatchRect)
            Dim textBrush As New SolidBrush(e.ForeColor)
            ' The text starts 20 px in, just past the swatch's right edge at 3 + 15 = 18 px.
            e.Graphics.DrawString(renkADI, e.Font, textBrush, New RectangleF(e.Bounds.X + 20, e.Bounds.Y + 2, e.Bounds.Width, e.Bounds.Height))

            e.DrawFocusRectangle()

            ' The pen and brushes are created on every draw call, so they are disposed here to
            ' release their GDI handles.
            pens.Dispose()
            b.Dispose()
            textBrush.Dispose()

        End If
    End Sub

    Private Sub ComboBox7_MeasureItem(ByVal sender As Object, ByVal e As System.Windows.Forms.MeasureItemEventArgs)
        On Error Resume Next
        ' A fixed 18 px height leaves 1 px above and 2 px below the 15 px swatch.
        e.ItemHeight = 18
        e.ItemWidth = 18
    End Sub


End Class
