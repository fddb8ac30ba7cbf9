' Turns the current CorelDRAW selection into a mosaic. It exports the selection to a small bitmap,
' lets the user clean and recolour that bitmap, and then places one copy of a picked element for
' each sampled pixel. frmMatrBit_Load calls ExportSelection, which puts the export into the hidden
' PictureBox1, kept as the source, and into PictureBox9, the editable preview. The colour
' trackbars set RebuildPreview, and the Paint handler then redraws PictureBox9 from PictureBox1
' through a colour matrix; the click tools, brush, invert, threshold and resize buttons edit
' PictureBox9 directly. Button1_Click must run before Button3_Click because it records the element
' B_Sh and its size, and Button3_Click then walks a square or staggered grid over the selection,
' reads the preview pixel for each cell and duplicates the element there in that colour.
' Throughout, pixels equal to BkIm, the panel background colour, count as empty, so erasing to
' BkIm removes cells from the result.
Imports CorelDRAW
Imports System.Drawing.Imaging
Imports Color = System.Drawing.Color

Public Class frmMatrBit
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Colour taken by the screen sampler; the brush (BrushOn) paints with it.
    ''' </summary>
    Dim BkCol As System.Drawing.Color
    ''' <summary>
    ''' Ruler unit of the document, read at load and set back as the document unit before any sizes
    ''' are computed.
    ''' </summary>
    Dim myUnits As cdrUnit
    ''' <summary>
    ''' Unit caption from R.GetString, shown beside the size fields.
    ''' </summary>
    Dim MF As String
    ''' <summary>
    ''' Spin step for the size fields in the current unit, for example 1 for millimetres and 0.1 for
    ''' centimetres, set in frmMatrBit_Load.
    ''' </summary>
    Dim pf As Single
    ''' <summary>
    ''' Selection captured at load; it is the source of the export, and after placement it is sent
    ''' to the back or deleted.
    ''' </summary>
    Dim SR As ShapeRange
    ''' <summary>
    ''' Width and height of SR's bounding box in document units; the grid pitch and the pixel
    ''' mapping both scale by them.
    ''' </summary>
    Dim XM, YM As Double
    ''' <summary>
    ''' Export size in pixels: the width is fixed at 210 and the height keeps the selection's aspect
    ''' ratio.
    ''' </summary>
    Dim RasterWidth, RasterHeight As Integer
    ''' <summary>
    ''' Corner of SR's bounding box. Button3_Click adds YM to TopOffset to reach the top edge, so
    ''' TopOffset is used as the lower edge.
    ''' </summary>
    Dim LeftOffset, TopOffset As Double
    ''' <summary>
    ''' Colour clicked by the select and knife tools, the reference for their distance test.
    ''' </summary>
    Dim Bcol As Color
    ''' <summary>
    ''' Background colour copied from Panel1 at each export. Pixels with exactly this RGB are what
    ''' the tools erase to, and Button3_Click places no cell on them.
    ''' </summary>
    Dim BkIm As Color
    ''' <summary>
    ''' Working folder under the user's application data, where ExportSelection writes its temporary
    ''' file.
    ''' </summary>
    Dim Dat As String = (Environ("APPDATA") & "\Bellario\MatrBox")
    ''' <summary>
    ''' Armed by Button2; the next click on the preview clears every pixel near the clicked colour
    ''' and then disarms.
    ''' </summary>
    Dim SelTool As Boolean
    ''' <summary>
    ''' Element picked in Button1_Click; each mosaic cell is a duplicate of it.
    ''' </summary>
    Dim B_Sh As Shape
    ''' <summary>
    ''' Set by Button1_Click; Button3_Click refuses to run while it is False.
    ''' </summary>
    Dim ElementPicked As Boolean
    ''' <summary>
    ''' Picked element size in millimetres.
    ''' </summary>
    Dim Bwpj, Bhpj As Single
    ''' <summary>
    ''' True when the picked element has a fountain fill, so cells set the fountain start colour
    ''' instead of the uniform fill.
    ''' </summary>
    Dim brst As Boolean = False
    ''' <summary>
    ''' Press point on the preview, the anchor for drag panning.
    ''' </summary>
    Dim Bpoint As New Point
    ''' <summary>
    ''' Stays 0 in all shown code, so it drops out of the darkness scaling in Button3_Click.
    ''' </summary>
    Dim PrP As Integer = 0
    ''' <summary>
    ''' Progress window kept for the form's lifetime; showProg configures it and adds rowProgress to
    ''' it.
    ''' </summary>
    Dim progressWindow As New Form
    Dim rowProgress As New System.Windows.Forms.ProgressBar
    ''' <summary>
    ''' Element size in the ruler unit; the column and row pitch of the grid are built from it.
    ''' </summary>
    Dim BwBnt, BhBnt As Single
    Dim StPos As New Point
    Dim grabX, grabY As Integer
    ''' <summary>
    ''' Tells PictureBox9_Paint to run the colour filter once; controls that change a filter value
    ''' set it before invalidating.
    ''' </summary>
    Dim RebuildPreview As Boolean = False
    Dim EraserOn As Boolean = False
    Dim BrushOn As Boolean = False
    ''' <summary>
    ''' Armed by Button13; the next click trims the clicked colour inward from the image edges and
    ''' then disarms.
    ''' </summary>
    Dim KnifeOn As Boolean = False
    ''' <summary>
    ''' Has a value only between a press and a release on the preview, and brush and eraser paint
    ''' only while it does.
    ''' </summary>
    Dim prevPoint As Point? = Nothing
    Dim Bdeltax, BdeltaY As Double

    ''' <summary>
    ''' Polled by Timer2 to detect the left mouse button anywhere on screen, including outside this
    ''' form.
    ''' </summary>
    Private Declare Function GetAsyncKeyState Lib "user32" (ByVal vkey As Integer) As Integer

    ''' <summary>
    ''' PictureBox9_MouseDown has no Handles clause, so it is attached here by hand.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        AddHandler PictureBox9.MouseDown, AddressOf PictureBox9_MouseDown
    End Sub

#Region "Form"
    Private Sub frmMatrBit_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseDown
        ' grabX and grabY hold the cursor offset inside the form at mouse down. The move handler keeps
        ' that offset so the form follows the cursor.
        grabX = Control.MousePosition.X - Me.Location.X
        grabY = Control.MousePosition.Y - Me.Location.Y
    End Sub
    Private Sub frmMatrBit_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseMove
        If e.Button = Windows.Forms.MouseButtons.Left Then
            StPos = Control.MousePosition
            StPos.X = StPos.X - grabX
            StPos.Y = StPos.Y - grabY
            Me.Location = StPos
        End If
    End Sub

    ''' <summary>
    ''' Scales by procent percent, so a width of 210 at 120 percent gives 252. A result narrower
    ''' than 210 snaps back to RasterWidth by RasterHeight: 210 at 80 percent gives 168, so the
    ''' image returns to 210, and shrinking never goes below the export size.
    ''' </summary>
    Private Function ResizeBitMap(ByVal bmp As Image, ByVal procent As Integer) As Image
        Dim grf As Graphics
        Dim m_Width As Integer
        m_Width = Convert.ToInt32(bmp.Width * procent) / 100
        Dim m_Height As Integer
        m_Height = Convert.ToInt32(bmp.Height * procent) / 100
        If m_Width < 210 Then
            m_Width = RasterWidth
            m_Height = RasterHeight
        End If
        Dim myImg As New Bitmap(bmp, m_Width, m_Height)
        grf = Graphics.FromImage(myImg)
        grf.Dispose()
        ResizeBitMap = myImg
    End Function

    ''' <summary>
    ''' Button4_Click also calls this handler, and running it again re-exports the selection with
    ''' the current NumericUpDown3 colour count. It stops with a message when no shape is active,
    ''' and any failure, such as an unreadable cnfg.xml, is caught and shown.
    ''' </summary>
    Private Sub frmMatrBit_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            If CorelApp.ActiveShape Is Nothing Then
                MsgBox(R.GetString(80), MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            ' Button3_Click switches the reference point to centre while it places each cell and
            ' restores bottom-left after the cell is placed.
            CorelApp.ActiveDocument.ReferencePoint = cdrReferencePoint.cdrBottomLeft
            myUnits = CorelApp.ActiveDocument.Rulers.HUnits
            CorelApp.ActiveDocument.Unit = myUnits
            ' Picks the caption and spin step for the ruler unit; any unit not listed gets the
            ' millimetre caption and a step of 1.
            If myUnits = cdrUnit.cdrMillimeter Then
                MF = R.GetString(40)
                pf = 1
            ElseIf myUnits = cdrUnit.cdrCentimeter Then
                MF = R.GetString(81)
                pf = 0.1
            ElseIf myUnits = cdrUnit.cdrMeter Then
                MF = R.GetString(82)
                pf = 0.001
            ElseIf myUnits = cdrUnit.cdrInch Then
                MF = R.GetString(83)
                pf = 0.04
            ElseIf myUnits = cdrUnit.cdrFoot Then
                MF = R.GetString(88)
                pf = 0.004
            ElseIf myUnits = cdrUnit.cdrYard Then
                MF = R.GetString(84)
                pf = 0.001
            Else
                MF = R.GetString(40)
                pf = 1
            End If

            Label2.Text = MF
            Label3.Text = MF
            Label5.Text = MF
            NumericUpDown1.Increment = pf
            NumericUpDown2.Increment = pf
            NumericUpDown4.Increment = pf

            Dim str, CnfgFl As String
            Dim xdoc As New Xml.XmlDocument()
            ' With no resolver, loading the config fetches no external DTDs or entities.
            xdoc.XmlResolver = Nothing
            CnfgFl = Environ("APPDATA") & "\Bellario\MatrBox\cnfg.xml"
            xdoc.Load(CnfgFl)
            str = xdoc.DocumentElement.Item("BackgroundColor").InnerText
            Me.BackColor = Color.FromName(str)

            ' Boxorder is handed to ToUnits as millimetres, converted to the ruler unit and
            ' rounded to three places. It becomes MinSize, the smallest cell size that
            ' Button3_Click allows when CheckBox3 is checked.
            Me.NumericUpDown4.Value = Math.Round(CorelApp.ActiveDocument.ToUnits(FromStoredNumber(xdoc.DocumentElement.Item("Boxorder").InnerText), cdrUnit.cdrMillimeter), 3)

            CorelApp.ActiveDocument.Unit = myUnits

            ' The range is made the active selection because the export in ExportSelection takes
            ' cdrSelection.
            SR = CorelApp.ActiveSelectionRange
            SR.CreateSelection()
            SR.GetBoundingBox(LeftOffset, TopOffset, XM, YM, False)

            RasterWidth = 210
            ' Keeps the aspect ratio: a selection 100 wide and 50 high gives a 210 by 105 export.
            RasterHeight = YM * RasterWidth / XM

            ExportSelection()
            Me.Visible = True
            SelTool = False
            ' Two layout entries: index 0 is the square grid and index 1 the staggered rows built
            ' in Button3_Click.
            ComboBox1.Items.Clear()
            ComboBox1.Items.Add(R.GetString(61))
            ComboBox1.Items.Add(R.GetString(62))
            ComboBox1.SelectedIndex = 0

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, Text)
        End Try
    End Sub

#End Region

#Region "Mouse"
    Private Sub PictureBox9_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox9.MouseHover
        ' The cross cursor signals that a click tool is armed.
        If SelTool Or KnifeOn Then
            Me.Cursor = Cursors.Cross
        End If
    End Sub

    Private Sub PictureBox9_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox9.MouseLeave
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' The ResetTools label also runs after a normal pass, so either tool disarms after a single
    ''' click. A pixel read that fails, for example outside the image, jumps straight there.
    ''' </summary>
    Private Sub PictureBox9_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox9.MouseClick
        On Error GoTo ResetTools

        Dim getcolor As Color
        Dim sensit As Long
        Dim bm As Bitmap
        If SelTool Then

            ' Works on a copy and swaps it into the preview only at the end.
            bm = New Bitmap(Me.PictureBox9.Image)
            Bcol = bm.GetPixel(e.X, e.Y)
            sensit = TrackBar1.Value
            Dim mycol As System.Drawing.Color
            For y As Integer = 0 To bm.Height - 1
                For x As Integer = 0 To bm.Width - 1
                    mycol = bm.GetPixel(x, y)
                    ' Euclidean RGB distance, rounded when stored in a Long. Clicked (200,0,0)
                    ' against (190,10,0) gives about 14.1, stored as 14, so a TrackBar1 value of
                    ' 14 or more clears that pixel.
                    Dim dr As Long = Math.Sqrt((CLng(Bcol.R) - CLng(mycol.R)) ^ 2 + (CLng(Bcol.G) - CLng(mycol.G)) ^ 2 + (CLng(Bcol.B) - CLng(mycol.B)) ^ 2)
                    If dr <= sensit Then
                        bm.SetPixel(x, y, BkIm)
                    End If
                Next x
            Next y
            Me.PictureBox9.Image = bm
        End If


        'Begin Eraser
        If KnifeOn Then
            Dim bm3 As Bitmap
            bm3 = New Bitmap(Me.PictureBox9.Image)
            Bcol = bm3.GetPixel(e.X, e.Y)
            sensit = TrackBar1.Value

            For y As Integer = 0 To bm3.Height - 1
                For x As Integer = 0 To bm3.Width - 1
                    getcolor = bm3.GetPixel(x, y)
                    ' Pixels already at BkIm are passed over without stopping, so a later pass can
                    ' run through what an earlier pass cleared and reach further.
                    If getcolor.R = BkIm.R And getcolor.G = BkIm.G And getcolor.B = BkIm.B Then
                        Continue For
                    End If
                    Dim dr As Long = Math.Sqrt((CLng(Bcol.R) - CLng(getcolor.R)) ^ 2 + (CLng(Bcol.G) - CLng(getcolor.G)) ^ 2 + (CLng(Bcol.B) - CLng(getcolor.B)) ^ 2)
                    If dr > sensit Then
                        Exit For
                    End If
                    bm3.SetPixel(x, y, BkIm)
                Next x
            Next y

            For y As Integer = 0 To bm3.Height - 1
                For x As Integer = bm3.Width - 1 To 0 Step -1
                    getcolor = bm3.GetPixel(x, y)
                    If getcolor.R = BkIm.R And getcolor.G = BkIm.G And getcolor.B = BkIm.B Then
                        Continue For
                    End If
                    Dim dr As Long = Math.Sqrt((CLng(Bcol.R) - CLng(getcolor.R)) ^ 2 + (CLng(Bcol.G) - CLng(getcolor.G)) ^ 2 + (CLng(Bcol.B) - CLng(getcolor.B)) ^ 2)
                    If dr > sensit Then
                        Exit For
                    End If
                    bm3.SetPixel(x, y, BkIm)
                Next x
            Next y


            ' The column passes run after both row passes and see their result, so they start from
            ' what the rows left behind.
            For x As Integer = 0 To bm3.Width - 1
                For y As Integer = 0 To bm3.Height - 1
                    getcolor = bm3.GetPixel(x, y)
                    If getcolor.R = BkIm.R And getcolor.G = BkIm.G And getcolor.B = BkIm.B Then
                        Continue For
                    End If
                    Dim dr As Long = Math.Sqrt((CLng(Bcol.R) - CLng(getcolor.R)) ^ 2 + (CLng(Bcol.G) - CLng(getcolor.G)) ^ 2 + (CLng(Bcol.B) - CLng(getcolor.B)) ^ 2)
                    If dr > sensit Then
                        Exit For
                    End If
                    bm3.SetPixel(x, y, BkIm)
                Next y
            Next x

            For x As Integer = 0 To bm3.Width - 1
                For y As Integer = bm3.Height - 1 To 0 Step -1
                    getcolor = bm3.GetPixel(x, y)
                    If getcolor.R = BkIm.R And getcolor.G = BkIm.G And getcolor.B = BkIm.B Then
                        Continue For
                    End If
                    Dim dr As Long = Math.Sqrt((CLng(Bcol.R) - CLng(getcolor.R)) ^ 2 + (CLng(Bcol.G) - CLng(getcolor.G)) ^ 2 + (CLng(Bcol.B) - CLng(getcolor.B)) ^ 2)
                    If dr > sensit Then
                        Exit For
                    End If
                    bm3.SetPixel(x, y, BkIm)
                Next y
            Next x

            Me.PictureBox9.Image = bm3
        End If

ResetTools:
        ' Runs after success and after failure alike, so the tools never stay armed past one
        ' click.
        SelTool = False
        KnifeOn = False
        CorelApp.Optimization = False
    End Sub

    ''' <summary>
    ''' With no paint tool on, a left drag pans Panel1. AutoScrollPosition reads back as negative,
    ''' so subtracting it adds the current offset: scrolled by 50, pressed at x 100 and now at 80
    ''' gives 20 + 50 = 70.
    ''' </summary>
    Private Sub PictureBox9_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox9.MouseMove
        Dim dx, dy As Integer
        Dim brushSize As Integer
        Dim eraseBrush, paintBrush As SolidBrush
        If Not EraserOn And Not BrushOn Then
            If e.Button = Windows.Forms.MouseButtons.Left Then
                dx = Bpoint.X - e.X
                dy = Bpoint.Y - e.Y
                Panel1.AutoScrollPosition = New Point(dx - Panel1.AutoScrollPosition.X, dy - Panel1.AutoScrollPosition.Y)
            End If
        ElseIf (EraserOn Or BrushOn) AndAlso prevPoint.HasValue Then
            ' Brush strokes draw straight into PictureBox9.Image. EraserOn paints BkIm, which the
            ' fill treats as empty, and BrushOn paints BkCol from the screen sampler.
            Using g As Graphics = Graphics.FromImage(PictureBox9.Image)
                ' TrackBar5 gives the dab diameter. Each move event stamps one circle centred on
                ' the cursor, and no line is drawn from prevPoint.
                brushSize = TrackBar5.Value
                If EraserOn Then
                    eraseBrush = New SolidBrush(BkIm)
                    g.FillEllipse(eraseBrush, CInt(e.X - brushSize / 2), CInt(e.Y - brushSize / 2), brushSize, brushSize)
                    eraseBrush.Dispose()
                End If
                If BrushOn Then
                    paintBrush = New SolidBrush(BkCol)
                    g.FillEllipse(paintBrush, CInt(e.X - brushSize / 2), CInt(e.Y - brushSize / 2), brushSize, brushSize)
                    paintBrush.Dispose()
                End If
            End Using
            ' The stamp goes straight into the bitmap, so only a repaint is needed to show it.
            PictureBox9.Invalidate()
            prevPoint = e.Location
        End If
    End Sub

    Private Sub PictureBox9_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox9.MouseUp
        ' Clearing prevPoint stops brush and eraser until the next press.
        prevPoint = Nothing
    End Sub

