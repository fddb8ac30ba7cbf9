' Stand-in for the CorelDRAW object model: the document with its one page and layer, units, selection, undo and clicks.

Namespace CorelDRAW

    Public Class Document
        Friend App As Application
        Friend Selection As New List(Of Shape)
        Friend Clicks As New Queue(Of Double())
        Friend NextId As Integer = 1
        Private ReadOnly Snapshots As New List(Of XElement)
        Private Depth As Integer

        Public ReadOnly Property Rulers As New Rulers
        Public ReadOnly Property Pages As New Pages
        Public Property ReferencePoint As cdrReferencePoint = cdrReferencePoint.cdrBottomLeft
        ''' <summary>Unit of every coordinate and length passed to or returned by the object model; starts as the ruler unit.</summary>
        Public Property Unit As cdrUnit = cdrUnit.cdrMillimeter

        Friend Sub New(app As Application)
            Me.App = app
            Pages.List.Add(New Page(Me))
        End Sub

        Public ReadOnly Property ActivePage As Page
            Get
                Return Pages(1)
            End Get
        End Property

        Public ReadOnly Property ActiveLayer As Layer
            Get
                Return ActivePage.ActiveLayer
            End Get
        End Property

        Friend Function ToMM(v As Double) As Double
            Return v * Geo.MmPer(Unit)
        End Function

        Friend Function FromMM(v As Double) As Double
            Return v / Geo.MmPer(Unit)
        End Function

        ''' <summary>Converts value from fromUnit into the document unit.</summary>
        Public Function ToUnits(value As Double, fromUnit As cdrUnit) As Double
            Return value * Geo.MmPer(fromUnit) / Geo.MmPer(Unit)
        End Function

        Public Sub BeginCommandGroup(Optional name As String = "")
            If Depth = 0 Then Snapshots.Add(DrawingFile.Snapshot(Me))
            Depth += 1
        End Sub

        Public Sub EndCommandGroup()
            Depth = Math.Max(0, Depth - 1)
            App.Save()
        End Sub

        ''' <summary>Restores the drawing as it was before the last command group (levels groups back).</summary>
        Public Sub Undo(Optional levels As Integer = 1)
            For i = 1 To Math.Min(levels, Snapshots.Count)
                Dim s = Snapshots(Snapshots.Count - 1)
                Snapshots.RemoveAt(Snapshots.Count - 1)
                DrawingFile.Restore(Me, s)
            Next
            Depth = 0
            App.Save()
        End Sub

        ''' <summary>Answers the next click of the drawing file's queue: 1 when it went through, 0 (cancelled) when the queue is empty.</summary>
        Public Function GetUserClick(ByRef x As Double, ByRef y As Double, ByRef shift As Integer, Optional timeOut As Integer = 10,
                                     Optional snap As Boolean = False, Optional cursorShape As cdrCursorShape = cdrCursorShape.cdrCursorPick) As Integer
            If Clicks.Count = 0 Then Return 0
            Dim c = Clicks.Dequeue()
            x = FromMM(c(0)) : y = FromMM(c(1)) : shift = CInt(c(2))
            Return 1
        End Function

        ''' <summary>A new selection-kind shape over the current selection.</summary>
        Friend Function SelectionShape() As Shape
            Return New Shape(Me, cdrShapeType.cdrSelectionShape)
        End Function

        ''' <summary>Every shape on the layers, nested ones included.</summary>
        Friend Iterator Function AllShapes() As IEnumerable(Of Shape)
            For Each l In ActivePage.Layers.List
                For Each s In l.Items
                    For Each d In s.SelfAndDescendants() : Yield d : Next
                Next
            Next
        End Function

        ''' <summary>An export of the selection (cdrSelection) or the layer's shapes as a width x height bitmap, written by Finish.</summary>
        Public Function ExportBitmap(fileName As String, filter As cdrFilter, Optional range As cdrExportRange = cdrExportRange.cdrCurrentPage,
                                     Optional imageType As cdrImageType = cdrImageType.cdrRGBColorImage, Optional width As Integer = 0, Optional height As Integer = 0,
                                     Optional resolutionX As Integer = 72, Optional resolutionY As Integer = 72,
                                     Optional antiAliasingType As cdrAntiAliasingType = cdrAntiAliasingType.cdrNormalAntiAliasing, Optional dithered As Boolean = False,
                                     Optional transparent As Boolean = False, Optional useColorProfile As Boolean = True, Optional maintainLayers As Boolean = False,
                                     Optional compression As cdrCompressionType = cdrCompressionType.cdrCompressionNone,
                                     Optional paletteOptions As StructPaletteOptions = Nothing, Optional findArea As Object = Nothing) As ExportFilter
            Return New ExportFilter(Me, If(range = cdrExportRange.cdrSelection, Selection, ActiveLayer.Items).ToList(), fileName, width, height)
        End Function

        ''' <summary>The drawing file's name (a new document: Graphic1).</summary>
        Public ReadOnly Property Name As String
            Get
                Return If(String.IsNullOrEmpty(App.DrawingPath), "Graphic1", IO.Path.GetFileName(App.DrawingPath))
            End Get
        End Property

        Public ReadOnly Property SelectionInfo As SelectionInformation
            Get
                Return New SelectionInformation(Me)
            End Get
        End Property
    End Class

    Public Class Rulers
        Public Property HUnits As cdrUnit = cdrUnit.cdrMillimeter
    End Class

    Public Class Pages
        Friend List As New List(Of Page)

        Public ReadOnly Property Count As Integer
            Get
                Return List.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(index As Integer) As Page
            Get
                Return List(index - 1)
            End Get
        End Property
    End Class

    Public Class Page
        Friend Doc As Document
        Public ReadOnly Property Layers As New Layers

        Friend Sub New(d As Document)
            Doc = d
            Layers.List.Add(New Layer(d, "Layer 1"))
        End Sub

        Public ReadOnly Property ActiveLayer As Layer
            Get
                Return Layers(1)
            End Get
        End Property

        ''' <summary>The shapes of all layers, topmost first.</summary>
        Public ReadOnly Property Shapes As ShapeRange
            Get
                Return New ShapeRange(Layers.List.SelectMany(Function(l) l.Items).Reverse())
            End Get
        End Property

        ''' <summary>
        ''' Selects every shape whose outline lies within the hot area of the point, or whose area holds it
        ''' (filled shapes, or any with selectUnfilled); the topmost one becomes the ActiveShape.
        ''' Returns the selection as a selection-kind shape.
        ''' </summary>
        Public Function SelectShapesAtPoint(x As Double, y As Double, Optional selectUnfilled As Boolean = False, Optional hotArea As Double = -1) As Shape
            Dim px = Doc.ToMM(x), py = Doc.ToMM(y), hot = If(hotArea < 0, Shape.DefaultHotArea, Doc.ToMM(hotArea))
            Doc.Selection.Clear()
            For Each s In Layers.List.SelectMany(Function(l) l.Items)
                If s.Leaves().Any(Function(l) Geo.DistanceTo(l.Paths, px, py) <= hot OrElse
                        ((selectUnfilled OrElse l.FillType <> cdrFillType.cdrNoFill) AndAlso Geo.Inside(l.Paths, px, py))) Then Doc.Selection.Add(s)
            Next
            Return Doc.SelectionShape()
        End Function

        ''' <summary>
        ''' Selects the top-level shapes whose bounding box lies inside the rectangle, or touches it when
        ''' touching is set; returns the selection as a selection-kind shape.
        ''' </summary>
        Public Function SelectShapesFromRectangle(x1 As Double, y1 As Double, x2 As Double, y2 As Double, Optional touching As Boolean = False) As Shape
            Dim l = Doc.ToMM(Math.Min(x1, x2)), r = Doc.ToMM(Math.Max(x1, x2)), b = Doc.ToMM(Math.Min(y1, y2)), t = Doc.ToMM(Math.Max(y1, y2))
            Doc.Selection.Clear()
            For Each s In Layers.List.SelectMany(Function(ly) ly.Items)
                Dim bb = s.Bounds()
                If If(touching, bb(0) <= r AndAlso bb(2) >= l AndAlso bb(1) <= t AndAlso bb(3) >= b,
                      bb(0) >= l AndAlso bb(2) <= r AndAlso bb(1) >= b AndAlso bb(3) <= t) Then Doc.Selection.Add(s)
            Next
            Return Doc.SelectionShape()
        End Function

        Public Function FindShapes(Optional name As String = Nothing, Optional type As cdrShapeType = cdrShapeType.cdrNoShape,
                                   Optional recursive As Boolean = True, Optional query As String = Nothing) As ShapeRange
            Return Shapes.FindShapes(name, type, recursive, query)
        End Function
    End Class

    Public Class Layers
        Friend List As New List(Of Layer)

        Public ReadOnly Property Count As Integer
            Get
                Return List.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(index As Integer) As Layer
            Get
                Return List(index - 1)
            End Get
        End Property
    End Class

    Public Class Layer
        Friend Doc As Document
        ''' <summary>Shapes in z-order, bottom first.</summary>
        Friend Items As New List(Of Shape)
        Public Property Name As String

        Friend Sub New(d As Document, name As String)
            Doc = d : Me.Name = name
        End Sub

        ''' <summary>The layer's shapes, topmost first.</summary>
        Public ReadOnly Property Shapes As ShapeRange
            Get
                Return New ShapeRange(Enumerable.Reverse(Items))
            End Get
        End Property

        Private Function Add(kind As cdrShapeType, p As PPath) As Shape
            Dim s As New Shape(Doc, kind)
            s.Paths.Add(p)
            s.Container = Items
            Items.Add(s)
            Doc.Selection.Clear() : Doc.Selection.Add(s)
            Return s
        End Function

        ''' <summary>A full ellipse about (cx, cy); radius2 = 0 makes a circle. Its nodes start at startAngle.</summary>
        Public Function CreateEllipse2(centerX As Double, centerY As Double, radius1 As Double, Optional radius2 As Double = 0,
                                       Optional startAngle As Double = 90, Optional endAngle As Double = 90, Optional pie As Boolean = False) As Shape
            Dim rx = Doc.ToMM(radius1), ry = If(radius2 = 0, rx, Doc.ToMM(radius2))
            Return Add(cdrShapeType.cdrEllipseShape, Geo.EllipsePath(Doc.ToMM(centerX), Doc.ToMM(centerY), rx, ry, startAngle))
        End Function

        ''' <summary>A rectangle with its bottom-left corner at (x, y); corner radii are not modelled.</summary>
        Public Function CreateRectangle2(x As Double, y As Double, width As Double, height As Double, Optional radiusUL As Double = 0,
                                         Optional radiusUR As Double = 0, Optional radiusLR As Double = 0, Optional radiusLL As Double = 0) As Shape
            Dim x0 = Doc.ToMM(Math.Min(x, x + width)), y0 = Doc.ToMM(Math.Min(y, y + height))
            Return Add(cdrShapeType.cdrRectangleShape, Geo.RectPath(x0, y0, Doc.ToMM(Math.Abs(width)), Doc.ToMM(Math.Abs(height))))
        End Function

        Public Function CreateLineSegment(startX As Double, startY As Double, endX As Double, endY As Double) As Shape
            Dim p As New PPath
            p.Nodes.Add(New PNode(Doc.ToMM(startX), Doc.ToMM(startY)))
            p.Nodes.Add(New PNode(Doc.ToMM(endX), Doc.ToMM(endY)))
            Return Add(cdrShapeType.cdrCurveShape, p)
        End Function

        ''' <summary>The first shape of the layer (nested ones too when recursive) with the name, type and static id asked.</summary>
        Public Function FindShape(Optional name As String = Nothing, Optional type As cdrShapeType = cdrShapeType.cdrNoShape,
                                  Optional staticID As Integer = 0, Optional recursive As Boolean = True, Optional query As String = Nothing) As Shape
            Return Shapes.FindShapes(name, type, recursive, query).FirstOrDefault(Function(s) staticID = 0 OrElse s.StaticID = staticID)
        End Function

        ''' <summary>A curve shape with a copy of the curve's subpaths.</summary>
        Public Function CreateCurve(source As Curve) As Shape
            Dim paths = Geo.ClonePaths(source.Sh.Paths)
            Dim s = Add(cdrShapeType.cdrCurveShape, paths(0))
            s.Paths.AddRange(paths.Skip(1))
            Return s
        End Function

        ''' <summary>
        ''' A one-line text, black, no outline. Its box is size points high from the baseline bottom and 0.6 of that wide per
        ''' character; left is its left edge, centre or right edge as the alignment says.
        ''' </summary>
        Public Function CreateArtisticText(left As Double, bottom As Double, text As String, Optional languageID As Integer = 0,
                                           Optional charSet As Integer = 0, Optional font As String = "", Optional size As Single = 24,
                                           Optional bold As cdrTriState = cdrTriState.cdrUndefined, Optional italic As cdrTriState = cdrTriState.cdrUndefined,
                                           Optional underline As Integer = 0, Optional alignment As cdrAlignment = cdrAlignment.cdrLeftAlignment) As Shape
            Dim h = size * Geo.MmPer(cdrUnit.cdrPoint), w = h * 0.6 * Math.Max(1, text.Length)
            Dim x = Doc.ToMM(left) - If(alignment = cdrAlignment.cdrCenterAlignment, w / 2, If(alignment = cdrAlignment.cdrRightAlignment, w, 0))
            Dim s = Add(cdrShapeType.cdrTextShape, Geo.RectPath(x, Doc.ToMM(bottom), w, h))
            s.TextContent = text
            s.FillType = cdrFillType.cdrUniformFill : s.OutlineOn = False
            Return s
        End Function

        Public Property Visible As Boolean = True
        Public Property Editable As Boolean = True

        ''' <summary>
        ''' A symmetric (Archimedean) spiral curve from the centre of the box out to its edge in the number of turns,
        ''' counterclockwise, one curve node per quarter turn; growth only shapes logarithmic spirals, which src never asks for.
        ''' </summary>
        Public Function CreateSpiral(x1 As Double, y1 As Double, x2 As Double, y2 As Double, revolutions As Integer,
                                     Optional spiralType As cdrSpiralType = cdrSpiralType.cdrSymmetricSpiral, Optional growthRate As Integer = 100) As Shape
            Dim cx = Doc.ToMM((x1 + x2) / 2), cy = Doc.ToMM((y1 + y2) / 2), rx = Doc.ToMM(Math.Abs(x2 - x1) / 2), ry = Doc.ToMM(Math.Abs(y2 - y1) / 2)
            Dim full = 2 * Math.PI * Math.Max(1, revolutions), h = 4 / 3 * Math.Tan(Math.PI / 8)
            ' point and derivative (per radian) of r = theta / full at angle t
            Dim px = Function(t As Double) cx + rx * t / full * Math.Cos(t), py = Function(t As Double) cy + ry * t / full * Math.Sin(t)
            Dim dx = Function(t As Double) rx / full * (Math.Cos(t) - t * Math.Sin(t)), dy = Function(t As Double) ry / full * (Math.Sin(t) + t * Math.Cos(t))
            Dim p As New PPath
            p.Nodes.Add(New PNode(cx, cy))
            For k = 1 To CInt(full / (Math.PI / 2))
                Dim a = (k - 1) * Math.PI / 2, b = k * Math.PI / 2
                p.Nodes.Add(New PNode(px(b), py(b)) With {.IsCurve = True, .Kind = If(b >= full - 0.000001, cdrNodeType.cdrCuspNode, cdrNodeType.cdrSmoothNode),
                    .C1X = px(a) + h * dx(a), .C1Y = py(a) + h * dy(a), .C2X = px(b) - h * dx(b), .C2Y = py(b) - h * dy(b)})
            Next
            Return Add(cdrShapeType.cdrCurveShape, p)
        End Function
    End Class

    Public Class SelectionInformation
        Private ReadOnly Doc As Document

        Friend Sub New(d As Document)
            Doc = d
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return Doc.Selection.Count
            End Get
        End Property
    End Class

End Namespace
