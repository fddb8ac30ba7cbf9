' Stand-in for the CorelDRAW object model: a free list of shapes (1-based).

Namespace CorelDRAW

    Public Class ShapeRange
        Implements IEnumerable(Of Shape)

        Friend Items As New List(Of Shape)

        Public Sub New()
        End Sub

        Friend Sub New(shapes As IEnumerable(Of Shape))
            Items.AddRange(shapes)
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return Items.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(index As Integer) As Shape
            Get
                Return Items(index - 1)
            End Get
        End Property

        ''' <summary>The range itself (a range's Shapes are its items).</summary>
        Public ReadOnly Property Shapes As ShapeRange
            Get
                Return Me
            End Get
        End Property

        ''' <summary>A selection-kind shape adds the shapes selected at that moment.</summary>
        Public Sub Add(shape As Shape)
            If shape.Kind = cdrShapeType.cdrSelectionShape Then Items.AddRange(shape.Doc.Selection) Else Items.Add(shape)
        End Sub

        Public Sub AddRange(range As ShapeRange)
            Items.AddRange(range.Items)
        End Sub

        Public Sub Remove(index As Integer)
            Items.RemoveAt(index - 1)
        End Sub

        Public Sub CreateSelection()
            If Items.Count = 0 Then Return
            Dim d = Items(0).Doc
            d.Selection.Clear()
            ' A shape deleted since it joined the range is no longer in the drawing, so it is not selected.
            d.Selection.AddRange(Items.Where(Function(s) s.Container IsNot Nothing AndAlso s.Container.Contains(s)))
        End Sub

        Public Sub AddToSelection()
            For Each s In Items : s.AddToSelection() : Next
        End Sub

        Public Sub RemoveFromSelection()
            For Each s In Items : s.RemoveFromSelection() : Next
        End Sub

        Public Sub RotateEx(angle As Double, centerX As Double, centerY As Double)
            For Each s In Items : s.RotateEx(angle, centerX, centerY) : Next
        End Sub

        Public Sub Delete()
            For Each s In Items : s.Delete() : Next
        End Sub

        Public Sub OrderToBack()
            Shape.OrderBack(Items)
        End Sub

        Public Sub OrderToFront()
            Shape.OrderFront(Items)
        End Sub

        ''' <summary>Groups the shapes of the range; the group becomes the selection.</summary>
        Public Function Group() As Shape
            Return Shape.MakeGroup(Items(0).Doc, Items)
        End Function

        ''' <summary>Copies of every shape, each just above its original and moved by the offset.</summary>
        Public Function Duplicate(Optional offsetX As Double = 0, Optional offsetY As Double = 0) As ShapeRange
            Return New ShapeRange(Items.Select(Function(s) s.Duplicate(offsetX, offsetY)).ToList())
        End Function

        ''' <summary>The bounding box of all shapes of the range, in document units.</summary>
        Public Sub GetBoundingBox(ByRef x As Double, ByRef y As Double, ByRef width As Double, ByRef height As Double, Optional useOutline As Boolean = False)
            Dim b As Double() = Nothing
            For Each s In Items
                Dim sb = s.Bounds()
                b = Geo.Grow(b, sb(0), sb(1), sb(2), sb(3))
            Next
            If b Is Nothing Then Return
            Dim d = Items(0).Doc
            x = d.FromMM(b(0)) : y = d.FromMM(b(1)) : width = d.FromMM(b(2) - b(0)) : height = d.FromMM(b(3) - b(1))
        End Sub

        Public Function GetEnumerator() As IEnumerator(Of Shape) Implements IEnumerable(Of Shape).GetEnumerator
            Return Items.ToList().GetEnumerator()
        End Function

        Private Function GetEnumerator1() As IEnumerator Implements IEnumerable.GetEnumerator
            Return GetEnumerator()
        End Function
        ''' <summary>
        ''' The shapes of the range (and their descendants when recursive) whose name matches name (with *
        ''' and ? wildcards), whose type is type (cdrNoShape: any) and that meet the query. Only the plain
        ''' queries @name='…' and @type='…' are read; a query text it cannot read is ignored.
        ''' </summary>
        Public Function FindShapes(Optional name As String = Nothing, Optional type As cdrShapeType = cdrShapeType.cdrNoShape,
                                   Optional recursive As Boolean = True, Optional query As String = Nothing) As ShapeRange
            Dim found As New ShapeRange
            Dim m = If(query Is Nothing, Nothing, Text.RegularExpressions.Regex.Match(query, "^\s*@(name|type)\s*=\s*'([^']*)'\s*$"))
            For Each s In Items.SelectMany(Function(x) If(recursive, x.SelfAndDescendants(), {x}))
                If name IsNot Nothing AndAlso Not s.Name Like name Then Continue For
                If type <> cdrShapeType.cdrNoShape AndAlso s.Type <> type Then Continue For
                If m IsNot Nothing AndAlso m.Success Then
                    If m.Groups(1).Value = "name" AndAlso Not s.Name Like m.Groups(2).Value Then Continue For
                    If m.Groups(1).Value = "type" AndAlso Not s.Type.ToString().Substring(3).StartsWith(m.Groups(2).Value, StringComparison.OrdinalIgnoreCase) Then Continue For
                End If
                found.Add(s)
            Next
            Return found
        End Function

        Public Sub Unlock()
            For Each s In Items : s.Locked = False : Next
        End Sub

        ''' <summary>Ungroups every group of the range; the range's shapes, with each group's children in its place, become the selection and are returned.</summary>
        Public Function UngroupEx() As ShapeRange
            Dim res As New ShapeRange
            For Each s In Items
                If s.Type = cdrShapeType.cdrGroupShape Then res.Items.AddRange(s.Shapes.Items) : s.Ungroup() Else res.Add(s)
            Next
            res.CreateSelection()
            Return res
        End Function

        ''' <summary>The first shape FindShapes gives that has the static id (0: any).</summary>
        Public Function FindShape(Optional name As String = Nothing, Optional type As cdrShapeType = cdrShapeType.cdrNoShape, Optional staticID As Integer = 0,
                                  Optional recursive As Boolean = True, Optional query As String = Nothing) As Shape
            Return FindShapes(name, type, recursive, query).Items.FirstOrDefault(Function(s) staticID = 0 OrElse s.Id = staticID)
        End Function

        ''' <summary>
        ''' Moves the shapes so the edge or centre the type names is evenly spaced between the shapes that have it
        ''' first and last (left to right, bottom to top); the page extent is not modelled.
        ''' </summary>
        Public Sub Distribute(type As cdrDistributeType, Optional pageExtent As Boolean = False)
            Dim horizontal = type <= cdrDistributeType.cdrDistributeHCenter
            Dim lo = If(horizontal, 0, 1), hi = If(horizontal, 2, 3)
            Dim key As Func(Of Shape, Double) = Function(s)
                                                    Dim b = s.Bounds()
                                                    Select Case type
                                                        Case cdrDistributeType.cdrDistributeLeft, cdrDistributeType.cdrDistributeBottom : Return b(lo)
                                                        Case cdrDistributeType.cdrDistributeRight, cdrDistributeType.cdrDistributeTop : Return b(hi)
                                                        Case Else : Return (b(lo) + b(hi)) / 2
                                                    End Select
                                                End Function
            Dim sorted = Items.OrderBy(key).ToList()
            Dim first = key(sorted(0)), stepSize = (key(sorted.Last()) - first) / (sorted.Count - 1)
            For i = 1 To sorted.Count - 2
                Dim d = first + i * stepSize - key(sorted(i))
                sorted(i).Transform(Affine.Translate(If(horizontal, d, 0), If(horizontal, 0, d)))
            Next
        End Sub

        ''' <summary>The shapes as a new range.</summary>
        Public Function All() As ShapeRange
            Return New ShapeRange(Items)
        End Function

        Public Sub ApplyUniformFill(color As Color)
            For Each s In Items : s.Fill.ApplyUniformFill(color) : Next
        End Sub

    End Class

End Namespace
