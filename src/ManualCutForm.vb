''' <summary>
''' The manual cut window the V-cut options open below their Manual button: a plain form.
''' </summary>
Public Class ManualCutForm
    Inherits System.Windows.Forms.Form
End Class
