''' <summary>
''' The program's hidden string table. Each number stands for one text; here the text is a stable
''' key made from the number, usable as a message, a shape or element name or a query.
''' </summary>
Module h
    Public Function bn(ByVal N As Integer) As String
        Return "bn" & N
    End Function
End Module
