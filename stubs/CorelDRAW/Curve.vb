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

        ''' <summary>Adds a node at the offset (a curve segment is split there into two with the same shape) and returns it.</summary>
        Public Function AddNodeAt(offset As Double, Optional offsetType As cdrSegmentOffsetType = cdrSegmentOffsetType.cdrRelativeSegmentOffset) As Node
            Dim d = OffsetMM(offset, offsetType), acc As Double
            For i = 0 To P.SegCount - 1
                Dim l = P.SegLength(i)
                If acc + l < d AndAlso i < P.SegCount - 1 Then acc += l : Continue For
                Dim a = P.Nodes(i), b = P.Nodes((i + 1) Mod P.Nodes.Count)
                Dim t = If(l = 0, 0, Math.Max(0, Math.Min(1, (d - acc) / l)))
                Dim n As PNode
                If Not b.IsCurve Then
                    n = New PNode(a.X + t * (b.X - a.X), a.Y + t * (b.Y - a.Y))
                Else
                    ' the parameter from the length along the flattened pieces, then de Casteljau there
                    Dim pts = P.SegPoints(i), q As New Clipper2Lib.PointD(a.X, a.Y), run As Double, k As Integer
                    For k = 0 To pts.Count - 1
                        Dim pl = Geo.Dist(q, pts(k))
                        If run + pl >= t * l Then Exit For
                        run += pl : q = pts(k)
                    Next
                    Dim pk = Math.Min(k, pts.Count - 1), seg = Geo.Dist(q, pts(pk))
                    t = (pk + If(seg = 0, 0, (t * l - run) / seg)) / pts.Count
                    Dim l01x = a.X + t * (b.C1X - a.X), l01y = a.Y + t * (b.C1Y - a.Y)
                    Dim l12x = b.C1X + t * (b.C2X - b.C1X), l12y = b.C1Y + t * (b.C2Y - b.C1Y)
                    Dim l23x = b.C2X + t * (b.X - b.C2X), l23y = b.C2Y + t * (b.Y - b.C2Y)
                    Dim r0x = l01x + t * (l12x - l01x), r0y = l01y + t * (l12y - l01y)
                    Dim r1x = l12x + t * (l23x - l12x), r1y = l12y + t * (l23y - l12y)
                    n = New PNode(r0x + t * (r1x - r0x), r0y + t * (r1y - r0y)) With {.IsCurve = True, .C1X = l01x, .C1Y = l01y, .C2X = r0x, .C2Y = r0y}
                    b.C1X = r1x : b.C1Y = r1y : b.C2X = l23x : b.C2Y = l23y
                End If
                P.Nodes.Insert(i + 1, n)
                Return New Node(Sh, P, i + 1)
            Next
            Return Nothing
        End Function

        ''' <summary>A copy of the subpath as a curve of its own (placed with Layer.CreateCurve).</summary>
        Public Function GetCopy() As Curve
            Dim s As New Shape(Sh.Doc, cdrShapeType.cdrCurveShape)
            s.Paths.Add(P.Clone())
            Return New Curve(s)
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

        ''' <summary>
        ''' Breaks each node's subpath at the node: a closed subpath opens there, an open one splits in two
        ''' there (the node ends the first part and starts the second); the parts stay in the same curve.
        ''' </summary>
        Public Sub BreakApart()
            For Each g In Items.GroupBy(Function(n) n.P).ToList()
                Dim p = g.Key, sh = g.First().Sh
                Dim idx = g.Select(Function(n) n.I).Distinct().OrderByDescending(Function(i) i).ToList()
                If p.Closed Then
                    Dim k = idx(0), cnt = p.Nodes.Count, last = p.Nodes(k).Clone()
                    p.Nodes = p.Nodes.Skip(k).Concat(p.Nodes.Take(k)).ToList()
                    p.Nodes.Add(last)
                    p.Closed = False
                    idx = idx.Skip(1).Select(Function(j) j + cnt - k).ToList()
                End If
                For Each j In idx
                    If j <= 0 OrElse j >= p.Nodes.Count - 1 Then Continue For
                    Dim q As New PPath
                    q.Nodes.Add(p.Nodes(j).Clone())
                    q.Nodes(0).IsCurve = False
                    q.Nodes.AddRange(p.Nodes.Skip(j + 1))
                    p.Nodes.RemoveRange(j + 1, p.Nodes.Count - j - 1)
                    sh.Paths.Insert(sh.Paths.IndexOf(p) + 1, q)
                Next
            Next
        End Sub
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
