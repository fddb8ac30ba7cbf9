''' <summary>
''' The running CorelDRAW, made once for the whole program, and what every window shares.
''' </summary>
Module a
    Public z As CorelDRAW.Application = CreateObject("CorelDRAW.Application")
    Public c_App As CorelDRAW.Application = z

    ''' <summary>
    ''' Lets digits, the decimal separator, the minus sign and Backspace through; every other key
    ''' is marked handled, so the box never sees it.
    ''' </summary>
    Public Sub Rakam(ByVal box As Control, ByVal e As KeyPressEventArgs)
        Dim sep As String = Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator
        If Not (Char.IsDigit(e.KeyChar) OrElse e.KeyChar = sep OrElse e.KeyChar = "-"c OrElse e.KeyChar = ChrW(Keys.Back)) Then
            e.Handled = True
        End If
    End Sub
End Module