#End Region

#Region "Combo"
    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        ' Shows PictureBox2 for layout 0 and PictureBox3 for layout 1, following the combo choice
        ' used by Button3_Click.
        If ComboBox1.SelectedIndex = 0 Then
            PictureBox2.Visible = True
            PictureBox3.Visible = False
        End If
        If ComboBox1.SelectedIndex = 1 Then
            PictureBox3.Visible = True
            PictureBox2.Visible = False
        End If
    End Sub
#End Region

#Region "Extra functions"
    ''' <summary>
    ''' Builds a six-character name and upper-cases it at the end, so only digits and A to Z remain.
    ''' The class of each character is drawn by weight, and when the same class comes up twice in a
    ''' row the weights of the other two classes are doubled, which lowers the chance of a third
    ''' repeat.
    ''' </summary>
    Private Function RandomFileName() As String
        Randomize()
        Dim StrLen As Integer = 6 ' Length of string
        Dim LastClass As Integer 'Store the last class selected 
        Dim I, A As Integer
        Dim RNDChr As Single
        Dim BVariance1, BVariance2, BVariance3 As Single
        BVariance1 = 1
        BVariance2 = 1
        BVariance3 = 1
        A = Rnd() * (BVariance1 + BVariance2 + BVariance3)
        'First character
        If A < CInt(BVariance1) Then
            BVariance2 = 2
            BVariance3 = 2
            RNDChr = 48 + CInt(Rnd() * 9) ' Digit "0-9"
        ElseIf A < CInt(BVariance2) Then
            BVariance1 = 2
            BVariance3 = 2
            RNDChr = 65 + CInt(Rnd() * 25) ' Letter "A-Z"
        Else
            BVariance1 = 2
            BVariance2 = 2
            RNDChr = 97 + CInt(Rnd() * 25) ' Letter "a-z"
        End If
        RandomFileName = CStr(Chr(RNDChr))

        'Succeeding characters
        For I = 2 To StrLen
            A = Rnd() * (BVariance1 + BVariance2 + BVariance3)
            If A < CInt(BVariance1) Then
                If LastClass = 1 Then
                    BVariance2 = BVariance2 * 2
                    BVariance3 = BVariance3 * 2
                Else
                    BVariance1 = 1
                    BVariance2 = 1
                    BVariance3 = 1
                End If
                LastClass = 1
                RNDChr = 48 + CInt(Rnd() * 9)
            ElseIf A < CInt(BVariance1 + BVariance2) Then
                If LastClass = 2 Then
                    BVariance1 = BVariance1 * 2
                    BVariance3 = BVariance3 * 2
                Else
                    BVariance2 = 1
                    BVariance3 = 1
                    If LastClass = 1 Then
                        BVariance1 = 1
                    Else
                        BVariance1 = BVariance1 * 2
                    End If
                End If
                LastClass = 2
                RNDChr = 65 + CInt(Rnd() * 25)

            Else
                If LastClass = 3 Then
                    BVariance1 = BVariance1 * 2
                    BVariance2 = BVariance2 * 2
                Else
                    BVariance3 = 1
                    BVariance2 = 1
                    If LastClass = 1 Then
                        BVariance1 = 1
                    Else
                        BVariance1 = BVariance1 * 2
                    End If
                End If

                LastClass = 3 ' Just the flag of the previous class
                RNDChr = 97 + CInt(Rnd() * 25)
            End If
            RandomFileName = RandomFileName & CStr(Chr(RNDChr))
        Next

        RandomFileName = UCase(RandomFileName)

    End Function


    ''' <summary>
    ''' Exports SR as a paletted BMP at RasterWidth by RasterHeight and 96 dpi, with an optimised
    ''' palette of NumericUpDown3 colours and no dithering or anti-aliasing. Flat areas therefore
    ''' stay single exact colours, which the click tools and the background test can match.
    ''' </summary>
    Private Sub ExportSelection()
        Dim exporter As ExportFilter
        Dim optSpt As StructPaletteOptions
        ' A random name keeps each export apart from earlier files in the working folder.
        Dim bmpPath As String = Dat & "\" & RandomFileName() & ".bmp"

        optSpt = CorelApp.CreateStructPaletteOptions
        Dim dummy As Bitmap
        With optSpt
            .PaletteType = cdrImagePaletteType.cdrPaletteOptimized
            .DitherType = cdrDitherType.cdrDitherNone
            .NumColors = CInt(NumericUpDown3.Value)
            .Smoothing = 0
        End With

        exporter = CorelApp.ActiveDocument.ExportBitmap(bmpPath, cdrFilter.cdrBMP, cdrExportRange.cdrSelection, cdrImageType.cdrPalettedImage, RasterWidth, RasterHeight, 96, 96, cdrAntiAliasingType.cdrNoAntiAliasing, False, False, False, False, cdrCompressionType.cdrCompressionNone, optSpt, Nothing)
        exporter.Finish()

        ' A copy of the export is kept, so the file is released and removed.
        Using exported As New System.Drawing.Bitmap(bmpPath)
            dummy = New System.Drawing.Bitmap(exported)
        End Using
        IO.File.Delete(bmpPath)

        ' BkIm is refreshed from Panel1 on every export.
        BkIm = Panel1.BackColor
        Me.PictureBox1.Width = RasterWidth
        Me.PictureBox1.Height = RasterHeight

        Me.PictureBox9.Width = RasterWidth
        Me.PictureBox9.Height = RasterHeight

        ' Both boxes receive the same bitmap. PictureBox1 is hidden and serves only as the
        ' unedited source for the colour filter.
        PictureBox9.Image = dummy
        PictureBox1.Image = dummy

        PictureBox1.Visible = False

        PictureBox1.Invalidate()
        PictureBox9.Invalidate()

        ' Makes the first paint run the filter, so the preview already reflects the current
        ' trackbars.
        RebuildPreview = True

    End Sub


    Private Sub PictureBox9_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PictureBox9.Paint

        If Not PictureBox1.Image Is Nothing Then

            ' The preview is rebuilt only when a control has set RebuildPreview; ordinary repaints leave
            ' the image as it is.
            If RebuildPreview Then

                ' Fixed channel weights for the grey mix; the trackbar values are percentages
                ' divided by 100.
                Dim r, g, b, trackR, trackG, trackB As Single

                r = 0.3086
                g = 0.6094
                b = 0.082

                ' trackR from TrackBar2 is a brightness offset, trackG from TrackBar3 a contrast
                ' factor around mid-grey, and trackB from TrackBar4 blends between the grey mix at
                ' 0 and the full colour at 1.
                trackR = CDbl(TrackBar2.Value / 100)
                trackG = CDbl(TrackBar3.Value / 100)
                trackB = CDbl(TrackBar4.Value / 100)

                Dim nr1 As Single
                nr1 = (1 - trackG) / 2 + trackR
                Dim adjStart, adjSL, adjLL As Single
                adjStart = (1 - trackB) * r * trackG
                adjLL = (1 - trackB) * g * trackG
                adjSL = (1 - trackB) * b * trackG
                Dim nrr As Single = adjStart + CSng(trackB * trackG)
                Dim nrg As Single = adjLL + trackB * trackG
                Dim nrb As Single = adjSL + trackB * trackG
                ' GDI+ multiplies the colour as a row vector, so output red = nrr·R + adjLL·G +
                ' adjSL·B + nr1. With TrackBar2 at 0 and TrackBar3 and TrackBar4 at 100 the matrix
                ' is the identity. At TrackBar3 50 the result is 0.5·R + 0.25, which leaves
                ' mid-grey 0.5 at 0.5. At TrackBar4 0 every channel gets the same weighted mix, a
                ' grey image.
                Dim mm As New ColorMatrix(New Single()() {New Single() {nrr, adjStart, adjStart, 0, 0}, New Single() {adjLL, nrg, adjLL, 0, 0}, New Single() {adjSL, adjSL, nrb, 0, 0}, New Single() {0, 0, 0, 1, 0}, New Single() {nr1, nr1, nr1, 0, 1}})
                Dim wdth, hght As Integer

                wdth = CInt(PictureBox1.Image.Width)
                hght = CInt(PictureBox1.Image.Height)

                Dim NewImg As Bitmap = New Bitmap(wdth, hght)
                Dim gr_ As Graphics = Graphics.FromImage(DirectCast(NewImg, Image))
                Dim AttA As New ImageAttributes()
                ' The destination is PictureBox9's current image bounds, so after Button11 or
                ' Button12 the filtered source is stretched to the resized size.
                Dim rect As Rectangle = Rectangle.Round(PictureBox9.Image.GetBounds(GraphicsUnit.Pixel))
                AttA.SetColorMatrix(mm)
                ' The source is always PictureBox1.Image, the export, so brush, erase, knife,
                ' invert and threshold edits in PictureBox9 are replaced by the filtered export at
                ' the next rebuild.
                gr_.DrawImage(PictureBox1.Image, rect, 0, 0, wdth, hght, GraphicsUnit.Pixel, AttA)
                PictureBox1.Refresh()
                ' Assigning the image triggers another paint. RebuildPreview is cleared below, so that
                ' paint does not rebuild again.
                PictureBox9.Image = NewImg
                gr_.Dispose()

            End If

        End If
        RebuildPreview = False

    End Sub

#End Region

#Region "SelectLocation"

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        ' Running the load handler again re-exports the selection and resets the preview.
        frmMatrBit_Load(Me.AcceptButton, AcceptButton)
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        EraserOn = False
        ' Arms the select tool for the next click on the preview.
        SelTool = True
    End Sub

    ''' <summary>
    ''' Waits for a click in the document, selects the shape under it and keeps the active shape as
    ''' the element. The element's size is stored in millimetres and in the ruler unit. The fill
    ''' type sets brst: true for a fountain fill, false for a uniform fill, and any other fill type
    ''' leaves brst as it was.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim bOk As Boolean
        Dim ShiftSt As Long
        Dim ClickSh As Shape
        Dim ClickX, ClickY As Double
        Try
            ' The element is picked and measured in millimetres. Bwpj and Bhpj stay in millimetres,
            ' while BwBnt and BhBnt are converted into the ruler unit used by the grid and the
            ' darkness scaling.
            CorelApp.ActiveDocument.Unit = cdrUnit.cdrMillimeter
            bOk = False
            bOk = CorelApp.ActiveDocument.GetUserClick(ClickX, ClickY, ShiftSt, 10, False, cdrCursorShape.cdrCursorPickOvertarget)
            If bOk = False Then Exit Sub
            ClickSh = CorelApp.ActivePage.SelectShapesAtPoint(ClickX, ClickY, False, -1)
            B_Sh = CorelApp.ActiveShape
            B_Sh.Name = ""
            If CorelApp.ActiveShape Is Nothing Then
                MsgBox("", MsgBoxStyle.OkOnly)
                Exit Sub
            End If
            Bwpj = B_Sh.SizeWidth
            Bhpj = B_Sh.SizeHeight
            CorelApp.ActiveDocument.Unit = myUnits
            BwBnt = CorelApp.ActiveDocument.ToUnits(Bwpj, cdrUnit.cdrMillimeter)
            BhBnt = CorelApp.ActiveDocument.ToUnits(Bhpj, cdrUnit.cdrMillimeter)
            Label4.Text = CStr(Math.Round(BwBnt, 3)) & "" & MF & "" & CStr(Math.Round(BhBnt, 3)) & "" & MF
            ElementPicked = True
            If B_Sh.Fill.Type = cdrFillType.cdrFountainFill Then
                brst = True
                Exit Sub
            End If
            If B_Sh.Fill.Type = cdrFillType.cdrUniformFill Then
                brst = False
            End If
        Catch ex As Exception
            MsgBox("", MsgBoxStyle.Exclamation)
        End Try
    End Sub


