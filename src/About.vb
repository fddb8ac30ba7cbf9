''' <summary>Shows the program's name and version.</summary>
Public Class About
    Inherits System.Windows.Forms.Form

    Public Sub New()
        Text = My.Application.Info.ProductName
        ' The label joins the product name and the full version, with a space between, 12 pixels
        ' in from the corner.
        Controls.Add(New Label With {.Text = My.Application.Info.ProductName & " " & My.Application.Info.Version.ToString(), .AutoSize = True, .Location = New Point(12, 12)})
    End Sub
End Class
