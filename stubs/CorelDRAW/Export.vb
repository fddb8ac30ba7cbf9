' Stand-in for the CorelDRAW object model: bitmap export (a plain rendering of the shapes' fills).
Imports System.Drawing
Imports System.Drawing.Drawing2D

Namespace CorelDRAW

    ''' <summary>Palette settings of a paletted export; kept, not applied (the plain fills give few colours).</summary>
    Public Class StructPaletteOptions
        Public Property PaletteType As cdrImagePaletteType
        Public Property DitherType As cdrDitherType
        Public Property NumColors As Integer = 256
        Public Property Smoothing As Integer
    End Class

    ''' <summary>A bitmap export under way: Finish paints and writes it.</summary>
    Public Class ExportFilter
        Private ReadOnly Doc As Document, Shapes As List(Of Shape), FileName As String, W As Integer, H As Integer

        Friend Sub New(d As Document, shapes As List(Of Shape), fileName As String, width As Integer, height As Integer)
            Doc = d : Me.Shapes = shapes : Me.FileName = fileName : W = width : H = height
        End Sub

        ''' <summary>
        ''' Paints each shape's fill (uniform colour; a fountain as its start colour; closed subpaths, even-odd) on white,
        ''' bottom first, without anti-aliasing, the shapes' bounding box filling the bitmap; writes it as a BMP.
        ''' </summary>
        Public Sub Finish()
            Dim leaves = Shapes.SelectMany(Function(s) s.Leaves()).ToList()
            Dim b As Double() = Nothing
            For Each s In Shapes
                Dim sb = s.Bounds()
                b = Geo.Grow(b, sb(0), sb(1), sb(2), sb(3))
            Next
            Dim sx = W / (b(2) - b(0)), sy = H / (b(3) - b(1))
            Using bmp As New Bitmap(W, H), g = Graphics.FromImage(bmp)
                g.Clear(Drawing.Color.White)
                For Each l In Doc.AllShapes().Where(Function(q) leaves.Contains(q) AndAlso q.FillType <> cdrFillType.cdrNoFill)
                    Dim rgb = If(l.FillType = cdrFillType.cdrFountainFill, l.FStart, l.FillRGB)
                    Using gp As New GraphicsPath(FillMode.Alternate), br As New SolidBrush(Drawing.Color.FromArgb(rgb(0), rgb(1), rgb(2)))
                        For Each p In l.Paths.Where(Function(q) q.Closed)
                            gp.AddPolygon(p.Flatten().Select(Function(pt) New PointF(CSng((pt.x - b(0)) * sx), CSng((b(3) - pt.y) * sy))).ToArray())
                        Next
                        g.FillPath(br, gp)
                    End Using
                Next
                bmp.Save(FileName, Imaging.ImageFormat.Bmp)
            End Using
        End Sub
    End Class

End Namespace
