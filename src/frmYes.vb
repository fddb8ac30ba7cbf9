''' <summary>The activation window. No key is accepted: it only shows.</summary>
Public Class frmYes
    Inherits System.Windows.Forms.Form
End Class