#Region "Okbutton"
    ''' <summary>
    ''' Builds the mosaic and needs an element from Button1_Click first. All placement happens
    ''' inside one command group, so it undoes as a single step, and Optimization stays on and
    ''' events off until OutMy turns them back.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim rBitmapWidthOffset, TopOffsWidthDiv, Ph As Double
        Dim Ch, TpOffs As Integer

        ' Any runtime error jumps to OutMy, so the cleanup there runs after success and after
        ' failure alike; a failure is shown there.
        On Error GoTo OutMy

        CorelApp.ActiveDocument.Unit = myUnits

        If ElementPicked = False Then
            MsgBox(R.GetString(12), MsgBoxStyle.Information)
            Exit Sub
        End If
        If B_Sh Is Nothing Then
            MsgBox(R.GetString(12), MsgBoxStyle.Information)
            Exit Sub
        End If

        Dim nofil As Boolean
        ' For an element with no fill, the pixel colour goes to the outline instead of the fill.
        If B_Sh.Fill.Type = cdrFillType.cdrNoFill Then
            nofil = True
        Else
            nofil = False
        End If

        CorelApp.ActiveDocument.BeginCommandGroup(R.GetString(29))
        CorelApp.Optimization = True
        CorelApp.EventsEnabled = False

        Dim PixColor As System.Drawing.Color
        Dim Sx, NudPdx, MeshOffsetY, NudPdy As Double
        Dim rSx As Double = BwBnt
        Dim rSy As Double = BhBnt

        ' Horizontal and vertical gaps between cells, in the ruler unit.
        NudPdy = CorelApp.ActiveDocument.ToUnits(CDbl(NumericUpDown2.Value), myUnits)
        NudPdx = CorelApp.ActiveDocument.ToUnits(CDbl(NumericUpDown1.Value), myUnits)

        Dim PXI, PrHor As Integer
        Dim PRND As Integer = 0
        PrHor = 0
        Dim PXL As Long
        Dim LeftOffsDiv As Double
        Dim rBitmapOffsetX As Integer
        Dim TopOffsDiv As Double
        Dim rBitmapOffsetY, LftOffs As Integer
        Dim rCountX As Integer = 0
        Dim MinSize As Double
        Dim newsh As Shape
        ' Samples a copy of the edited preview, PictureBox9.Image, not the original export.
        Dim BitM As New Bitmap(PictureBox9.Image)

        ' Column count: the first cell, plus as many element widths with gaps as fit in the rest.
        ' With XM 100, width 10 and gap 0 this gives Fix(90 / 10) + 1 = 10 columns, Ds 90 between
        ' the first and last centres and LeftOffsDiv 5, so the outer cells touch both edges.
        LftOffs = CInt(Fix((XM - rSx) / (NudPdx + rSx))) + 1
        Dim Dop As Double
        Dim Ds As Double = (NudPdx + rSx) * (LftOffs - 1)
        ' Document spans are mapped to preview pixels at the preview's width in pixels per XM. With
        ' Ds 90 and XM 100 on the 210-pixel preview, Cr is 189 pixels, rBitmapOffsetX is
        ' (210 - 189) / 2 = 10, and MeshOffsetY is 189 / 9 = 21 pixels between sampled columns.
        Dim Cr As Double = Ds * BitM.Width / XM
        LeftOffsDiv = (XM - Ds) / 2
        rBitmapOffsetX = CInt((BitM.Width - Cr) / 2)
        MeshOffsetY = If(LftOffs > 1, Cr / (LftOffs - 1), 0)
        ' A grid wider than the preview starts sampling at pixel 0.
        If rBitmapOffsetX < 0 Then rBitmapOffsetX = 0
        Dop = 1.0471975511965976

        If ComboBox1.SelectedIndex = 0 Then
            ' Rows for the square grid, counted like the columns. Ch is their span in preview
            ' pixels, and TopOffsWidthDiv is the pixel step from one sampled row to the next.
            TpOffs = CInt(Fix((YM - rSy) / (NudPdy + rSy)) + 1)
            Ph = (NudPdy + rSy) * (TpOffs - 1)
            Ch = CInt(Ph * BitM.Width / XM)
            TopOffsWidthDiv = If(TpOffs > 1, Ch / (TpOffs - 1), 0)
        End If
        Dim rShiftPx As Integer
        If ComboBox1.SelectedIndex = 1 Then
            ' rBitmapWidthOffset shortens the square row pitch. NudPdy + rSy − rBitmapWidthOffset
            ' reduces to (rSy + NudPdx) × Tan(Dop) / 2, about 0.866 × (rSy + NudPdx), so an
            ' element of 10 with no gaps gives rows 8.66 apart.
            rBitmapWidthOffset = rSy + NudPdy - (rSy + NudPdx) * Math.Tan(Dop) / 2
            TpOffs = CInt(Fix((YM - rSy) / (NudPdy + rSy - rBitmapWidthOffset)) + 1)
            Ph = (NudPdy + rSy - rBitmapWidthOffset) * (TpOffs - 1)
            rShiftPx = CInt(rBitmapWidthOffset * BitM.Width / XM)
            Ch = CInt(Ph * BitM.Width / XM)
            TopOffsWidthDiv = If(TpOffs > 1, Ch / (TpOffs - 1), 0)
        End If

        ' Centres the rows vertically the same way LeftOffsDiv centres the columns; rows run
        ' downward from the top edge at TopOffset + YM.
        TopOffsDiv = (YM - Ph) / 2
        rBitmapOffsetY = CInt((BitM.Height - Ch) / 2)
        If rBitmapOffsetY < 0 Then rBitmapOffsetY = 0

        Me.Cursor = Cursors.WaitCursor
        ' The bar's maximum is the row count, and the bar advances once per finished row.
        showProg(TpOffs, R.GetString(85))
        rowProgress.Value = 0

        MinSize = CDbl(NumericUpDown4.Value)
        PXI = 0
        PXL = 0

        ' When IsRegistered returns False, only half the rows, rounded by CInt, are built, and a
        ' message is shown.
        If Not IsRegistered() Then
            TpOffs = CInt(TpOffs / 2)
            MsgBox("", MsgBoxStyle.Information Or MsgBoxStyle.SystemModal)
        End If

        Dim PixX, PixY As Integer
        Dim KR As Double
        Dim PixShift As Integer
        Dim Alph As Byte

        ' PRND counts rows from the top, PrHor columns from the left.
        For PRND = 0 To TpOffs - 1

            For PrHor = 0 To LftOffs - 1

                ' The centre reference point makes SetPosition place the centre of the cell.
                CorelApp.ActiveDocument.ReferencePoint = cdrReferencePoint.cdrCenter

                If ComboBox1.SelectedIndex = 0 Then
                    ' Sample pixel for the cell: the preview offset plus one step per column and
                    ' per row, clamped to the last pixel.
                    PixX = CInt(rBitmapOffsetX + MeshOffsetY * PrHor)
                    If PixX >= BitM.Width Then PixX = BitM.Width - 1
                    PixY = CInt(rBitmapOffsetY + TopOffsWidthDiv * PRND)
                    If PixY >= BitM.Height Then PixY = BitM.Height - 1

                    PixColor = BitM.GetPixel(PixX, PixY)
                    Alph = PixColor.A
                    If Alph.ToString = "7" Then Continue For

                    ' Cells over background-coloured pixels are left empty.
                    If PixColor.R = BkIm.R And PixColor.G = BkIm.G And PixColor.B = BkIm.B Then
                        Continue For
                    End If

                    newsh = B_Sh.Duplicate(0, 0)
                    ' Y falls as PRND grows, since document Y increases upward.
                    newsh.SetPosition(LeftOffset + LeftOffsDiv + (rSx + NudPdx) * PrHor, TopOffset + YM - TopOffsDiv - (rSy + NudPdy) * PRND)

                    ' Colour goes to the fountain start colour for a fountain fill, to the uniform
                    ' fill for a filled element, or to the outline for an element without fill.
                    If brst = False Then
                        If nofil = False Then
                            newsh.Fill.UniformColor.RGBAssign(CInt(PixColor.R), CInt(PixColor.G), CInt(PixColor.B))
                        Else
                            newsh.Outline.Color.RGBAssign(CInt(PixColor.R), CInt(PixColor.G), CInt(PixColor.B))
                        End If
                    Else
                        newsh.Fill.Fountain.StartColor.RGBAssign(CInt(PixColor.R), CInt(PixColor.G), CInt(PixColor.B))
                    End If

                    If CheckBox3.Checked Then
                        If PixColor.R < 254 Then
                            ' Size follows darkness of the red channel only. PrP stays 0, so KR =
                            ' BwBnt * (255 - R) / 255: R 0 gives the full width, R 128 about half.
                            ' Results below MinSize are raised to it, and the fill is forced to
                            ' black.
                            KR = BwBnt * (255 - PixColor.R) / (255 - PrP)
                            If KR < MinSize Then KR = MinSize
                            newsh.SetSize(KR, 0)
                            newsh.Fill.UniformColor.RGBAssign(0, 0, 0)
                        Else
                            ' Near-white pixels with R of 254 or 255 get the minimum size.
                            newsh.SetSize(MinSize, 0)
                            newsh.Fill.UniformColor.RGBAssign(0, 0, 0)
                        End If
                    End If

                    CorelApp.ActiveDocument.ReferencePoint = cdrReferencePoint.cdrBottomLeft
                    PXI = 0
                    PXL = 0
                End If

                If ComboBox1.SelectedIndex = 1 Then
                    ' Odd rows shift right by half a column pitch in the document and by half a
                    ' sampling step in the preview, which staggers the layout.
                    If PRND Mod 2 = 0 Then
                        Sx = 0
                        PixShift = 0
                    Else
                        Sx = (NudPdx + rSx) / 2
                        PixShift = CInt(MeshOffsetY / 2)
                    End If
                    PixX = CInt(rBitmapOffsetX + PixShift + MeshOffsetY * PrHor)
                    If PixX >= BitM.Width Then PixX = BitM.Width - 1
                    PixY = CInt(rBitmapOffsetY + TopOffsWidthDiv * PRND)
                    If PixY >= BitM.Height Then PixY = BitM.Height - 1

                    PixColor = BitM.GetPixel(PixX, PixY)
                    Alph = PixColor.A
                    If Alph.ToString = "7" Then Continue For

                    If PixColor.R = BkIm.R And PixColor.G = BkIm.G And PixColor.B = BkIm.B Then
                        Continue For
                    End If

                    newsh = B_Sh.Duplicate(0, 0)
                    ' Same placement as the square grid, except that the row pitch is shortened by
                    ' rBitmapWidthOffset and odd rows are shifted by Sx.
                    newsh.SetPosition(LeftOffset + Sx + LeftOffsDiv + (rSx + NudPdx) * PrHor, TopOffset + YM - TopOffsDiv - (rSy + NudPdy - rBitmapWidthOffset) * PRND)

                    If brst = False Then
                        If nofil = False Then
                            newsh.Fill.UniformColor.RGBAssign(CInt(PixColor.R), CInt(PixColor.G), CInt(PixColor.B))
                        Else
                            newsh.Outline.Color.RGBAssign(CInt(PixColor.R), CInt(PixColor.G), CInt(PixColor.B))
                        End If
                    Else
                        newsh.Fill.Fountain.StartColor.RGBAssign(CInt(PixColor.R), CInt(PixColor.G), CInt(PixColor.B))
                    End If

                    ' Darkness scaling works as in the square layout: size from the red channel,
                    ' never below MinSize, fill forced to black.
                    If CheckBox3.Checked Then
                        If PixColor.R < 254 Then
                            KR = BwBnt * (255 - PixColor.R) / (255 - PrP)
                            If KR < MinSize Then KR = MinSize
                            newsh.SetSize(KR, 0)
                            newsh.Fill.UniformColor.RGBAssign(0, 0, 0)
                        Else
                            newsh.SetSize(MinSize, 0)
                            newsh.Fill.UniformColor.RGBAssign(0, 0, 0)
                        End If
                    End If

                    CorelApp.ActiveDocument.ReferencePoint = cdrReferencePoint.cdrBottomLeft
                    PXI = 0
                    PXL = 0
                End If
            Next PrHor

            ' Progress advances once per finished row.
            rowProgress.Value = PRND

        Next PRND

        ' The original selection moves behind the new cells; CheckBox1 removes it.
        SR.OrderToBack()
        If CheckBox1.Checked Then SR.Delete()

