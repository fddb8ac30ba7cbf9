''' <summary>The filter window the main window shows below its difference list (a plain form).</summary>
Public Class ToolbarSearchControl
    Inherits System.Windows.Forms.Form
End Class
