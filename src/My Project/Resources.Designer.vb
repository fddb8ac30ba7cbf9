Namespace My.Resources
    ''' <summary>
    ''' The project's resources (My Project/Resources.resx): the template pictures, blank placeholders.
    ''' </summary>
    Friend Module Resources
        Private ReadOnly rm As New Global.System.Resources.ResourceManager("LEDToo6.Resources", GetType(Resources).Assembly)
        Friend ReadOnly Property _1a As System.Drawing.Bitmap = rm.GetObject("_1a")
        Friend ReadOnly Property _2 As System.Drawing.Bitmap = rm.GetObject("_2")
        Friend ReadOnly Property _3 As System.Drawing.Bitmap = rm.GetObject("_3")
        Friend ReadOnly Property _4 As System.Drawing.Bitmap = rm.GetObject("_4")
        Friend ReadOnly Property _5 As System.Drawing.Bitmap = rm.GetObject("_5")
        Friend ReadOnly Property _6 As System.Drawing.Bitmap = rm.GetObject("_6")
        Friend ReadOnly Property _12 As System.Drawing.Bitmap = rm.GetObject("_12")
        Friend ReadOnly Property _9 As System.Drawing.Bitmap = rm.GetObject("_9")
    End Module
End Namespace