OutMy:
        If Err.Number <> 0 Then MsgBox(Err.Description, MsgBoxStyle.Exclamation, Text)
        ' The group is closed only while a document is still open.
        If CorelApp.Documents.Count > 0 Then
            CorelApp.ActiveDocument.EndCommandGroup()
        End If

        rowProgress.Value = 0

        progressWindow.Hide()

        Me.Cursor = Cursors.Default
        CorelApp.Clipboard.Clear()
        ' Optimization and events come back on whether the run succeeded or failed, followed by a
        ' redraw of the windows.
        CorelApp.Optimization = False
        CorelApp.EventsEnabled = True

        If CorelApp.Documents.Count > 0 Then CorelApp.ActiveWindow.Refresh()
        CorelApp.Application.Refresh()
        CorelApp.Windows.Refresh()

        ' The form closes after every run that reaches this point.
        Me.Close()

    End Sub

    ''' <summary>
    ''' Shows the progress window sized for one bar and sets the bar's Maximum to maxpr.
    ''' Button3_Click advances the bar once per row and hides the window at the end.
    ''' </summary>
    Public Sub showProg(ByVal maxpr As Integer, ByVal title As String)

        With progressWindow
            .Width = 300
            .FormBorderStyle = Windows.Forms.FormBorderStyle.FixedToolWindow
            .Height = 65
            .StartPosition = FormStartPosition.CenterScreen
            .TopMost = True
            .Text = title
            .Show()
        End With

        With rowProgress
            .Visible = True
            .Width = 270
            .Left = 10
            .Top = 10
            .Height = 20
            .Maximum = maxpr
        End With

        progressWindow.Controls.Add(rowProgress)

    End Sub
