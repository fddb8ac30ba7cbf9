' Stand-in for the CorelDRAW object model: the geometry kept behind every shape (millimetres, y up).
Imports Clipper2Lib

Namespace CorelDRAW

    ''' <summary>A node of a subpath; the segment data describes the segment leading INTO this node.</summary>
    Friend Class PNode
        Public X, Y As Double
        Public IsCurve As Boolean
        Public C1X, C1Y, C2X, C2Y As Double
        Public Kind As cdrNodeType = cdrNodeType.cdrCuspNode
        Public Selected As Boolean

        Public Sub New(x As Double, y As Double)
            Me.X = x : Me.Y = y
        End Sub

        Public Function Clone() As PNode
            Return DirectCast(MemberwiseClone(), PNode)
        End Function
    End Class

    ''' <summary>One subpath: nodes joined by line or cubic segments, open or closed.</summary>
    Friend Class PPath
        Public Nodes As New List(Of PNode)
        Public Closed As Boolean
        ''' <summary>
        ''' Every cubic segment is cut into this many straight pieces. Bounds, lengths, hit tests,
        ''' contours, blends and clipping in this stub all work on that polyline, so their results
        ''' can differ slightly from CorelDRAW, which works on the curves themselves.
        ''' </summary>
        Public Const Pieces As Integer = 32

        Public Function Clone() As PPath
            Dim p As New PPath With {.Closed = Closed}
            For Each n In Nodes : p.Nodes.Add(n.Clone()) : Next
            Return p
        End Function

        Public ReadOnly Property SegCount As Integer
            Get
                If Nodes.Count < 2 Then Return 0
                Return If(Closed, Nodes.Count, Nodes.Count - 1)
            End Get
        End Property

        ''' <summary>Points of segment i (node i to node i+1), without its start point.</summary>
        Public Function SegPoints(i As Integer) As List(Of PointD)
            Dim a = Nodes(i), b = Nodes((i + 1) Mod Nodes.Count)
            Dim pts As New List(Of PointD)
            If Not b.IsCurve Then
                pts.Add(New PointD(b.X, b.Y))
            Else
                For k = 1 To Pieces
                    Dim t = k / Pieces, u = 1 - t
                    pts.Add(New PointD(u * u * u * a.X + 3 * u * u * t * b.C1X + 3 * u * t * t * b.C2X + t * t * t * b.X,
                                       u * u * u * a.Y + 3 * u * u * t * b.C1Y + 3 * u * t * t * b.C2Y + t * t * t * b.Y))
                Next
            End If
            Return pts
        End Function

        ''' <summary>The flattened polyline from the first node to the end (closed: back to the first node).</summary>
        Public Function Flatten() As List(Of PointD)
            Dim pts As New List(Of PointD)
            If Nodes.Count = 0 Then Return pts
            pts.Add(New PointD(Nodes(0).X, Nodes(0).Y))
            For i = 0 To SegCount - 1 : pts.AddRange(SegPoints(i)) : Next
            Return pts
        End Function

        Public Function SegLength(i As Integer) As Double
            Dim p As New PointD(Nodes(i).X, Nodes(i).Y), l As Double
            For Each q In SegPoints(i)
                l += Geo.Dist(p, q) : p = q
            Next
            Return l
        End Function

        Public Function Length() As Double
            Return Geo.PolyLength(Flatten())
        End Function

        ''' <summary>Turns the direction of the path: nodes in reverse order, each segment's control points swapped.</summary>
        Public Sub Reverse()
            Dim old = Nodes.Select(Function(n) n.Clone()).ToList(), c = old.Count
            For k = 0 To c - 1
                Dim n = old(c - 1 - k).Clone(), s = old((c - k) Mod c)
                n.IsCurve = s.IsCurve : n.C1X = s.C2X : n.C1Y = s.C2Y : n.C2X = s.C1X : n.C2Y = s.C1Y
                Nodes(k) = n
            Next
        End Sub
    End Class

    ''' <summary>An affine map x' = A x + C y + E, y' = B x + D y + F.</summary>
    Friend Structure Affine
        Public A, B, C, D, E, F As Double

        Public Shared Function Translate(dx As Double, dy As Double) As Affine
            Return New Affine With {.A = 1, .D = 1, .E = dx, .F = dy}
        End Function

        Public Shared Function Scale(sx As Double, sy As Double, cx As Double, cy As Double) As Affine
            Return New Affine With {.A = sx, .D = sy, .E = cx - sx * cx, .F = cy - sy * cy}
        End Function

        ''' <summary>Counterclockwise rotation by deg degrees about (cx, cy).</summary>
        Public Shared Function Rotate(deg As Double, cx As Double, cy As Double) As Affine
            Dim r = deg * Math.PI / 180, co = Math.Cos(r), si = Math.Sin(r)
            Return New Affine With {.A = co, .B = si, .C = -si, .D = co, .E = cx - co * cx + si * cy, .F = cy - si * cx - co * cy}
        End Function

        Public Sub Apply(ByRef x As Double, ByRef y As Double)
            Dim nx = A * x + C * y + E
            y = B * x + D * y + F
            x = nx
        End Sub
    End Structure

    Friend Module Geo
        Public Const Kappa As Double = 0.55228474983079356

        Public Function Dist(p As PointD, q As PointD) As Double
            Return Math.Sqrt((p.x - q.x) ^ 2 + (p.y - q.y) ^ 2)
        End Function

        Public Function PolyLength(pts As List(Of PointD)) As Double
            Dim l As Double
            For i = 1 To pts.Count - 1 : l += Dist(pts(i - 1), pts(i)) : Next
            Return l
        End Function

        Public Sub Transform(paths As List(Of PPath), m As Affine)
            For Each p In paths
                For Each n In p.Nodes
                    m.Apply(n.X, n.Y) : m.Apply(n.C1X, n.C1Y) : m.Apply(n.C2X, n.C2Y)
                Next
            Next
        End Sub

        Public Function ClonePaths(paths As List(Of PPath)) As List(Of PPath)
            Return paths.Select(Function(p) p.Clone()).ToList()
        End Function

        ''' <summary>Bounding box {x0, y0, x1, y1} of the flattened paths; Nothing when there is no point.</summary>
        Public Function Bounds(paths As IEnumerable(Of PPath)) As Double()
            Dim b As Double() = Nothing
            For Each p In paths
                For Each q In p.Flatten()
                    b = Grow(b, q.x, q.y, q.x, q.y)
                Next
            Next
            Return b
        End Function

        Public Function Grow(b As Double(), x0 As Double, y0 As Double, x1 As Double, y1 As Double) As Double()
            If b Is Nothing Then Return {x0, y0, x1, y1}
            Return {Math.Min(b(0), x0), Math.Min(b(1), y0), Math.Max(b(2), x1), Math.Max(b(3), y1)}
        End Function

        ''' <summary>Rectangle: 4 line nodes from the bottom-left corner, counterclockwise.</summary>
        Public Function RectPath(x As Double, y As Double, w As Double, h As Double) As PPath
            Dim p As New PPath With {.Closed = True}
            p.Nodes.Add(New PNode(x, y)) : p.Nodes.Add(New PNode(x + w, y))
            p.Nodes.Add(New PNode(x + w, y + h)) : p.Nodes.Add(New PNode(x, y + h))
            Return p
        End Function

        ''' <summary>Full ellipse: 4 nodes a quarter apart starting at startDeg, joined by 4 cubic segments.</summary>
        Public Function EllipsePath(cx As Double, cy As Double, rx As Double, ry As Double, startDeg As Double) As PPath
            Dim p As New PPath With {.Closed = True}
            Dim a0 = startDeg * Math.PI / 180
            For k = 0 To 3
                Dim a = a0 + k * Math.PI / 2, ap = a - Math.PI / 2
                Dim n As New PNode(cx + rx * Math.Cos(a), cy + ry * Math.Sin(a)) With {.IsCurve = True, .Kind = cdrNodeType.cdrSymmetricalNode}
                ' control points of the quarter arc from angle ap to angle a
                n.C1X = cx + rx * (Math.Cos(ap) - Kappa * Math.Sin(ap)) : n.C1Y = cy + ry * (Math.Sin(ap) + Kappa * Math.Cos(ap))
                n.C2X = cx + rx * (Math.Cos(a) + Kappa * Math.Sin(a)) : n.C2Y = cy + ry * (Math.Sin(a) - Kappa * Math.Cos(a))
                p.Nodes.Add(n)
            Next
            Return p
        End Function

        ''' <summary>Even-odd point in polygon over the closed subpaths.</summary>
        Public Function Inside(paths As IEnumerable(Of PPath), x As Double, y As Double) As Boolean
            Dim c = False
            For Each p In paths.Where(Function(q) q.Closed)
                Dim pts = p.Flatten()
                For i = 1 To pts.Count - 1
                    Dim a = pts(i - 1), b = pts(i)
                    If (a.y > y) <> (b.y > y) AndAlso x < a.x + (y - a.y) * (b.x - a.x) / (b.y - a.y) Then c = Not c
                Next
            Next
            Return c
        End Function

        ''' <summary>Smallest distance from the point to the outline.</summary>
        Public Function DistanceTo(paths As IEnumerable(Of PPath), x As Double, y As Double) As Double
            Dim best = Double.MaxValue
            For Each p In paths
                Dim pts = p.Flatten()
                If pts.Count = 1 Then best = Math.Min(best, Dist(pts(0), New PointD(x, y)))
                For i = 1 To pts.Count - 1
                    Dim a = pts(i - 1), b = pts(i)
                    Dim dx = b.x - a.x, dy = b.y - a.y, l2 = dx * dx + dy * dy
                    Dim t = If(l2 = 0, 0, Math.Max(0, Math.Min(1, ((x - a.x) * dx + (y - a.y) * dy) / l2)))
                    best = Math.Min(best, Math.Sqrt((a.x + t * dx - x) ^ 2 + (a.y + t * dy - y) ^ 2))
                Next
            Next
            Return best
        End Function

        ''' <summary>Point and tangent angle (degrees) at distance d along a polyline.</summary>
        Public Sub PointAt(pts As List(Of PointD), d As Double, ByRef x As Double, ByRef y As Double, ByRef angle As Double)
            Dim acc As Double, last = -1
            For i = 1 To pts.Count - 1
                Dim l = Dist(pts(i - 1), pts(i))
                If l = 0 Then Continue For
                last = i
                If acc + l >= d Then
                    Dim t = Math.Max(0, (d - acc) / l)
                    x = pts(i - 1).x + t * (pts(i).x - pts(i - 1).x) : y = pts(i - 1).y + t * (pts(i).y - pts(i - 1).y)
                    angle = Math.Atan2(pts(i).y - pts(i - 1).y, pts(i).x - pts(i - 1).x) * 180 / Math.PI
                    Return
                End If
                acc += l
            Next
            x = pts(pts.Count - 1).x : y = pts(pts.Count - 1).y
            If last > 0 Then angle = Math.Atan2(pts(last).y - pts(last - 1).y, pts(last).x - pts(last - 1).x) * 180 / Math.PI
        End Sub

        ''' <summary>Crossings of two polylines as (x, y, distance along the first).</summary>
        Public Function Crossings(p1 As List(Of PointD), p2 As List(Of PointD)) As List(Of Double())
            Dim res As New List(Of Double()), acc As Double
            For i = 1 To p1.Count - 1
                Dim a = p1(i - 1), b = p1(i), l = Dist(a, b)
                For j = 1 To p2.Count - 1
                    Dim c = p2(j - 1), e = p2(j)
                    Dim rx = b.x - a.x, ry = b.y - a.y, sx = e.x - c.x, sy = e.y - c.y
                    Dim den = rx * sy - ry * sx
                    If Math.Abs(den) < 1.0E-12 Then Continue For
                    Dim t = ((c.x - a.x) * sy - (c.y - a.y) * sx) / den
                    Dim u = ((c.x - a.x) * ry - (c.y - a.y) * rx) / den
                    If t < -1.0E-9 OrElse t > 1 + 1.0E-9 OrElse u < -1.0E-9 OrElse u > 1 + 1.0E-9 Then Continue For
                    Dim hit = {a.x + t * rx, a.y + t * ry, acc + t * l}
                    If Not res.Any(Function(q) Math.Abs(q(0) - hit(0)) < 1.0E-6 AndAlso Math.Abs(q(1) - hit(1)) < 1.0E-6) Then res.Add(hit)
                Next
                acc += l
            Next
            Return res.OrderBy(Function(q) q(2)).ToList()
        End Function

        ''' <summary>Polyline resampled at the given fractions (0..1) of its length.</summary>
        Public Function Resample(pts As List(Of PointD), fractions As List(Of Double)) As List(Of PointD)
            Dim res As New List(Of PointD), total = PolyLength(pts)
            For Each f In fractions
                Dim x, y, a As Double
                PointAt(pts, total * f, x, y, a)
                res.Add(New PointD(x, y))
            Next
            Return res
        End Function

        ''' <summary>The fractions (0..1, rounded to 1e-9) of the polyline's length at which its points lie, 0 and 1 included.</summary>
        Public Function Fractions(pts As List(Of PointD)) As List(Of Double)
            Dim res As New List(Of Double) From {0, 1}, total = PolyLength(pts), acc As Double
            For i = 1 To pts.Count - 1
                acc += Dist(pts(i - 1), pts(i))
                If total > 0 Then res.Add(Math.Round(acc / total, 9))
            Next
            Return res.Distinct().ToList()
        End Function

        ''' <summary>Clipper paths of the closed (or the open) subpaths, flattened.</summary>
        Public Function ToClipper(paths As IEnumerable(Of PPath), closed As Boolean) As PathsD
            Dim res As New PathsD()
            For Each p In paths.Where(Function(q) q.Closed = closed)
                Dim pts = p.Flatten()
                If closed AndAlso pts.Count > 1 Then pts.RemoveAt(pts.Count - 1)
                res.Add(New PathD(pts))
            Next
            Return res
        End Function

        Public Function FromClipper(paths As PathsD, closed As Boolean) As List(Of PPath)
            Dim res As New List(Of PPath)
            For Each cp In paths
                If cp.Count < 2 Then Continue For
                Dim p As New PPath With {.Closed = closed}
                For Each q In cp : p.Nodes.Add(New PNode(q.x, q.y)) : Next
                res.Add(p)
            Next
            Return res
        End Function

        ''' <summary>Factor from a unit to millimetres.</summary>
        Public Function MmPer(u As cdrUnit) As Double
            Select Case u
                Case cdrUnit.cdrTenthMicron : Return 0.0001
                Case cdrUnit.cdrInch : Return 25.4
                Case cdrUnit.cdrFoot : Return 304.8
                Case cdrUnit.cdrCentimeter : Return 10
                Case cdrUnit.cdrPixel : Return 25.4 / 96
                Case cdrUnit.cdrMile : Return 1609344
                Case cdrUnit.cdrMeter : Return 1000
                Case cdrUnit.cdrKilometer : Return 1000000
                Case cdrUnit.cdrDidots : Return 0.376065
                Case cdrUnit.cdrAgate : Return 25.4 / 14
                Case cdrUnit.cdrYard : Return 914.4
                Case cdrUnit.cdrPica : Return 25.4 / 6
                Case cdrUnit.cdrCicero : Return 0.376065 * 12
                Case cdrUnit.cdrPoint : Return 25.4 / 72
                Case Else : Return 1
            End Select
        End Function
    End Module

End Namespace
