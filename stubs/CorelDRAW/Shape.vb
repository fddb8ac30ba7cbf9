' Stand-in for the CorelDRAW object model: a shape (rectangle, ellipse, curve, text, bitmap, group or the selection).
Imports Clipper2Lib

Namespace CorelDRAW

    Public Class Shape
        ''' <summary>Hot area (mm) used when a caller passes -1.</summary>
        Friend Const DefaultHotArea As Double = 1.0

        Friend Doc As Document
        Friend Kind As cdrShapeType
        Friend Id As Integer
        ''' <summary>Outline in mm, absolute; for rectangles/ellipses/text/bitmaps the same nodes a conversion gives.</summary>
        Friend Paths As New List(Of PPath)
        ''' <summary>Children of a group, bottom first.</summary>
        Friend Children As New List(Of Shape)
        ''' <summary>The list (layer or group) holding this shape.</summary>
        Friend Container As List(Of Shape)
        Friend TextContent As String = ""
        Friend Angle As Double
        Friend HasRc As Boolean, RcX As Double, RcY As Double
        Friend FillType As cdrFillType = cdrFillType.cdrNoFill
        Friend FillRGB As Integer() = {0, 0, 0}, FStart As Integer() = {0, 0, 0}, FEnd As Integer() = {255, 255, 255}
        Friend OutlineOn As Boolean = True
        Friend OutlineRGB As Integer() = {0, 0, 0}
        Friend OutlineWidth As Double = 0.2

        Public Property Name As String = ""

        Friend Sub New(d As Document, kind As cdrShapeType)
            Doc = d : Me.Kind = kind
            If kind <> cdrShapeType.cdrSelectionShape Then Id = d.NextId : d.NextId += 1
        End Sub

        '--- structure -------------------------------------------------------------------------

        Friend Function Kids() As List(Of Shape)
            Return If(Kind = cdrShapeType.cdrSelectionShape, Doc.Selection, Children)
        End Function

        Private ReadOnly Property IsContainer As Boolean
            Get
                Return Kind = cdrShapeType.cdrGroupShape OrElse Kind = cdrShapeType.cdrSelectionShape
            End Get
        End Property

        Friend Function Leaves() As List(Of Shape)
            If Not IsContainer Then Return New List(Of Shape) From {Me}
            Return Kids().SelectMany(Function(k) k.Leaves()).ToList()
        End Function

        Friend Iterator Function SelfAndDescendants() As IEnumerable(Of Shape)
            Yield Me
            For Each c In Children
                For Each d In c.SelfAndDescendants() : Yield d : Next
            Next
        End Function

        Friend Function AllPaths() As List(Of PPath)
            Return Leaves().SelectMany(Function(l) l.Paths).ToList()
        End Function

        ''' <summary>Deep copy with new static ids, not yet placed.</summary>
        Friend Function Copy() As Shape
            Dim c = DirectCast(MemberwiseClone(), Shape)
            c.Id = Doc.NextId : Doc.NextId += 1
            c.Paths = Geo.ClonePaths(Paths)
            c.FillRGB = CType(FillRGB.Clone(), Integer()) : c.FStart = CType(FStart.Clone(), Integer())
            c.FEnd = CType(FEnd.Clone(), Integer()) : c.OutlineRGB = CType(OutlineRGB.Clone(), Integer())
            c.Children = New List(Of Shape)
            For Each k In Children
                Dim kc = k.Copy()
                kc.Container = c.Children
                c.Children.Add(kc)
            Next
            Return c
        End Function

        ''' <summary>A new curve shape with the given paths and the style of this shape's first leaf, placed just above it.</summary>
        Friend Function NewCurveAbove(p As List(Of PPath)) As Shape
            Dim firstLeaf = Leaves().FirstOrDefault()
            Dim s As New Shape(Doc, cdrShapeType.cdrCurveShape) With {.Paths = p}
            If firstLeaf IsNot Nothing Then s.CopyStyle(firstLeaf)
            s.Container = Container
            Container.Insert(Container.IndexOf(Me) + 1, s)
            Return s
        End Function

        Friend Sub CopyStyle(other As Shape)
            FillType = other.FillType : FillRGB = CType(other.FillRGB.Clone(), Integer())
            FStart = CType(other.FStart.Clone(), Integer()) : FEnd = CType(other.FEnd.Clone(), Integer())
            OutlineOn = other.OutlineOn : OutlineRGB = CType(other.OutlineRGB.Clone(), Integer()) : OutlineWidth = other.OutlineWidth
        End Sub

        '--- geometry helpers (mm) -------------------------------------------------------------

        Friend Function Bounds() As Double()
            If Not IsContainer Then Return If(Geo.Bounds(Paths), {0.0, 0.0, 0.0, 0.0})
            Dim b As Double() = Nothing
            For Each k In Kids()
                Dim kb = k.Bounds()
                b = Geo.Grow(b, kb(0), kb(1), kb(2), kb(3))
            Next
            Return If(b, {0.0, 0.0, 0.0, 0.0})
        End Function

        Private Shared ReadOnly RefFx As Double() = {0.5, 1, 0.5, 0, 0, 0, 0.5, 1, 1, 0.5}
        Private Shared ReadOnly RefFy As Double() = {0.5, 1, 1, 1, 0.5, 0, 0, 0, 0.5, 0.5}

        ''' <summary>The point of the bounding box named by a reference point, in mm.</summary>
        Friend Function RefPoint(referencePoint As cdrReferencePoint) As Double()
            Dim b = Bounds()
            Return {b(0) + (b(2) - b(0)) * RefFx(referencePoint), b(1) + (b(3) - b(1)) * RefFy(referencePoint)}
        End Function

        Friend Sub Transform(m As Affine)
            If IsContainer Then
                For Each k In Kids().ToList() : k.Transform(m) : Next
            Else
                Geo.Transform(Paths, m)
            End If
            If HasRc Then m.Apply(RcX, RcY)
        End Sub

        Private Sub AddAngle(a As Double)
            Angle = ((Angle + a) Mod 360 + 360) Mod 360
            For Each k In Kids() : k.AddAngle(a) : Next
        End Sub

        Private Function ToMM(v As Double) As Double
            Return Doc.ToMM(v)
        End Function

        Private Function FromMM(v As Double) As Double
            Return Doc.FromMM(v)
        End Function

        Private Sub MoveMM(dx As Double, dy As Double)
            Transform(Affine.Translate(dx, dy))
        End Sub

        Private Sub ScaleMM(sx As Double, sy As Double, referencePoint As cdrReferencePoint)
            Dim a = RefPoint(referencePoint)
            Transform(Affine.Scale(sx, sy, a(0), a(1)))
        End Sub

        '--- identity and style ----------------------------------------------------------------

        Public ReadOnly Property Type As cdrShapeType
            Get
                Return Kind
            End Get
        End Property

        Public ReadOnly Property StaticID As Integer
            Get
                Return Id
            End Get
        End Property

        Public ReadOnly Property Fill As Fill
            Get
                Return New Fill(Leaves())
            End Get
        End Property

        Public ReadOnly Property Outline As Outline
            Get
                Return New Outline(Leaves())
            End Get
        End Property

        ''' <summary>The curve of a curve shape; Nothing for other shapes (convert them first).</summary>
        Public ReadOnly Property Curve As Curve
            Get
                Return If(Kind = cdrShapeType.cdrCurveShape, New Curve(Me), Nothing)
            End Get
        End Property

        ''' <summary>Children of a group (topmost first) or the selected shapes of a selection.</summary>
        Public ReadOnly Property Shapes As ShapeRange
            Get
                If Kind = cdrShapeType.cdrSelectionShape Then Return New ShapeRange(Doc.Selection)
                Return New ShapeRange(Enumerable.Reverse(Children))
            End Get
        End Property

        '--- selection -------------------------------------------------------------------------

        Public Property Selected As Boolean
            Get
                Return Doc.Selection.Contains(Me)
            End Get
            Set(value As Boolean)
                If value Then AddToSelection() Else RemoveFromSelection()
            End Set
        End Property

        Public Sub CreateSelection()
            If Kind = cdrShapeType.cdrSelectionShape Then Return
            Doc.Selection.Clear() : Doc.Selection.Add(Me)
        End Sub

        Public Sub AddToSelection()
            If Kind <> cdrShapeType.cdrSelectionShape AndAlso Not Selected Then Doc.Selection.Add(Me)
        End Sub

        Public Sub RemoveFromSelection()
            If Kind = cdrShapeType.cdrSelectionShape Then Doc.Selection.Clear() Else Doc.Selection.Remove(Me)
        End Sub

        '--- size and position (document units) ------------------------------------------------

        Public Sub GetBoundingBox(ByRef x As Double, ByRef y As Double, ByRef width As Double, ByRef height As Double, Optional useOutline As Boolean = False)
            ' The useOutline argument is ignored: the box always comes from the flattened paths
            ' alone, whereas CorelDRAW widens it by the outline when useOutline is True.
            Dim b = Bounds()
            x = FromMM(b(0)) : y = FromMM(b(1)) : width = FromMM(b(2) - b(0)) : height = FromMM(b(3) - b(1))
        End Sub

        Public Sub GetSize(ByRef width As Double, ByRef height As Double)
            width = SizeWidth : height = SizeHeight
        End Sub

        ''' <summary>Scales the shape to the size, anchored at the document's reference point; a 0 keeps the proportion.</summary>
        Public Sub SetSize(Optional width As Double = 0, Optional height As Double = 0)
            Dim b = Bounds(), bw = b(2) - b(0), bh = b(3) - b(1)
            If width = 0 AndAlso height = 0 Then Return
            Dim sx = If(bw = 0, 1, ToMM(width) / bw), sy = If(bh = 0, 1, ToMM(height) / bh)
            If height = 0 Then sy = sx
            If width = 0 Then sx = sy
            ScaleMM(sx, sy, Doc.ReferencePoint)
        End Sub

        Public Property SizeWidth As Double
            Get
                Dim b = Bounds()
                Return FromMM(b(2) - b(0))
            End Get
            Set(value As Double)
                Dim b = Bounds()
                If b(2) > b(0) Then ScaleMM(ToMM(value) / (b(2) - b(0)), 1, Doc.ReferencePoint)
            End Set
        End Property

        Public Property SizeHeight As Double
            Get
                Dim b = Bounds()
                Return FromMM(b(3) - b(1))
            End Get
            Set(value As Double)
                Dim b = Bounds()
                If b(3) > b(1) Then ScaleMM(1, ToMM(value) / (b(3) - b(1)), Doc.ReferencePoint)
            End Set
        End Property

        Public Sub GetPosition(ByRef x As Double, ByRef y As Double)
            Dim p = RefPoint(Doc.ReferencePoint)
            x = FromMM(p(0)) : y = FromMM(p(1))
        End Sub

        Public Sub SetPosition(x As Double, y As Double)
            SetPositionEx(Doc.ReferencePoint, x, y)
        End Sub

        Public Sub SetPositionEx(referencePoint As cdrReferencePoint, x As Double, y As Double)
            Dim p = RefPoint(referencePoint)
            MoveMM(ToMM(x) - p(0), ToMM(y) - p(1))
        End Sub

        Public Property PositionX As Double
            Get
                Return FromMM(RefPoint(Doc.ReferencePoint)(0))
            End Get
            Set(value As Double)
                MoveMM(ToMM(value) - RefPoint(Doc.ReferencePoint)(0), 0)
            End Set
        End Property

        Public Property PositionY As Double
            Get
                Return FromMM(RefPoint(Doc.ReferencePoint)(1))
            End Get
            Set(value As Double)
                MoveMM(0, ToMM(value) - RefPoint(Doc.ReferencePoint)(1))
            End Set
        End Property

        Public Property LeftX As Double
            Get
                Return FromMM(Bounds()(0))
            End Get
            Set(value As Double)
                MoveMM(ToMM(value) - Bounds()(0), 0)
            End Set
        End Property

        Public Property BottomY As Double
            Get
                Return FromMM(Bounds()(1))
            End Get
            Set(value As Double)
                MoveMM(0, ToMM(value) - Bounds()(1))
            End Set
        End Property

        Public Property CenterX As Double
            Get
                Return FromMM(RefPoint(cdrReferencePoint.cdrCenter)(0))
            End Get
            Set(value As Double)
                MoveMM(ToMM(value) - RefPoint(cdrReferencePoint.cdrCenter)(0), 0)
            End Set
        End Property

        Public Property CenterY As Double
            Get
                Return FromMM(RefPoint(cdrReferencePoint.cdrCenter)(1))
            End Get
            Set(value As Double)
                MoveMM(0, ToMM(value) - RefPoint(cdrReferencePoint.cdrCenter)(1))
            End Set
        End Property

        '--- rotation --------------------------------------------------------------------------

        ''' <summary>The rotation centre: the bounding-box centre unless set; it moves with the shape.</summary>
        Public Property RotationCenterX As Double
            Get
                Return FromMM(If(HasRc, RcX, RefPoint(cdrReferencePoint.cdrCenter)(0)))
            End Get
            Set(value As Double)
                If Not HasRc Then RcY = RefPoint(cdrReferencePoint.cdrCenter)(1)
                HasRc = True : RcX = ToMM(value)
            End Set
        End Property

        Public Property RotationCenterY As Double
            Get
                Return FromMM(If(HasRc, RcY, RefPoint(cdrReferencePoint.cdrCenter)(1)))
            End Get
            Set(value As Double)
                If Not HasRc Then RcX = RefPoint(cdrReferencePoint.cdrCenter)(0)
                HasRc = True : RcY = ToMM(value)
            End Set
        End Property

        ''' <summary>Turns the shape counterclockwise by angle degrees about its rotation centre.</summary>
        Public Sub Rotate(angle As Double)
            RotateEx(angle, RotationCenterX, RotationCenterY)
        End Sub

        Public Sub RotateEx(angle As Double, centerX As Double, centerY As Double)
            Transform(Affine.Rotate(angle, ToMM(centerX), ToMM(centerY)))
            AddAngle(angle)
        End Sub

        Public ReadOnly Property RotationAngle As Double
            Get
                Return Angle
            End Get
        End Property

        ''' <summary>Bounding box of the shape turned back by its rotation angle, in mm.</summary>
        Private Function UnrotatedBounds() As Double()
            Dim c = RefPoint(cdrReferencePoint.cdrCenter)
            Dim p = Geo.ClonePaths(AllPaths())
            Geo.Transform(p, Affine.Rotate(-Angle, c(0), c(1)))
            Return If(Geo.Bounds(p), {0.0, 0.0, 0.0, 0.0})
        End Function

        Public ReadOnly Property OriginalWidth As Double
            Get
                Dim b = UnrotatedBounds()
                Return FromMM(b(2) - b(0))
            End Get
        End Property

        Public ReadOnly Property OriginalHeight As Double
            Get
                Dim b = UnrotatedBounds()
                Return FromMM(b(3) - b(1))
            End Get
        End Property

        '--- z-order, grouping, copies ---------------------------------------------------------

        Friend Shared Sub OrderBack(shapes As IEnumerable(Of Shape))
            For Each s In shapes.OrderByDescending(Function(q) q.Container.IndexOf(q)).ToList()
                s.Container.Remove(s) : s.Container.Insert(0, s)
            Next
        End Sub

        Friend Shared Sub OrderFront(shapes As IEnumerable(Of Shape))
            For Each s In shapes.OrderBy(Function(q) q.Container.IndexOf(q)).ToList()
                s.Container.Remove(s) : s.Container.Add(s)
            Next
        End Sub

        Public Sub OrderToBack()
            OrderBack(If(Kind = cdrShapeType.cdrSelectionShape, Doc.Selection, New List(Of Shape) From {Me}))
        End Sub

        Public Sub OrderToFront()
            OrderFront(If(Kind = cdrShapeType.cdrSelectionShape, Doc.Selection, New List(Of Shape) From {Me}))
        End Sub

        ''' <summary>Groups the shapes at the place of the topmost one; the group becomes the selection.</summary>
        Friend Shared Function MakeGroup(d As Document, list As IEnumerable(Of Shape)) As Shape
            Dim members = list.ToList()
            Dim cont = members(0).Container
            members = members.OrderBy(Function(s) If(s.Container Is cont, cont.IndexOf(s), Integer.MaxValue)).ToList()
            Dim g As New Shape(d, cdrShapeType.cdrGroupShape) With {.Container = cont}
            cont.Insert(members.Where(Function(s) s.Container Is cont).Max(Function(s) cont.IndexOf(s)) + 1, g)
            For Each s In members
                s.Container.Remove(s)
                s.Container = g.Children
                g.Children.Add(s)
            Next
            d.Selection.Clear() : d.Selection.Add(g)
            Return g
        End Function

        ''' <summary>Groups the selected shapes (selection) or the shape's children.</summary>
        Public Function Group() As Shape
            Return MakeGroup(Doc, If(Kind = cdrShapeType.cdrSelectionShape, Doc.Selection, New List(Of Shape) From {Me}))
        End Function

        ''' <summary>Puts the children in the group's place; they become the selection.</summary>
        Public Sub Ungroup()
            If Kind = cdrShapeType.cdrSelectionShape Then
                For Each s In Doc.Selection.ToList() : s.Ungroup() : Next
                Return
            End If
            If Kind <> cdrShapeType.cdrGroupShape Then Return
            Dim i = Container.IndexOf(Me)
            Container.RemoveAt(i)
            Container.InsertRange(i, Children)
            For Each c In Children : c.Container = Container : Next
            Doc.Selection.Remove(Me)
            Doc.Selection.AddRange(Children)
            Children = New List(Of Shape)
        End Sub

        ''' <summary>A copy just above the shape, moved by the offset.</summary>
        Public Function Duplicate(Optional offsetX As Double = 0, Optional offsetY As Double = 0) As Shape
            Dim c = Copy()
            c.Container = Container
            Container.Insert(Container.IndexOf(Me) + 1, c)
            c.MoveMM(ToMM(offsetX), ToMM(offsetY))
            Return c
        End Function

        Public Sub Delete()
            If Kind = cdrShapeType.cdrSelectionShape Then
                For Each s In Doc.Selection.ToList() : s.Delete() : Next
                Return
            End If
            Container.Remove(Me)
            For Each d In SelfAndDescendants() : Doc.Selection.Remove(d) : Next
        End Sub

        ''' <summary>Rectangles, ellipses and text become curves with the same nodes (bitmaps stay).</summary>
        Public Sub ConvertToCurves()
            For Each l In Leaves()
                If l.Kind = cdrShapeType.cdrRectangleShape OrElse l.Kind = cdrShapeType.cdrEllipseShape OrElse l.Kind = cdrShapeType.cdrTextShape Then l.Kind = cdrShapeType.cdrCurveShape
            Next
        End Sub

        ''' <summary>A curve copy of the shape (all its leaves in one curve) just above it.</summary>
        Public Function CustomCommand(componentID As String, commandID As String, ParamArray parameters() As Object) As Shape
            ' The component ID, command ID and parameters are ignored, so any call returns a curve
            ' copy of all leaves placed just above the shape, whereas CorelDRAW runs the command
            ' that the IDs name.
            Return NewCurveAbove(Geo.ClonePaths(AllPaths()))
        End Function

        ''' <summary>Each subpath after the first becomes its own curve above the shape; the pieces become the selection.</summary>
        Public Sub BreakApart()
            Dim targets = If(Kind = cdrShapeType.cdrSelectionShape, Doc.Selection.ToList(), New List(Of Shape) From {Me})
            Doc.Selection.Clear()
            For Each s In targets
                Doc.Selection.Add(s)
                For i = s.Paths.Count - 1 To 1 Step -1
                    Dim piece = s.NewCurveAbove(New List(Of PPath) From {s.Paths(i)})
                    s.Paths.RemoveAt(i)
                    Doc.Selection.Add(piece)
                Next
            Next
        End Sub

        ''' <summary>Joins the subpaths of all leaves into the last one (the active shape), which becomes a curve and the selection.</summary>
        Public Function Combine() As Shape
            Dim list = Leaves()
            Dim keep = list.Last()
            keep.Paths = list.SelectMany(Function(l) l.Paths).ToList()
            keep.Kind = cdrShapeType.cdrCurveShape
            For Each l In list.Where(Function(q) q IsNot keep) : l.Delete() : Next
            Doc.Selection.Clear() : Doc.Selection.Add(keep)
            Return keep
        End Function

        '--- hit testing -----------------------------------------------------------------------

        ''' <summary>On the margin when an outlined leaf passes within the hot area of the point, else inside by even-odd over the flattened closed subpaths.</summary>
        Public Function IsOnShape(x As Double, y As Double, Optional hotArea As Double = -1) As cdrPositionOfPointOverShape
            Dim px = ToMM(x), py = ToMM(y), hot = If(hotArea < 0, DefaultHotArea, ToMM(hotArea))
            Dim res = cdrPositionOfPointOverShape.cdrOutsideShape
            For Each l In Leaves()
                If l.OutlineOn AndAlso Geo.DistanceTo(l.Paths, px, py) <= hot Then Return cdrPositionOfPointOverShape.cdrOnMarginOfShape
                If Geo.Inside(l.Paths, px, py) Then res = cdrPositionOfPointOverShape.cdrInsideShape
            Next
            Return res
        End Function

        '--- effects ---------------------------------------------------------------------------

        ''' <summary>
        ''' Contour rings offset by offset, 2*offset, ... (steps rings; to-center: until nothing is left), made with Clipper2
        ''' on the flattened outline: inside = negative offset; open curves are outlined on both sides.
        ''' </summary>
        Public Function CreateContour(direction As cdrContourDirection, offset As Double, Optional steps As Integer = 1,
                                      Optional blendType As cdrFountainFillBlendType = cdrFountainFillBlendType.cdrDirectFountainFillBlend,
                                      Optional outlineColor As Object = Nothing, Optional fillColor As Object = Nothing, Optional fillColor2 As Object = Nothing,
                                      Optional spacingAccel As Integer = 0, Optional colorAccel As Integer = 0,
                                      Optional endCapType As cdrContourEndCapType = cdrContourEndCapType.cdrContourButtCap,
                                      Optional cornerType As cdrContourCornerType = cdrContourCornerType.cdrContourCornerMitered,
                                      Optional miterLimit As Double = 15) As Effect
            ' Only direction, offset, steps, endCapType and cornerType take effect. The blend,
            ' colour and acceleration arguments, which CorelDRAW applies to the contour steps, are
            ' ignored, and so is miterLimit: Clipper2 gets a fixed miter limit of 2. Every ring
            ' copies the style of this shape's first leaf and holds only straight line nodes,
            ' unlike CorelDRAW, whose contour steps are curves.
            Dim src = AllPaths()
            Dim closed = Geo.ToClipper(src, True), open = Geo.ToClipper(src, False)
            Dim join = If(cornerType = cdrContourCornerType.cdrContourCornerRound, JoinType.Round,
                          If(cornerType = cdrContourCornerType.cdrContourCornerBevel, JoinType.Bevel, JoinType.Miter))
            Dim cap = If(endCapType = cdrContourEndCapType.cdrContourRoundCap, EndType.Round,
                         If(endCapType = cdrContourEndCapType.cdrContourSquareCap, EndType.Square, EndType.Butt))
            Dim off = ToMM(offset)
            Dim n = If(direction = cdrContourDirection.cdrContourToCenter AndAlso open.Count = 0 AndAlso off > 0, Integer.MaxValue, Math.Max(1, steps))
            Dim made As New List(Of Shape), above = Me
            For k = 1 To n
                Dim d = k * off, res As New PathsD()
                If closed.Count > 0 Then res.AddRange(Clipper.InflatePaths(closed, If(direction = cdrContourDirection.cdrContourOutside, d, -d), join, EndType.Polygon, 2, 4))
                If open.Count > 0 Then res.AddRange(Clipper.InflatePaths(open, d, join, cap, 2, 4))
                If res.Count = 0 Then Exit For
                above = above.NewCurveAbove(Geo.FromClipper(res, True))
                made.Add(above)
            Next
            Return New Effect(made)
        End Function

        ''' <summary>
        ''' The steps intermediate shapes from this shape to target, evenly spaced: node positions interpolated when both have
        ''' the same node structure, else the flattened subpaths resampled at the length fractions of both one's and the other's points
        ''' (so each keeps its corners) and interpolated.
        ''' </summary>
        Public Function CreateBlend(target As Shape, Optional steps As Integer = 20,
                                    Optional colorBlendType As cdrFountainFillBlendType = cdrFountainFillBlendType.cdrDirectFountainFillBlend,
                                    Optional mode As cdrBlendMode = cdrBlendMode.cdrBlendSteps, Optional spacing As Double = 0, Optional angle As Double = 0,
                                    Optional isLoop As Boolean = False, Optional path As Shape = Nothing, Optional rotateShapes As Boolean = False,
                                    Optional spacingAccel As Integer = 0, Optional colorAccel As Integer = 0, Optional accelSize As Boolean = False) As Effect
            ' Only target and steps take effect. colorBlendType, mode, spacing, angle, isLoop,
            ' path, rotateShapes and the acceleration arguments, which CorelDRAW honours, are
            ' ignored, so the steps are always spaced evenly along a straight line between the two
            ' shapes.
            Dim a = AllPaths(), b = target.AllPaths()
            Dim same = a.Count = b.Count AndAlso Enumerable.Range(0, a.Count).All(
                Function(i) a(i).Closed = b(i).Closed AndAlso a(i).Nodes.Count = b(i).Nodes.Count AndAlso
                    Enumerable.Range(0, a(i).Nodes.Count).All(Function(j) a(i).Nodes(j).IsCurve = b(i).Nodes(j).IsCurve))
            Dim sa = Leaves().First(), sb = target.Leaves().First()
            Dim made As New List(Of Shape), above = Me
            For k = 1 To steps
                Dim t = k / (steps + 1)
                Dim p As New List(Of PPath)
                If same Then
                    For i = 0 To a.Count - 1
                        Dim q = a(i).Clone()
                        For j = 0 To q.Nodes.Count - 1
                            Dim m = q.Nodes(j), e = b(i).Nodes(j)
                            m.X += t * (e.X - m.X) : m.Y += t * (e.Y - m.Y)
                            m.C1X += t * (e.C1X - m.C1X) : m.C1Y += t * (e.C1Y - m.C1Y)
                            m.C2X += t * (e.C2X - m.C2X) : m.C2Y += t * (e.C2Y - m.C2Y)
                        Next
                        p.Add(q)
                    Next
                Else
                    For i = 0 To Math.Max(a.Count, b.Count) - 1
                        Dim pa = a(Math.Min(i, a.Count - 1)), pb = b(Math.Min(i, b.Count - 1))
                        Dim fa = pa.Flatten(), fb = pb.Flatten()
                        Dim fr = Geo.Fractions(fa).Union(Geo.Fractions(fb)).OrderBy(Function(v) v).ToList()
                        Dim ra = Geo.Resample(fa, fr), rb = Geo.Resample(fb, fr)
                        Dim q As New PPath With {.Closed = pa.Closed AndAlso pb.Closed}
                        For j = 0 To fr.Count - If(q.Closed, 2, 1)
                            q.Nodes.Add(New PNode(ra(j).x + t * (rb(j).x - ra(j).x), ra(j).y + t * (rb(j).y - ra(j).y)))
                        Next
                        p.Add(q)
                    Next
                End If
                above = above.NewCurveAbove(p)
                above.CopyStyle(sa)
                For c = 0 To 2
                    above.FillRGB(c) = CInt(sa.FillRGB(c) + t * (sb.FillRGB(c) - sa.FillRGB(c)))
                    above.OutlineRGB(c) = CInt(sa.OutlineRGB(c) + t * (sb.OutlineRGB(c) - sa.OutlineRGB(c)))
                Next
                above.OutlineWidth = sa.OutlineWidth + t * (sb.OutlineWidth - sa.OutlineWidth)
                made.Add(above)
            Next
            Return New Effect(made)
        End Function

        ''' <summary>
        ''' The Clipper2 intersection of the two areas, or the pieces of an open curve inside the other's area, as a new curve with the
        ''' target's style just above the target (Nothing when empty). Source and target are deleted unless left.
        ''' </summary>
        Public Function Intersect(target As Shape, Optional leaveSource As Boolean = True, Optional leaveTarget As Boolean = True) As Shape
            Dim a = AllPaths(), b = target.AllPaths()
            Dim areaA = Geo.ToClipper(a, True), areaB = Geo.ToClipper(b, True)
            Dim c As New ClipperD(4)
            If areaA.Count > 0 AndAlso areaB.Count > 0 Then
                c.AddSubject(areaA) : c.AddClip(areaB)
            ElseIf areaB.Count > 0 Then
                c.AddOpenSubject(Geo.ToClipper(a, False)) : c.AddClip(areaB)
            Else
                c.AddOpenSubject(Geo.ToClipper(b, False)) : c.AddClip(areaA)
            End If
            Dim closedRes As New PathsD(), openRes As New PathsD()
            c.Execute(ClipType.Intersection, FillRule.EvenOdd, closedRes, openRes)
            Dim p = Geo.FromClipper(closedRes, True)
            p.AddRange(Geo.FromClipper(openRes, False))
            Dim res As Shape = Nothing
            If p.Count > 0 Then res = target.NewCurveAbove(p)
            If Not leaveSource Then Delete()
            If Not leaveTarget Then target.Delete()
            Return res
        End Function

        Public Sub SetRotationCenter(x As Double, y As Double)
            HasRc = True : RcX = ToMM(x) : RcY = ToMM(y)
        End Sub

        ''' <summary>A locked shape keeps its place in the drawing; the flag is kept in the drawing file.</summary>
        Public Property Locked As Boolean

        ''' <summary>
        ''' These transparency and arrowhead values are only stored. Neither ConvertToBitmap nor the
        ''' BMP export paints them, while in CorelDRAW they change how the shape is drawn.
        ''' </summary>
        Friend Transp As Integer, TranspTo As cdrTransparencyAppliedTo, TranspMode As cdrMergeMode
        Friend StartArrowNo As Integer, EndArrowNo As Integer

        Public ReadOnly Property Transparency As Transparency
            Get
                Return New Transparency(Leaves())
            End Get
        End Property

        ''' <summary>Moves the shape so its box lines up with the target's box (left, right, centre; top, bottom, middle).</summary>
        Public Sub AlignToShape(type As cdrAlignType, target As Shape, Optional textAlignOrigin As cdrTextAlignOrigin = cdrTextAlignOrigin.cdrTextAlignBoundingBox)
            ' textAlignOrigin is ignored: text is always aligned by its bounding box, which is
            ' CorelDRAW's behaviour only for cdrTextAlignBoundingBox.
            Dim b = Bounds(), t = target.Bounds()
            Dim h = CInt(type) And 3, v = CInt(type) And 12
            Dim dx = If(h = cdrAlignType.cdrAlignHCenter, (t(0) + t(2) - b(0) - b(2)) / 2, If(h = cdrAlignType.cdrAlignLeft, t(0) - b(0), If(h = cdrAlignType.cdrAlignRight, t(2) - b(2), 0)))
            Dim dy = If(v = cdrAlignType.cdrAlignVCenter, (t(1) + t(3) - b(1) - b(3)) / 2, If(v = cdrAlignType.cdrAlignTop, t(3) - b(3), If(v = cdrAlignType.cdrAlignBottom, t(1) - b(1), 0)))
            MoveMM(dx, dy)
        End Sub

        ''' <summary>BreakApart, returning the pieces (this shape first) as a range.</summary>
        Public Function BreakApartEx() As ShapeRange
            BreakApart()
            Return New ShapeRange(Doc.Selection)
        End Function

        ''' <summary>The position of the given reference point of the bounding box.</summary>
        Public Sub GetPositionEx(referencePoint As cdrReferencePoint, ByRef x As Double, ByRef y As Double)
            Dim p = RefPoint(referencePoint)
            x = FromMM(p(0)) : y = FromMM(p(1))
        End Sub

        ''' <summary>The shape a bitmap was made from, and its fill painted into a picture (bitmap shapes only).</summary>
        Friend Source As Shape, Image As Drawing.Bitmap

        ''' <summary>
        ''' Replaces the shape by a bitmap shape over its bounding box, the fill of its leaves painted at the resolution
        ''' (dpi) on white (or transparent); the bitmap becomes the selection.
        ''' </summary>
        Public Function ConvertToBitmap(Optional bitDepth As Integer = 24, Optional grayscale As Boolean = False, Optional dithered As Boolean = False,
                                        Optional transparentBG As Boolean = False, Optional resolution As Integer = 72,
                                        Optional antiAliasing As cdrAntiAliasingType = cdrAntiAliasingType.cdrNormalAntiAliasing,
                                        Optional useColorProfile As Boolean = True, Optional multiChannel As Boolean = False,
                                        Optional alwaysOverprintBlack As Boolean = False, Optional overprintBlackLimit As Integer = 95) As Shape
            ' Only resolution and transparentBG take effect. bitDepth, grayscale, dithered,
            ' antiAliasing and the colour-profile and overprint arguments are ignored, so the
            ' picture is always the default 32-bit ARGB format of System.Drawing. Outlines and
            ' transparency are not painted, and any fill other than uniform is painted in its
            ' start colour, while CorelDRAW renders the shape as it looks.
            Dim b = Bounds(), px = resolution / 25.4
            Dim bmp As New Shape(Doc, cdrShapeType.cdrBitmapShape) With {.Container = Container, .OutlineOn = False, .Source = Me}
            bmp.Paths.Add(Geo.RectPath(b(0), b(1), b(2) - b(0), b(3) - b(1)))
            bmp.Image = New Drawing.Bitmap(Math.Max(1, CInt(Math.Ceiling((b(2) - b(0)) * px))), Math.Max(1, CInt(Math.Ceiling((b(3) - b(1)) * px))))
            Using g = Drawing.Graphics.FromImage(bmp.Image)
                If Not transparentBG Then g.Clear(Drawing.Color.White)
                For Each l In Leaves().Where(Function(q) q.FillType <> cdrFillType.cdrNoFill)
                    Dim c = If(l.FillType = cdrFillType.cdrUniformFill, l.FillRGB, l.FStart)
                    Using gp As New Drawing.Drawing2D.GraphicsPath(Drawing.Drawing2D.FillMode.Alternate), br As New Drawing.SolidBrush(Drawing.Color.FromArgb(c(0), c(1), c(2)))
                        For Each p In l.Paths.Where(Function(q) q.Closed)
                            gp.AddPolygon(p.Flatten().Select(Function(q) New Drawing.PointF(CSng((q.x - b(0)) * px), CSng((b(3) - q.y) * px))).ToArray())
                        Next
                        g.FillPath(br, gp)
                    End Using
                Next
            End Using
            Container.Insert(Container.IndexOf(Me) + 1, bmp)
            Delete()
            Doc.Selection.Clear() : Doc.Selection.Add(bmp)
            Return bmp
        End Function

        ''' <summary>The bitmap of a bitmap shape; Nothing for other shapes.</summary>
        Public ReadOnly Property Bitmap As ShapeBitmap
            Get
                Return If(Kind = cdrShapeType.cdrBitmapShape, New ShapeBitmap(Me), Nothing)
            End Get
        End Property

        ''' <summary>Ungroups the group and every group inside it: its leaves take its place and join the selection.</summary>
        Public Sub UngroupAllEx()
            If Kind = cdrShapeType.cdrSelectionShape Then
                For Each s In Doc.Selection.ToList() : s.UngroupAllEx() : Next
                Return
            End If
            If Kind <> cdrShapeType.cdrGroupShape Then Return
            Dim i = Container.IndexOf(Me), list = Leaves()
            Container.RemoveAt(i)
            Container.InsertRange(i, list)
            For Each l In list : l.Container = Container : Next
            Doc.Selection.Remove(Me)
            Doc.Selection.AddRange(list)
            Children = New List(Of Shape)
        End Sub

        ''' <summary>Whether the shape takes an outline: not a bitmap or a group.</summary>
        Public ReadOnly Property CanHaveOutline As Boolean
            Get
                Return Kind <> cdrShapeType.cdrBitmapShape AndAlso Kind <> cdrShapeType.cdrGroupShape
            End Get
        End Property
    End Class

    ''' <summary>A contour or blend: the shapes it made.</summary>
    Public Class Effect
        Private ReadOnly Made As List(Of Shape)

        Friend Sub New(made As List(Of Shape))
            Me.Made = made
        End Sub

        ''' <summary>The made shapes as a ShapeRange; Nothing when the effect made none.</summary>
        Public Function Separate() As ShapeRange
            Return If(Made.Count = 0, Nothing, New ShapeRange(Made))
        End Function
    End Class

    ''' <summary>The bitmap of a bitmap shape.</summary>
    Public Class ShapeBitmap
        Private ReadOnly Sh As Shape

        Friend Sub New(s As Shape)
            Sh = s
        End Sub

        ''' <summary>A trace of the bitmap; Finish makes it (plain: the outline of what the bitmap was made from).</summary>
        Public Function Trace(traceType As cdrTraceType, Optional smoothing As Integer = -1, Optional detailLevel As Integer = -1,
                              Optional colorMode As cdrColorType = cdrColorType.cdrColorRGB, Optional paletteType As cdrImagePaletteType = cdrImagePaletteType.cdrPaletteOptimized,
                              Optional colorCount As Integer = -1, Optional deleteOriginalObject As Boolean = True, Optional removeBackground As Boolean = True,
                              Optional removeEntireBackColor As Boolean = True) As TraceSettings
            ' Every tracing argument except deleteOriginalObject is ignored, whereas CorelDRAW
            ' uses them to steer the trace.
            Return New TraceSettings(Sh, deleteOriginalObject)
        End Function
    End Class

    Public Class TraceSettings
        Private ReadOnly Sh As Shape, DeleteOriginal As Boolean

        Friend Sub New(s As Shape, deleteOriginal As Boolean)
            Sh = s : Me.DeleteOriginal = deleteOriginal
        End Sub

        ''' <summary>
        ''' Places the traced curve above the bitmap: the closed subpaths of the shape the bitmap was made from, filled with
        ''' its colour, no outline; it becomes the selection (the bitmap is deleted when asked).
        ''' </summary>
        Public Sub Finish()
            ' No pixels are traced: the result copies the closed subpaths of the filled leaves of
            ' the shape the bitmap was made from. A bitmap not made by ConvertToBitmap has no
            ' source. Its own leaf is unfilled, so p stays empty and no curve is made. CorelDRAW
            ' instead traces the image itself.
            Dim src = If(Sh.Source, Sh).Leaves().Where(Function(l) l.FillType <> cdrFillType.cdrNoFill).ToList()
            Dim p = Geo.ClonePaths(src.SelectMany(Function(l) l.Paths).Where(Function(q) q.Closed).ToList())
            If p.Count = 0 Then Return
            Dim t = Sh.NewCurveAbove(p)
            t.CopyStyle(src(0))
            t.OutlineOn = False
            If DeleteOriginal Then Sh.Delete()
            t.CreateSelection()
        End Sub
    End Class

End Namespace