#End Region


    ''' <summary>
    ''' While checked, the vertical gap follows the horizontal gap and cannot be edited.
    ''' </summary>
    Private Sub CheckBox5_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox5.CheckedChanged
        If CheckBox5.Checked = True Then

            NumericUpDown2.Enabled = False
            NumericUpDown2.Value = NumericUpDown1.Value
        Else
            NumericUpDown2.Enabled = True
        End If
    End Sub

#End Region

#Region "Scrolls--Tools"


    Private Sub NumericUpDown1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown1.ValueChanged
        If CheckBox5.Checked = True Then
            NumericUpDown2.Value = NumericUpDown1.Value
        End If
    End Sub

    Private Sub TrackBar1_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar1.Scroll
        ' Shows the colour distance used by the select and knife tools.
        Label6.Text = Me.TrackBar1.Value
    End Sub

    Private Sub TrackBar3_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar3.Scroll
        ' The new contrast value is applied by the filter on the next paint.
        RebuildPreview = True
        ToolTip1.SetToolTip(Me.TrackBar3, Me.TrackBar3.Value)
        PictureBox9.Invalidate()
    End Sub

    Private Sub TrackBar4_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar4.Scroll
        ' The new colour blend value is applied by the filter on the next paint.
        RebuildPreview = True
        ToolTip1.SetToolTip(Me.TrackBar4, Me.TrackBar4.Value)
        PictureBox9.Invalidate()
    End Sub

    ''' <summary>
    ''' Inverts each channel: (10, 200, 255) becomes (245, 55, 0), with alpha set to 255. Background
    ''' pixels are inverted too, so they stop matching BkIm and count as content in Button3_Click
    ''' afterwards.
    ''' </summary>
    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click

        If Not PictureBox1.Image Is Nothing Then
            Dim bm_1 As Bitmap = New Bitmap(PictureBox9.Image)

            Dim Widtht As Integer = bm_1.Width
            Dim Heightz As Integer = bm_1.Height
            Dim bm As New Bitmap(CType(bm_1, Image))
            For X1 As Integer = 0 To Widtht - 1
                For Y1 As Integer = 0 To Heightz - 1
                    Dim ReverseColor As Color = bm_1.GetPixel(X1, Y1)
                    Dim RevColor As Color = System.Drawing.Color.FromArgb(255 - ReverseColor.R, 255 - ReverseColor.G, 255 - ReverseColor.B)
                    bm.SetPixel(X1, Y1, RevColor)
                Next Y1
            Next X1
            PictureBox9.Image = bm
            PictureBox9.Invalidate()
        End If
    End Sub

    ''' <summary>
    ''' Thresholds each pixel on the mean of its three channels: above 128 it becomes white,
    ''' otherwise black. (200, 100, 90) has a mean of 130 and turns white.
    ''' </summary>
    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click

        If Not PictureBox1.Image Is Nothing Then

            Dim bm_1 As Bitmap = New Bitmap(PictureBox9.Image)
            Dim Widtht As Integer = bm_1.Width
            Dim Heightz As Integer = bm_1.Height
            Dim bm As New Bitmap(CType(bm_1, Image))

            For X1 As Integer = 0 To Widtht - 1
                For Y1 As Integer = 0 To Heightz - 1
                    Dim gray As Color = bm_1.GetPixel(X1, Y1)
                    Dim red As Integer = 0
                    red = CInt(System.Convert.ToInt16(gray.R))
                    Dim blue As Integer = 0
                    blue = CInt(System.Convert.ToInt16(gray.G))
                    Dim green As Integer = 0
                    green = CInt(System.Convert.ToInt16(gray.B))

                    Dim mm As Integer = CInt((red + blue + green) / 3)
                    If mm > 128 Then
                        red = 255
                        blue = 255
                        green = 255
                    Else
                        red = 0
                        blue = 0
                        green = 0
                    End If
                    Dim RevColor As Color = Color.FromArgb(red, blue, green)
                    bm.SetPixel(X1, Y1, RevColor)
                Next Y1
            Next X1
            PictureBox9.Image = bm
            PictureBox9.Refresh()
        End If
        PictureBox9.Invalidate()
    End Sub

    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click
        ' A blend value of 0 makes the filter output pure grey.
        TrackBar4.Value = 0
        RebuildPreview = True
        PictureBox9.Invalidate()
    End Sub

    Private Sub CheckBox3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox3.CheckedChanged
        ' The minimum-size field is enabled only while darkness scaling is on, because only that
        ' mode reads it.
        If CheckBox3.Checked Then

            Label1.Enabled = True
            NumericUpDown4.Enabled = True

        Else

            Label1.Enabled = False
            NumericUpDown4.Enabled = False

        End If
    End Sub

