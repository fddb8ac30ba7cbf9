''' <summary>
''' A hidden string table of its own. Each number stands for one text; here the text is a stable
''' key made from the number.
''' </summary>
Class locale
    Public Shared Function Strings(ByVal N As Integer) As String
        Return "locale" & N
    End Function
End Class
