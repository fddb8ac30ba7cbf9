' Stand-in for the CorelDRAW object model: colours, fills and outlines.

Namespace CorelDRAW

    ''' <summary>An RGB colour; one read from a fill or outline is bound to it, so changing it changes the fill or outline.</summary>
    Public Class Color
        Private R, G, B As Integer
        Friend Changed As Action(Of Integer())

        Public Sub New()
        End Sub

        Friend Sub New(rgb As Integer(), changed As Action(Of Integer()))
            R = rgb(0) : G = rgb(1) : B = rgb(2)
            Me.Changed = changed
        End Sub

        Friend Function RGB() As Integer()
            Return {R, G, B}
        End Function

        Private Sub Assign(red As Integer, green As Integer, blue As Integer)
            R = red : G = green : B = blue
            If Changed IsNot Nothing Then Changed(RGB())
        End Sub

        Public Sub RGBAssign(red As Integer, green As Integer, blue As Integer)
            Assign(red, green, blue)
        End Sub

        Public Sub CopyAssign(source As Color)
            Assign(source.R, source.G, source.B)
        End Sub

        ''' <summary>
        ''' Empty: colours here only ever hold RGB values, while CorelDRAW converts a colour held in
        ''' another model, such as CMYK, to RGB.
        ''' </summary>
        Public Sub ConvertToRGB()
        End Sub

        Public ReadOnly Property Type As cdrColorType
            Get
                ' Always RGB in this stub, whereas CorelDRAW reports the model the colour is
                ' actually held in.
                Return cdrColorType.cdrColorRGB
            End Get
        End Property

        Public Property RGBRed As Integer
            Get
                Return R
            End Get
            Set(value As Integer)
                Assign(value, G, B)
            End Set
        End Property

        Public Property RGBGreen As Integer
            Get
                Return G
            End Get
            Set(value As Integer)
                Assign(R, value, B)
            End Set
        End Property

        Public Property RGBBlue As Integer
            Get
                Return B
            End Get
            Set(value As Integer)
                Assign(R, G, value)
            End Set
        End Property
    End Class

    ''' <summary>The creatable colour class of the type library; the same as Color.</summary>
    Public Class ColorClass
        Inherits Color
    End Class

    ''' <summary>The fill of a shape (of every leaf of a group or selection; read from the first).</summary>
    Public Class Fill
        Private ReadOnly Leaves As List(Of Shape)

        Friend Sub New(leaves As List(Of Shape))
            Me.Leaves = leaves
        End Sub

        Private ReadOnly Property First As Shape
            Get
                Return Leaves.FirstOrDefault()
            End Get
        End Property

        Public Property Type As cdrFillType
            Get
                Return If(First Is Nothing, cdrFillType.cdrNoFill, First.FillType)
            End Get
            Set(value As cdrFillType)
                For Each s In Leaves : s.FillType = value : Next
            End Set
        End Property

        ''' <summary>Changing this colour gives the shapes a uniform fill of it.</summary>
        Public ReadOnly Property UniformColor As Color
            Get
                Return New Color(If(First Is Nothing, {0, 0, 0}, First.FillRGB), Sub(c) ApplyUniform(c))
            End Get
        End Property

        Private Sub ApplyUniform(c As Integer())
            For Each s In Leaves
                s.FillType = cdrFillType.cdrUniformFill : s.FillRGB = CType(c.Clone(), Integer())
            Next
        End Sub

        Public Sub ApplyUniformFill(color As Color)
            ApplyUniform(color.RGB())
        End Sub

        Public ReadOnly Property Fountain As FountainFill
            Get
                Return New FountainFill(Leaves)
            End Get
        End Property
    End Class

    Public Class FountainFill
        Private ReadOnly Leaves As List(Of Shape)

        Friend Sub New(leaves As List(Of Shape))
            Me.Leaves = leaves
        End Sub

        Public ReadOnly Property StartColor As Color
            Get
                Return New Color(If(Leaves.Count = 0, {0, 0, 0}, Leaves(0).FStart), Sub(c) Leaves.ForEach(Sub(s) s.FStart = CType(c.Clone(), Integer())))
            End Get
        End Property

    End Class

    ''' <summary>The outline of a shape (of every leaf of a group or selection; read from the first). Width is in document units.</summary>
    Public Class Outline
        Private ReadOnly Leaves As List(Of Shape)

        Friend Sub New(leaves As List(Of Shape))
            Me.Leaves = leaves
        End Sub

        Public Property Type As cdrOutlineType
            Get
                Return If(Leaves.Count > 0 AndAlso Leaves(0).OutlineOn, cdrOutlineType.cdrOutline, cdrOutlineType.cdrNoOutline)
            End Get
            Set(value As cdrOutlineType)
                For Each s In Leaves : s.OutlineOn = value = cdrOutlineType.cdrOutline : Next
            End Set
        End Property

        ''' <summary>Changing (or setting) this colour gives the shapes an outline of it.</summary>
        Public Property Color As Color
            Get
                Return New Color(If(Leaves.Count = 0, {0, 0, 0}, Leaves(0).OutlineRGB), AddressOf ApplyColor)
            End Get
            Set(value As Color)
                ApplyColor(value.RGB())
            End Set
        End Property

        Private Sub ApplyColor(c As Integer())
            For Each s In Leaves
                s.OutlineOn = True : s.OutlineRGB = CType(c.Clone(), Integer())
            Next
        End Sub

        Public Property Width As Double
            Get
                Return If(Leaves.Count = 0, 0, Leaves(0).Doc.FromMM(Leaves(0).OutlineWidth))
            End Get
            Set(value As Double)
                For Each s In Leaves
                    s.OutlineWidth = s.Doc.ToMM(value) : s.OutlineOn = value > 0
                Next
            End Set
        End Property

        Public Sub SetNoOutline()
            Type = cdrOutlineType.cdrNoOutline
        End Sub

        Public Property StartArrow As ArrowHead
            Get
                Return New ArrowHead(If(Leaves.Count = 0, 0, Leaves(0).StartArrowNo))
            End Get
            Set(value As ArrowHead)
                For Each s In Leaves : s.StartArrowNo = value.Index : Next
            End Set
        End Property

        Public Property EndArrow As ArrowHead
            Get
                Return New ArrowHead(If(Leaves.Count = 0, 0, Leaves(0).EndArrowNo))
            End Get
            Set(value As ArrowHead)
                For Each s In Leaves : s.EndArrowNo = value.Index : Next
            End Set
        End Property

        ''' <summary>Sets the properties given; the others stay.</summary>
        Public Sub SetProperties(Optional width As Double = -1, Optional style As Object = Nothing, Optional color As Color = Nothing,
                                 Optional startArrow As ArrowHead = Nothing, Optional endArrow As ArrowHead = Nothing)
            ' The style argument is never read, so the line style stays as it was, while CorelDRAW
            ' applies the style passed in.
            If width >= 0 Then Me.Width = width
            If color IsNot Nothing Then Me.Color = color
            If startArrow IsNot Nothing Then Me.StartArrow = startArrow
            If endArrow IsNot Nothing Then Me.EndArrow = endArrow
        End Sub
    End Class

    ''' <summary>The transparency of a shape (of every leaf; read from the first): 0 is none, 100 fully transparent.</summary>
    Public Class Transparency
        Private ReadOnly Leaves As List(Of Shape)

        Friend Sub New(leaves As List(Of Shape))
            Me.Leaves = leaves
        End Sub

        Public Sub ApplyUniformTransparency(value As Integer)
            For Each s In Leaves : s.Transp = value : Next
        End Sub

        Public Property AppliedTo As cdrTransparencyAppliedTo
            Get
                Return If(Leaves.Count = 0, cdrTransparencyAppliedTo.cdrApplyToFill, Leaves(0).TranspTo)
            End Get
            Set(value As cdrTransparencyAppliedTo)
                For Each s In Leaves : s.TranspTo = value : Next
            End Set
        End Property

        Public Property MergeMode As cdrMergeMode
            Get
                Return If(Leaves.Count = 0, cdrMergeMode.cdrMergeNormal, Leaves(0).TranspMode)
            End Get
            Set(value As cdrMergeMode)
                For Each s In Leaves : s.TranspMode = value : Next
            End Set
        End Property
    End Class

End Namespace