#Region "Rescale"

    Private Sub TrackBar2_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar2.Scroll
        ' The new brightness offset is applied by the filter on the next paint.
        RebuildPreview = True
        ToolTip1.SetToolTip(Me.TrackBar2, Me.TrackBar2.Value)
        PictureBox9.Invalidate()
    End Sub


#End Region

#Region "Svetofilters"
    Private Sub NumericUpDown1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown1.KeyPress
        Rakam(NumericUpDown1, e)
    End Sub

    Private Sub NumericUpDown2_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown2.KeyPress
        Rakam(NumericUpDown2, e)
    End Sub

    Private Sub NumericUpDown3_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown3.KeyPress
        Rakam(NumericUpDown3, e)
    End Sub

    Private Sub NumericUpDown4_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown4.KeyPress
        Rakam(NumericUpDown4, e)
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        ' A brightness offset of 0 is the filter's neutral value.
        TrackBar2.Value = 0
        RebuildPreview = True
        PictureBox9.Invalidate()
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        ' A contrast of 100 is the filter's neutral value.
        TrackBar3.Value = 100
        RebuildPreview = True
        PictureBox9.Invalidate()
    End Sub

    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        ' A blend of 100 keeps full colour, the filter's neutral value.
        TrackBar4.Value = 100
        RebuildPreview = True
        PictureBox9.Invalidate()
    End Sub

    Private Sub TrackBar5_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar5.Scroll
        ' Shows the brush diameter in pixels.
        Label7.Text = TrackBar5.Value
    End Sub


