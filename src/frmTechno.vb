''' <summary>A side window the main window opens under one of its tool boxes.</summary>
Public Class frmTechno
    Inherits System.Windows.Forms.Form
End Class
