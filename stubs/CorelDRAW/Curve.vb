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

        ''' <summary>A curve of its own (on a shape that is in no layer) holding the paths.</summary>
        Friend Shared Function Detached(d As Document, paths As List(Of PPath)) As Curve
            Return New Curve(New Shape(d, cdrShapeType.cdrCurveShape) With {.Paths = paths})
        End Function

        ''' <summary>The selected nodes (the drawing file's node selection).</summary>
        Public ReadOnly Property Selection As NodeRange
            Get
                Dim r As New NodeRange()
                r.Items.AddRange(Nodes.Where(Function(n) n.P.Nodes(n.I).Selected))
                Return r
            End Get
        End Property

        Public Function GetCopy() As Curve
            Return Detached(Sh.Doc, Geo.ClonePaths(Sh.Paths))
        End Function

        Public Sub CopyAssign(source As Curve)
            Sh.Paths = Geo.ClonePaths(source.Sh.Paths)
        End Sub

        ''' <summary>The segment passing nearest the point within the hot area (Nothing if none); offset = 0..1 of its length.</summary>
        Public Function FindSegmentAtPoint(x As Double, y As Double, ByRef segmentOffset As Double, Optional hotArea As Double = -1) As Segment
            Dim px = Sh.Doc.ToMM(x), py = Sh.Doc.ToMM(y), hot = If(hotArea < 0, Shape.DefaultHotArea, Sh.Doc.ToMM(hotArea))
            Dim best As Segment = Nothing, bestD = Double.MaxValue
            For Each p In Sh.Paths
                For i = 0 To p.SegCount - 1
                    Dim pts As New List(Of Clipper2Lib.PointD) From {New Clipper2Lib.PointD(p.Nodes(i).X, p.Nodes(i).Y)}
                    pts.AddRange(p.SegPoints(i))
                    Dim acc As Double, at As Double, d = Double.MaxValue
                    acc = 0
                    For k = 1 To pts.Count - 1
                        Dim a = pts(k - 1), b = pts(k), l = Geo.Dist(a, b)
                        Dim t = If(l = 0, 0, Math.Max(0, Math.Min(1, ((px - a.x) * (b.x - a.x) + (py - a.y) * (b.y - a.y)) / (l * l))))
                        Dim dk = Math.Sqrt((a.x + t * (b.x - a.x) - px) ^ 2 + (a.y + t * (b.y - a.y) - py) ^ 2)
                        If dk < d Then d = dk : at = acc + t * l
                        acc += l
                    Next
                    If d <= hot AndAlso d < bestD Then
                        bestD = d : best = New Segment(Sh, p, i) : segmentOffset = If(acc = 0, 0, at / acc)
                    End If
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

        ''' <summary>Setting False opens it at its start node, keeping the closing segment; True closes it with a line.</summary>
        Public Property Closed As Boolean
            Get
                Return P.Closed
            End Get
            Set(value As Boolean)
                Dim last = P.Nodes.LastOrDefault()
                If value AndAlso Not P.Closed AndAlso P.Nodes.Count > 2 AndAlso last.X = P.Nodes(0).X AndAlso last.Y = P.Nodes(0).Y Then
                    ' the ends meet: they are joined into the start node, which takes the last segment
                    P.Nodes(0).IsCurve = last.IsCurve : P.Nodes(0).C1X = last.C1X : P.Nodes(0).C1Y = last.C1Y
                    P.Nodes(0).C2X = last.C2X : P.Nodes(0).C2Y = last.C2Y
                    P.Nodes.RemoveAt(P.Nodes.Count - 1)
                ElseIf value AndAlso Not P.Closed Then
                    P.Nodes(0).IsCurve = False
                ElseIf Not value AndAlso P.Closed Then
                    ' the start node is split: the copy at the end takes the closing segment
                    P.Nodes.Add(P.Nodes(0).Clone()) : P.Nodes(0).IsCurve = False
                End If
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

        Public Function GetCopy() As Curve
            Return Curve.Detached(Sh.Doc, New List(Of PPath) From {P.Clone()})
        End Function

        ''' <summary>Runs the subpath the other way; a closed one keeps its start node.</summary>
        Public Sub ReverseDirection()
            Dim c = P.Nodes.Count, n = P.Nodes, m As New List(Of PNode)
            For j = 0 To c - 1
                Dim k = If(P.Closed, (c - j) Mod c, c - 1 - j), s = If(P.Closed, (c - j + 1) Mod c, c - j)
                Dim q = n(k).Clone()
                q.IsCurve = j > 0 OrElse P.Closed
                If q.IsCurve Then q.IsCurve = n(s).IsCurve : q.C1X = n(s).C2X : q.C1Y = n(s).C2Y : q.C2X = n(s).C1X : q.C2Y = n(s).C1Y
                m.Add(q)
            Next
            P.Nodes = m
        End Sub

        ''' <summary>Splits the segment at the offset with a new node there (a curve segment keeps its shape); returns the node.</summary>
        Public Function AddNodeAt(offset As Double, Optional offsetType As cdrSegmentOffsetType = cdrSegmentOffsetType.cdrRelativeSegmentOffset) As Node
            Dim d = OffsetMM(offset, offsetType), acc As Double
            For i = 0 To P.SegCount - 1
                Dim l = P.SegLength(i)
                If acc + l >= d OrElse i = P.SegCount - 1 Then
                    Dim a = P.Nodes(i), b = P.Nodes((i + 1) Mod P.Nodes.Count), f = If(l = 0, 0, Math.Min(1, Math.Max(0, (d - acc) / l)))
                    Dim m As PNode
                    If Not b.IsCurve Then
                        m = New PNode(a.X + f * (b.X - a.X), a.Y + f * (b.Y - a.Y))
                    Else
                        ' the Bezier parameter at that length along the flattened pieces, then de Casteljau
                        Dim pts = P.SegPoints(i), prev As New Clipper2Lib.PointD(a.X, a.Y), run As Double, t = 1.0
                        For k = 0 To pts.Count - 1
                            Dim pl = Geo.Dist(prev, pts(k))
                            If run + pl >= f * l Then t = (k + If(pl = 0, 0, (f * l - run) / pl)) / pts.Count : Exit For
                            run += pl : prev = pts(k)
                        Next
                        Dim q0x = a.X + t * (b.C1X - a.X), q0y = a.Y + t * (b.C1Y - a.Y)
                        Dim q1x = b.C1X + t * (b.C2X - b.C1X), q1y = b.C1Y + t * (b.C2Y - b.C1Y)
                        Dim q2x = b.C2X + t * (b.X - b.C2X), q2y = b.C2Y + t * (b.Y - b.C2Y)
                        Dim r0x = q0x + t * (q1x - q0x), r0y = q0y + t * (q1y - q0y), r1x = q1x + t * (q2x - q1x), r1y = q1y + t * (q2y - q1y)
                        m = New PNode(r0x + t * (r1x - r0x), r0y + t * (r1y - r0y)) With {.IsCurve = True, .Kind = cdrNodeType.cdrSmoothNode,
                            .C1X = q0x, .C1Y = q0y, .C2X = r0x, .C2Y = r0y}
                        b.C1X = r1x : b.C1Y = r1y : b.C2X = q2x : b.C2Y = q2y
                    End If
                    P.Nodes.Insert(i + 1, m)
                    Return New Node(Sh, P, i + 1)
                End If
                acc += l
            Next
            Return Nothing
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

        ''' <summary>The open path of nodes a to b of p (indices wrap).</summary>
        Private Shared Function Piece(p As PPath, a As Integer, b As Integer) As PPath
            Dim q As New PPath
            For j = a To b : q.Nodes.Add(p.Nodes(j Mod p.Nodes.Count).Clone()) : Next
            q.Nodes(0).IsCurve = False
            Return q
        End Function

        ''' <summary>
        ''' Nodes of the range where the path turns by less than amount (0 to 100) x 1.8 degrees, in against out
        ''' direction, become smooth nodes (100: every node); the ends of open subpaths and sharper corners stay
        ''' as they are. The segments are not refitted.
        ''' </summary>
        Public Sub Smoothen(amount As Integer)
            For Each n In Items
                Dim q = n.P, c = q.Nodes.Count
                If c < 3 OrElse (Not q.Closed AndAlso (n.I = 0 OrElse n.I = c - 1)) Then Continue For
                Dim a = q.Nodes((n.I + c - 1) Mod c), m = q.Nodes(n.I), b = q.Nodes((n.I + 1) Mod c)
                Dim inA = Math.Atan2(m.Y - If(m.IsCurve, m.C2Y, a.Y), m.X - If(m.IsCurve, m.C2X, a.X))
                Dim outA = Math.Atan2(If(b.IsCurve, b.C1Y, b.Y) - m.Y, If(b.IsCurve, b.C1X, b.X) - m.X)
                Dim turn = Math.Abs(outA - inA) * 180 / Math.PI
                If Math.Min(turn, 360 - turn) < amount * 1.8 Then m.Kind = cdrNodeType.cdrSmoothNode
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

        Public Property Type As cdrNodeType
            Get
                Return P.Nodes(I).Kind
            End Get
            Set(value As cdrNodeType)
                P.Nodes(I).Kind = value
            End Set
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

        ''' <summary>
        ''' Breaks the subpath at the node: a closed one opens there (starting and ending at the node), an open one becomes
        ''' two subpaths; at the end of an open one nothing changes.
        ''' </summary>
        Public Sub BreakApart()
            Dim n = P.Nodes, head = n(I).Clone()
            head.IsCurve = False
            If P.Closed Then
                P.Nodes = New List(Of PNode) From {head}
                P.Nodes.AddRange(n.Skip(I + 1)) : P.Nodes.AddRange(n.Take(I)) : P.Nodes.Add(n(I))
                P.Closed = False
            ElseIf I > 0 AndAlso I < n.Count - 1 Then
                Dim rest As New PPath
                rest.Nodes.Add(head) : rest.Nodes.AddRange(n.Skip(I + 1))
                n.RemoveRange(I + 1, n.Count - I - 1)
                Sh.Paths.Insert(Sh.Paths.IndexOf(P) + 1, rest)
            End If
        End Sub

        ''' <summary>
        ''' Joins this end node to the target end node with a line segment: the ends of one subpath close it;
        ''' two subpaths become one (turned so this node ends the first and the target starts the second).
        ''' </summary>
        Public Sub ConnectWith(target As Node)
            If target.P Is P Then P.Closed = True : Return
            If I = 0 AndAlso P.Nodes.Count > 1 Then P.Reverse()
            If target.I <> 0 Then target.P.Reverse()
            target.P.Nodes(0).IsCurve = False
            P.Nodes.AddRange(target.P.Nodes)
            Sh.Paths.Remove(target.P)
        End Sub
    End Class

    Public Class Segments
        Inherits ItemList(Of Segment)

        Friend Sub New(list As IEnumerable(Of Segment))
            Items.AddRange(list)
        End Sub

        Public Function All() As SegmentRange
            Dim r As New SegmentRange()
            r.Items.AddRange(Items)
            Return r
        End Function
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

        ''' <summary>The segment alone as an open curve of two nodes.</summary>
        Public Function GetCopy() As Curve
            Dim a = P.Nodes(I).Clone(), b = P.Nodes((I + 1) Mod P.Nodes.Count).Clone()
            a.IsCurve = False : a.Selected = False : b.Selected = False
            Return Curve.Detached(Sh.Doc, New List(Of PPath) From {New PPath With {.Nodes = New List(Of PNode) From {a, b}}})
        End Function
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

    Public Class SegmentRange
        Inherits ItemList(Of Segment)

        ''' <summary>A line segment runs straight to its end node; a curve segment gets its control points at the thirds of the line.</summary>
        Public Sub SetType(type As cdrSegmentType)
            For Each sg In Items
                Dim a = sg.P.Nodes(sg.I), b = sg.P.Nodes((sg.I + 1) Mod sg.P.Nodes.Count)
                If type = cdrSegmentType.cdrLineSegment Then b.IsCurve = False : Continue For
                If Not b.IsCurve Then b.IsCurve = True : b.C1X = (2 * a.X + b.X) / 3 : b.C1Y = (2 * a.Y + b.Y) / 3 : b.C2X = (a.X + 2 * b.X) / 3 : b.C2Y = (a.Y + 2 * b.Y) / 3
            Next
        End Sub
    End Class

End Namespace