#End Region

    Private Sub Button11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button11.Click
        ' Enlarges the preview by 20 percent; Button3_Click maps its grid onto whatever width the
        ' preview has.
        PictureBox9.Image = ResizeBitMap(PictureBox9.Image, 120)
    End Sub

    Private Sub Button12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button12.Click
        ' Shrinks the preview by 20 percent, never below the export size.
        PictureBox9.Image = ResizeBitMap(PictureBox9.Image, 80)
    End Sub

    Private Sub Button13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button13.Click
        EraserOn = False
        ' Arms the knife tool for the next click on the preview.
        KnifeOn = True
    End Sub

    Private Sub CheckBox4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox4.CheckedChanged

        ' Eraser and brush are mutually exclusive: checking one unchecks the other, whose own
        ' handler then clears its flag.
        If CheckBox4.Checked Then CheckBox2.Checked = False
        If CheckBox4.Checked Then EraserOn = True Else EraserOn = False

    End Sub

    Private Sub CheckBox2_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox2.CheckedChanged
        If CheckBox2.Checked Then CheckBox4.Checked = False

        If CheckBox2.Checked Then BrushOn = True Else BrushOn = False

    End Sub


    Private Sub Button16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button16.Click
        ' Starts the screen sampler. Timer1 keeps copying the pixel under the cursor into BkCol,
        ' and Timer2 stops Timer1 once the left button is down, which keeps the last sampled
        ' colour.
        Timer2.Start()
        Timer1.Start()
    End Sub

    Private Sub Timer2_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        ' A non-zero result means the left button is down or was pressed since the last poll.
        If GetAsyncKeyState(Keys.LButton) <> 0 Then
            Timer1.Stop()
        End If
    End Sub

    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Errors in the capture are ignored, and the tick goes on.
        On Error Resume Next
        Dim bmp As New Bitmap(1, 1)
        Dim g As Graphics = Graphics.FromImage(bmp)
        ' Copies a one-pixel area of the screen at the cursor into the one-pixel bitmap.
        g.CopyFromScreen(New Point(Control.MousePosition.X, Control.MousePosition.Y), New Point(0, 0), bmp.Size)
        BkCol = bmp.GetPixel(0, 0)
        Button16.BackColor = BkCol
        g.Dispose()
        bmp.Dispose()
    End Sub
#End Region

    ''' <summary>Records the press point: panning by drag and the brush strokes start from it.</summary>
    Private Sub PictureBox9_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Bpoint = e.Location
        ' prevPoint turns on painting in PictureBox9_MouseMove until PictureBox9_MouseUp clears
        ' it.
        prevPoint = e.Location
    End Sub


    ''' <summary>The registration check (a.yj).</summary>
    Private Function IsRegistered() As Boolean
        Return yj()
    End Function

    ''' <summary>The window's hidden strings: a stable key made from the number.</summary>
    Private NotInheritable Class R
        ''' <summary>
        ''' Returns "R" followed by N, so 80 gives "R80", and every caption and message fetched
        ''' through R comes back as such a key.
        ''' </summary>
        Shared Function GetString(ByVal N As Integer) As String
            Return "R" & N
        End Function
    End Class

End Class
