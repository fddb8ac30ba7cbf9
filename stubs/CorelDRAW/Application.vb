' Stand-in for the CorelDRAW object model: the application, holding one in-memory document.
Imports System.Runtime.InteropServices

Namespace CorelDRAW

    <ComVisible(True), ProgId("CorelDRAW.Application")>
    Public Class Application
        Friend Doc As Document
        Friend DrawingPath As String

        ''' <summary>Opens the drawing named by CORELDRAW_DRAWING (none or missing: an empty document) and writes it back at exit.</summary>
        Public Sub New()
            DrawingPath = Environment.GetEnvironmentVariable("CORELDRAW_DRAWING")
            Doc = New Document(Me)
            If Not String.IsNullOrEmpty(DrawingPath) AndAlso IO.File.Exists(DrawingPath) Then DrawingFile.Load(Doc, DrawingPath)
            AddHandler AppDomain.CurrentDomain.ProcessExit, Sub() Save()
        End Sub

        Friend Sub Save()
            If Not String.IsNullOrEmpty(DrawingPath) Then DrawingFile.Save(Doc, DrawingPath)
        End Sub

        Public Property Visible As Boolean = True
        Public Property Optimization As Boolean
        Public Property EventsEnabled As Boolean = True

        Public ReadOnly Property Application As Application
            Get
                Return Me
            End Get
        End Property

        Public Sub Refresh()
        End Sub

        Public ReadOnly Property ActiveWindow As New Window
        Public ReadOnly Property Windows As New AppWindows
        Public ReadOnly Property Clipboard As New AppClipboard

        Public ReadOnly Property ActiveDocument As Document
            Get
                Return Doc
            End Get
        End Property

        Public ReadOnly Property Documents As Documents
            Get
                Return New Documents(Doc)
            End Get
        End Property

        Public ReadOnly Property ActivePage As Page
            Get
                Return Doc.ActivePage
            End Get
        End Property

        Public ReadOnly Property ActiveLayer As Layer
            Get
                Return Doc.ActiveLayer
            End Get
        End Property

        ''' <summary>A selection-kind shape: its Shapes are the selected shapes.</summary>
        Public ReadOnly Property ActiveSelection As Shape
            Get
                Return Doc.SelectionShape()
            End Get
        End Property

        Public ReadOnly Property ActiveSelectionRange As ShapeRange
            Get
                Return New ShapeRange(Doc.Selection)
            End Get
        End Property

        ''' <summary>The last created or selected shape; Nothing when nothing is selected.</summary>
        Public ReadOnly Property ActiveShape As Shape
            Get
                Return Doc.Selection.LastOrDefault()
            End Get
        End Property

        Public Function CreateRGBColor(red As Integer, green As Integer, blue As Integer) As Color
            Dim c As New Color
            c.RGBAssign(red, green, blue)
            Return c
        End Function
    End Class

    Public Class Window
        Public Sub Refresh()
        End Sub
    End Class

    Public Class AppWindows
        Public Sub Refresh()
        End Sub
    End Class

    Public Class AppClipboard
        Public Sub Clear()
        End Sub
    End Class

    Public Class Documents
        Private ReadOnly Doc As Document

        Friend Sub New(d As Document)
            Doc = d
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return 1
            End Get
        End Property

        Default Public ReadOnly Property Item(index As Integer) As Document
            Get
                Return Doc
            End Get
        End Property
    End Class

End Namespace
