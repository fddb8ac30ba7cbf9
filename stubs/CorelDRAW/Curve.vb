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

        ''' <summary>A curve of its own holding a copy of this subpath (on no layer; Layer.CreateCurve places it).</summary>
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
        ''' Each node of the range becomes a smooth node: the segments at it become cubic curves whose handles follow the
        ''' Catmull-Rom tangent (neighbour to neighbour) scaled by smoothness/100; the nodes stay in place (0: no change).
        ''' </summary>
        Public Sub Smoothen(smoothness As Integer)
            Dim k = Math.Min(smoothness, 100) / 100.0
            If k <= 0 Then Return
            For Each grp In Items.GroupBy(Function(n) n.P)
                Dim p = grp.Key, cnt = p.Nodes.Count
                Dim tx(cnt - 1), ty(cnt - 1) As Double, sel(cnt - 1) As Boolean
                For Each n In grp
                    Dim a = p.Nodes(If(n.I > 0, n.I - 1, If(p.Closed, cnt - 1, 0))), b = p.Nodes(If(n.I < cnt - 1, n.I + 1, If(p.Closed, 0, cnt - 1)))
                    sel(n.I) = True : tx(n.I) = (b.X - a.X) / 2 * k : ty(n.I) = (b.Y - a.Y) / 2 * k
                Next
                For j = If(p.Closed, 0, 1) To cnt - 1
                    Dim i = (j - 1 + cnt) Mod cnt, a = p.Nodes(i), b = p.Nodes(j)
                    If Not sel(i) AndAlso Not sel(j) Then Continue For
                    If Not b.IsCurve Then b.C1X = a.X : b.C1Y = a.Y : b.C2X = b.X : b.C2Y = b.Y : b.IsCurve = True
                    If sel(i) Then b.C1X = a.X + tx(i) / 3 : b.C1Y = a.Y + ty(i) / 3
                    If sel(j) Then b.C2X = b.X - tx(j) / 3 : b.C2Y = b.Y - ty(j) / 3
                Next
                For Each n In grp : p.Nodes(n.I).Kind = cdrNodeType.cdrSmoothNode : Next
            Next
        End Sub

        ''' <summary>
        ''' Breaks the subpaths at the nodes of the range: a closed subpath opens at them into pieces from one break node to
        ''' the next, an open one is cut at them; the pieces stay subpaths of the same curve.
        ''' </summary>
        Public Sub BreakApart()
            For Each grp In Items.GroupBy(Function(n) n.P)
                Dim p = grp.Key, cnt = p.Nodes.Count, sh = grp.First().Sh
                Dim cuts = grp.Select(Function(n) n.I).Where(Function(i) p.Closed OrElse (i > 0 AndAlso i < cnt - 1)).Distinct().OrderBy(Function(i) i).ToList()
                If cuts.Count = 0 Then Continue For
                If Not p.Closed Then cuts.Insert(0, 0) : cuts.Add(cnt - 1)
                Dim pieces As New List(Of PPath)
                For c = 0 To If(p.Closed, cuts.Count - 1, cuts.Count - 2)
                    Dim s = cuts(c), e = If(c + 1 < cuts.Count, cuts(c + 1), cuts(0) + cnt)
                    Dim q As New PPath
                    For i = s To e : q.Nodes.Add(p.Nodes(i Mod cnt).Clone()) : Next
                    q.Nodes(0).IsCurve = False
                    pieces.Add(q)
                Next
                Dim at = sh.Paths.IndexOf(p)
                sh.Paths.RemoveAt(at)
                sh.Paths.InsertRange(at, pieces)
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
