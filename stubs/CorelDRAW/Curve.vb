' Stand-in for the CorelDRAW object model: curves, subpaths, nodes and segments as views on a shape's paths.

Namespace CorelDRAW

    ''' <summary>A 1-based read-only list the collections below share.</summary>
    Public MustInherit Class ItemList(Of T)
        Implements IEnumerable(Of T)

        Friend Items As New List(Of T)

        Public ReadOnly Property Count As Integer
            Get
                Return Items.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(index As Integer) As T
            Get
                Return Items(index - 1)
            End Get
        End Property

        Public Function GetEnumerator() As IEnumerator(Of T) Implements IEnumerable(Of T).GetEnumerator
            Return Items.GetEnumerator()
        End Function

        Private Function GetEnumerator1() As IEnumerator Implements IEnumerable.GetEnumerator
            Return GetEnumerator()
        End Function
    End Class

    Public Class Curve
        Friend Sh As Shape

        Friend Sub New(s As Shape)
            Sh = s
        End Sub

        Public ReadOnly Property SubPaths As SubPaths
            Get
                Return New SubPaths(Sh.Paths.Select(Function(p) New SubPath(Sh, p)))
            End Get
        End Property

        Public ReadOnly Property Nodes As Nodes
            Get
                Return New Nodes(SubPaths.SelectMany(Function(sp) sp.Nodes))
            End Get
        End Property

        Public ReadOnly Property Segments As Segments
            Get
                Return New Segments(SubPaths.SelectMany(Function(sp) sp.Segments))
            End Get
        End Property

        ''' <summary>True when every subpath is closed; setting opens or closes every subpath.</summary>
        Public Property Closed As Boolean
            Get
                Return Sh.Paths.Count > 0 AndAlso Sh.Paths.All(Function(p) p.Closed)
            End Get
            Set(value As Boolean)
                For Each sp In SubPaths : sp.Closed = value : Next
            End Set
        End Property

        Public ReadOnly Property Length As Double
            Get
                Return Sh.Doc.FromMM(Sh.Paths.Sum(Function(p) p.Length()))
            End Get
        End Property

        ''' <summary>On the margin within the hot area of the curve, else inside by even-odd over the closed subpaths, else outside.</summary>
        Public Function IsOnCurve(x As Double, y As Double, Optional hotArea As Double = -1) As cdrPositionOfPointOverShape
            Dim px = Sh.Doc.ToMM(x), py = Sh.Doc.ToMM(y), hot = If(hotArea < 0, Shape.DefaultHotArea, Sh.Doc.ToMM(hotArea))
            If Geo.DistanceTo(Sh.Paths, px, py) <= hot Then Return cdrPositionOfPointOverShape.cdrOnMarginOfShape
            Return If(Geo.Inside(Sh.Paths, px, py), cdrPositionOfPointOverShape.cdrInsideShape, cdrPositionOfPointOverShape.cdrOutsideShape)
        End Function

        ''' <summary>The segment nearest the point within the hot area (Nothing when none); segmentOffset is 0..1 along it.</summary>
        Public Function FindSegmentAtPoint(x As Double, y As Double, ByRef segmentOffset As Double, Optional hotArea As Double = -1) As Segment
            Dim px = Sh.Doc.ToMM(x), py = Sh.Doc.ToMM(y), best As Segment = Nothing
            Dim bestD = If(hotArea < 0, Shape.DefaultHotArea, Sh.Doc.ToMM(hotArea))
            For Each p In Sh.Paths
                For i = 0 To p.SegCount - 1
                    Dim pts = p.SegPoints(i), acc As Double = 0, total = p.SegLength(i)
                    pts.Insert(0, New Clipper2Lib.PointD(p.Nodes(i).X, p.Nodes(i).Y))
                    For k = 1 To pts.Count - 1
                        Dim a = pts(k - 1), dx = pts(k).x - a.x, dy = pts(k).y - a.y, l = Math.Sqrt(dx * dx + dy * dy)
                        Dim t = If(l = 0, 0, Math.Max(0, Math.Min(1, ((px - a.x) * dx + (py - a.y) * dy) / (l * l))))
                        Dim d = Math.Sqrt((a.x + t * dx - px) ^ 2 + (a.y + t * dy - py) ^ 2)
                        If d <= bestD Then
                            bestD = d : best = New Segment(Sh, p, i)
                            segmentOffset = If(total = 0, 0, (acc + t * l) / total)
                        End If
                        acc += l
                    Next
                Next
            Next
            Return best
        End Function
    End Class

    Public Class SubPaths
        Inherits ItemList(Of SubPath)

        Friend Sub New(list As IEnumerable(Of SubPath))
            Items.AddRange(list)
        End Sub
    End Class

    Public Class SubPath
        Friend Sh As Shape
        Friend P As PPath

        Friend Sub New(s As Shape, p As PPath)
            Sh = s : Me.P = p
        End Sub

        Public ReadOnly Property Index As Integer
            Get
                Return Sh.Paths.IndexOf(P) + 1
            End Get
        End Property

        Public ReadOnly Property Length As Double
            Get
                Return Sh.Doc.FromMM(P.Length())
            End Get
        End Property

        ''' <summary>Setting False removes the closing segment; True closes it with a line.</summary>
        Public Property Closed As Boolean
            Get
                Return P.Closed
            End Get
            Set(value As Boolean)
                If value AndAlso Not P.Closed Then P.Nodes(0).IsCurve = False
                P.Closed = value
            End Set
        End Property

        Public ReadOnly Property Nodes As Nodes
            Get
                Return New Nodes(Enumerable.Range(0, P.Nodes.Count).Select(Function(i) New Node(Sh, P, i)))
            End Get
        End Property

        Public ReadOnly Property Segments As Segments
            Get
                Return New Segments(Enumerable.Range(0, P.SegCount).Select(Function(i) New Segment(Sh, P, i)))
            End Get
        End Property

        Public ReadOnly Property StartNode As Node
            Get
                Return New Node(Sh, P, 0)
            End Get
        End Property

        Public ReadOnly Property EndNode As Node
            Get
                Return New Node(Sh, P, P.Nodes.Count - 1)
            End Get
        End Property

        ''' <summary>Offset in mm from the start: relative = 0..1 of the length, absolute = length in document units.</summary>
        Private Function OffsetMM(offset As Double, offsetType As cdrSegmentOffsetType) As Double
            If offsetType = cdrSegmentOffsetType.cdrAbsoluteSegmentOffset Then Return Sh.Doc.ToMM(offset)
            Return offset * P.Length()
        End Function

        Public Sub GetPointPositionAt(ByRef x As Double, ByRef y As Double, Optional offset As Double = 0.5,
                                      Optional offsetType As cdrSegmentOffsetType = cdrSegmentOffsetType.cdrRelativeSegmentOffset)
            Dim px, py, a As Double
            Geo.PointAt(P.Flatten(), OffsetMM(offset, offsetType), px, py, a)
            x = Sh.Doc.FromMM(px) : y = Sh.Doc.FromMM(py)
        End Sub

        ''' <summary>Angle in degrees (0..360) of the normal at the offset: the tangent angle + 90.</summary>
        Public Function GetPerpendicularAt(Optional offset As Double = 0.5,
                                           Optional offsetType As cdrSegmentOffsetType = cdrSegmentOffsetType.cdrRelativeSegmentOffset) As Double
            Dim px, py, a As Double
            Geo.PointAt(P.Flatten(), OffsetMM(offset, offsetType), px, py, a)
            Return ((a + 90) Mod 360 + 360) Mod 360
        End Function

        ''' <summary>Crossings with the other subpath, ordered along this one; Offset as offsetType.</summary>
        Public Function GetIntersections(target As SubPath, Optional offsetType As cdrSegmentOffsetType = cdrSegmentOffsetType.cdrAbsoluteSegmentOffset) As CrossPoints
            Dim len = P.Length(), d = Sh.Doc
            Return New CrossPoints(Geo.Crossings(P.Flatten(), target.P.Flatten()).Select(
                Function(c) New CrossPoint(d.FromMM(c(0)), d.FromMM(c(1)),
                                           If(offsetType = cdrSegmentOffsetType.cdrAbsoluteSegmentOffset, d.FromMM(c(2)), If(len = 0, 0, c(2) / len)))))
        End Function
    End Class

    Public Class Nodes
        Inherits ItemList(Of Node)

        Friend Sub New(list As IEnumerable(Of Node))
            Items.AddRange(list)
        End Sub

        Public Function All() As NodeRange
            Dim r As New NodeRange()
            r.Items.AddRange(Items)
            Return r
        End Function
    End Class

    Public Class NodeRange
        Inherits ItemList(Of Node)

        Public Sub Add(node As Node)
            Items.Add(node)
        End Sub

        Public ReadOnly Property FirstNode As Node
            Get
                Return Items.FirstOrDefault()
            End Get
        End Property

        Public ReadOnly Property LastNode As Node
            Get
                Return Items.LastOrDefault()
            End Get
        End Property
    End Class

    ''' <summary>A node: a view on node I of a subpath.</summary>
    Public Class Node
        Friend Sh As Shape
        Friend P As PPath
        Friend I As Integer

        Friend Sub New(s As Shape, p As PPath, i As Integer)
            Sh = s : Me.P = p : Me.I = i
        End Sub

        Public ReadOnly Property PositionX As Double
            Get
                Return Sh.Doc.FromMM(P.Nodes(I).X)
            End Get
        End Property

        Public ReadOnly Property PositionY As Double
            Get
                Return Sh.Doc.FromMM(P.Nodes(I).Y)
            End Get
        End Property

        Public ReadOnly Property Type As cdrNodeType
            Get
                Return P.Nodes(I).Kind
            End Get
        End Property

        ''' <summary>1-based index over all subpaths of the curve.</summary>
        Public ReadOnly Property AbsoluteIndex As Integer
            Get
                Return Sh.Paths.TakeWhile(Function(q) q IsNot P).Sum(Function(q) q.Nodes.Count) + I + 1
            End Get
        End Property

        Public ReadOnly Property SubPath As SubPath
            Get
                Return New SubPath(Sh, P)
            End Get
        End Property

        ''' <summary>The following node (wrapping on a closed subpath; Nothing at the end of an open one).</summary>
        Public ReadOnly Property [Next] As Node
            Get
                If I + 1 < P.Nodes.Count Then Return New Node(Sh, P, I + 1)
                Return If(P.Closed, New Node(Sh, P, 0), Nothing)
            End Get
        End Property

        Public ReadOnly Property Previous As Node
            Get
                If I > 0 Then Return New Node(Sh, P, I - 1)
                Return If(P.Closed, New Node(Sh, P, P.Nodes.Count - 1), Nothing)
            End Get
        End Property
    End Class

    Public Class Segments
        Inherits ItemList(Of Segment)

        Friend Sub New(list As IEnumerable(Of Segment))
            Items.AddRange(list)
        End Sub
    End Class

    ''' <summary>A segment: from node I to the next node of the subpath.</summary>
    Public Class Segment
        Friend Sh As Shape
        Friend P As PPath
        Friend I As Integer

        Friend Sub New(s As Shape, p As PPath, i As Integer)
            Sh = s : Me.P = p : Me.I = i
        End Sub

        Public ReadOnly Property Type As cdrSegmentType
            Get
                Return If(P.Nodes((I + 1) Mod P.Nodes.Count).IsCurve, cdrSegmentType.cdrCurveSegment, cdrSegmentType.cdrLineSegment)
            End Get
        End Property

        Public ReadOnly Property Length As Double
            Get
                Return Sh.Doc.FromMM(P.SegLength(I))
            End Get
        End Property

        ''' <summary>The following segment (wrapping on a closed subpath; Nothing after the last of an open one).</summary>
        Public ReadOnly Property [Next] As Segment
            Get
                If I + 1 < P.SegCount Then Return New Segment(Sh, P, I + 1)
                Return If(P.Closed, New Segment(Sh, P, 0), Nothing)
            End Get
        End Property

        Public ReadOnly Property StartNode As Node
            Get
                Return New Node(Sh, P, I)
            End Get
        End Property

        Public ReadOnly Property EndNode As Node
            Get
                Return New Node(Sh, P, (I + 1) Mod P.Nodes.Count)
            End Get
        End Property
    End Class

    Public Class CrossPoints
        Inherits ItemList(Of CrossPoint)

        Friend Sub New(list As IEnumerable(Of CrossPoint))
            Items.AddRange(list)
        End Sub
    End Class

    Public Class CrossPoint
        Public ReadOnly Property PositionX As Double
        Public ReadOnly Property PositionY As Double
        ''' <summary>Distance along the subpath (document units) or 0..1 of its length, as asked.</summary>
        Public ReadOnly Property Offset As Double

        Friend Sub New(x As Double, y As Double, offset As Double)
            PositionX = x : PositionY = y : Me.Offset = offset
        End Sub
    End Class

End Namespace
