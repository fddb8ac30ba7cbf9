' Sets up the main window from the active CorelDRAW document's ruler unit and from an XML settings
' file, then keeps its controls linked as the user changes them. Load picks the unit, sets the
' spin steps and unit labels, and fills the combo boxes. Selecting the first hole shape fires the
' shape handler, which reloads the file and fills the size list. Selecting the first size then
' fires the size handler, which fills the entry-cut boxes. XMLDOC and XMLFULLPATH are shared by
' these handlers, and the document's unit must be set to MYUNIT before any stored millimetre value
' is converted.
Imports System.Xml

Imports CorelDRAW

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "declare module level variables"
    ''' <summary>
    ''' Settings document shared by Load and the shape and size handlers; each of them calls Load on
    ''' it again, so the file is read as it stands at each selection.
    ''' </summary>
    Dim XMLDOC As XmlDocument
    Dim XMLFULLPATH As String
    ''' <summary>
    ''' Step for every distance box, set in Load from the ruler unit, e.g. 1 for millimetres, 0.1
    ''' for centimetres, 0.04 for inches.
    ''' </summary>
    Dim INCR As Decimal
    ''' <summary>
    ''' Finer step used only by the object-height box, e.g. 0.025 for millimetres and 0.001 for
    ''' inches.
    ''' </summary>
    Dim MINCR As Single
    ''' <summary>
    ''' Read from the LCNGOFFSET element as a plain number, with no unit conversion.
    ''' </summary>
    Dim STRETCHFACT As Double
    ''' <summary>
    ''' Set in Load from the window size: HORZCNT from the height and VERTCNT from the width.
    ''' </summary>
    Dim HORZCNT As Short
    Dim VERTCNT As Short
    Dim sUnits As String
    ''' <summary>
    ''' OEMAPP is False, so the window title is always APPTITLE; sProfileName would be used only if
    ''' OEMAPP were True.
    ''' </summary>
    Const OEMAPP As Boolean = False
    Const sProfileName As String = ""
    Const APPTITLE As String = "LEDToo6"
    ''' <summary>
    ''' Prefix for unit captions; callers append the unit name and, for lblCutout, a closing
    ''' bracket, giving " (in mm)".
    ''' </summary>
    Const sROUNDTO As String = " (in "
    ' Hole colours, circle (o) and text (t), as parallel lists of colour names.
    Const sOColours As String = "Black,Red,Blue"
    Const sTColours As String = "White,Yellow,White"
    ' Element names in the settings file (LEDTool.xml); PGCOLOUR is the background colour the
    ' window's double-click toggles.
    Const PGCOLOUR As String = "Panel"
    Const LCNGOFFSET As String = "LCNGOFFSET"
    Const XDISTANCE As String = "XDISTANCE"
    Const YDISTANCE As String = "YDISTANCE"
    Const XBORDER As String = "XBORDER"
    Const EPSH As String = "EPSH"
    Const EPSV As String = "EPSV"
    ' Attribute names of each hole shape (the children of the root's first child).
    Const KEYSIZE As String = "size"
    Const KEYWIDTH As String = "width"
    Const KEYHEIGHT As String = "height"
    Const KEYENTRYWIDTH As String = "entrywidth"
    Const KEYENTRYHEIGHT As String = "entryheight"
#End Region
#Region "declare form load event"

    ''' <summary>
    ''' The order matters: the unit is chosen and applied to the document before any stored
    ''' millimetre value is converted. An exception at any step ends the rest of the setup and is
    ''' only shown in a message box, so controls not yet reached keep their designer values.
    ''' </summary>
    Private Sub frmMain_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            'setup units
            Select Case CorelApp.ActiveDocument.Rulers.HUnits
                Case CorelDRAW.cdrUnit.cdrMillimeter
                    sUnits = "mm"
                    INCR = 1.0@
                    MINCR = 0.025
                    MYUNIT = CorelDRAW.cdrUnit.cdrMillimeter
                Case CorelDRAW.cdrUnit.cdrCentimeter
                    sUnits = "cm"
                    INCR = 0.1@
                    MINCR = 0.003
                    MYUNIT = CorelDRAW.cdrUnit.cdrCentimeter
                Case CorelDRAW.cdrUnit.cdrMeter
                    sUnits = "m"
                    INCR = 0.001@
                    MINCR = 0.001
                    MYUNIT = CorelDRAW.cdrUnit.cdrMeter
                Case CorelDRAW.cdrUnit.cdrInch
                    sUnits = "inches"
                    INCR = 0.04@
                    MINCR = 0.001
                    MYUNIT = CorelDRAW.cdrUnit.cdrInch
                Case CorelDRAW.cdrUnit.cdrFoot
                    sUnits = "feet"
                    INCR = 0.004@
                    MINCR = 0.001
                    MYUNIT = CorelDRAW.cdrUnit.cdrFoot
                Case CorelDRAW.cdrUnit.cdrYard
                    sUnits = "yards"
                    INCR = 0.001@
                    MINCR = 0.001
                    MYUNIT = CorelDRAW.cdrUnit.cdrYard
                Case Else
                    sUnits = "mm"
                    INCR = 1.0@
                    MINCR = 0.025
                    MYUNIT = CorelDRAW.cdrUnit.cdrMillimeter
            End Select

            'find sizes of controls on form
            VERTCNT = CShort(Me.Width / 404)
            HORZCNT = CShort(Me.Height / 366)
            If OEMAPP = True Then
                Me.Text = sProfileName
            Else
                Me.Text = APPTITLE
            End If

            'set coord system to document units
            CorelApp.ActiveDocument.Unit = MYUNIT

            'setup control maxima and increments
            txtXDistance3.Increment = INCR
            txtXDistance.Increment = INCR
            txtYDistance.Increment = INCR
            txtHoleCenter.Increment = INCR
            txtVCut.Increment = INCR
            txtXDistance2.Increment = INCR
            txtXHorzBorder.Increment = INCR
            txtBorder2.Increment = INCR
            txtXDistance4.Increment = INCR
            txtBorder3.Increment = INCR
            ' Only the object-height box steps by MINCR; every other box set here steps by INCR.
            txtobjheight.Increment = CDec(MINCR)
            txtBorder4.Increment = INCR
            txtYDistance2.Increment = INCR
            txtBorder5.Increment = INCR
            txtYDistance3.Increment = INCR
            txtBorder6.Increment = INCR

            'set label text box units
            lblUnits1.Text = sUnits
            lblUnits2.Text = sUnits
            lblHoleCenters.Text = sUnits
            lblUnits4.Text = sUnits
            lblUnits5.Text = sUnits
            lblVCuts.Text = sUnits
            lblUnits7.Text = sUnits
            lblUnits8.Text = sUnits
            lblUnits9.Text = sUnits
            lblUnits10.Text = sUnits
            lblRoundTo.Text = sROUNDTO & sUnits
            lblDrillLacing.Text = sUnits
            lblUnits13.Text = sUnits
            lblUnits14.Text = sUnits
            lblObjectHeight.Text = sUnits
            lblEllipseTaperLabel.Text = sUnits

            'open XML
            XMLDOC.Load(XMLFULLPATH)

            'set page background color
            Dim panelColour As String = XMLDOC.DocumentElement.Item(PGCOLOUR).InnerText
            Me.BackColor = System.Drawing.Color.FromName(panelColour)
            'Load hole shape
            Dim holeShapesNode As XmlNode = XMLDOC.DocumentElement.FirstChild
            cmbHoleShape.Items.Clear()
            Dim i As Integer
            For i = 0 To holeShapesNode.ChildNodes.Count - 1
                cmbHoleShape.Items.Add(holeShapesNode.ChildNodes(i).InnerText)
            Next i
            ' After Clear the index is -1, so this change fires cmbHoleShape_SelectedIndexChanged,
            ' which fills the size list. It throws if the file lists no shapes.
            cmbHoleShape.SelectedIndex = 0

            'load location drill lacing
            cmbDrillLacing.Items.Clear()
            cmbDrillLacing.Items.Add("Default")
            cmbDrillLacing.Items.Add("Custom")
            ' Fires cmbDrillLacing_SelectedIndexChanged, which shows the first lacing panel.
            cmbDrillLacing.SelectedIndex = 0

            'load entry/exit cuts
            cmbVCut.Items.Clear()
            cmbVCut.Items.Add("None")
            cmbVCut.Items.Add("V-cut")
            cmbVCut.Items.Add("Ellipse")
            cmbVCut.Items.Add("Manual")
            cmbVCut.SelectedIndex = 0

            'load hole colour take these values from the xml config file
            cmbHoleClr.Items.Clear()
            Dim OCOLOURD() As String
            Dim TCOLOURD() As String
            Dim tcol As String
            OCOLOURD = Split(sOColours, ",")
            TCOLOURD = Split(sTColours, ",")
            Dim j As Integer
            ' Each entry reads "circle,text", e.g. "Black,White" for index 0.
            For j = 0 To OCOLOURD.Length - 1
                tcol = TCOLOURD(j)
                cmbHoleClr.Items.Add(OCOLOURD(j) & "," & tcol)
            Next j
            ' Fires cmbHoleClr_SelectedIndexChanged, which colours the preview panel.
            cmbHoleClr.SelectedIndex = 0

            'load format values
            STRETCHFACT = CDbl(FromStoredNumber(XMLDOC.DocumentElement.Item(LCNGOFFSET).InnerText))
            ' Stored distances are millimetres, converted into the document unit and rounded to 3
            ' decimals; e.g. 25.4 becomes 1 in an inch document. XDISTANCE, XBORDER and YDISTANCE
            ' each feed several boxes, so those boxes start out equal.
            txtXDistance2.Value = CDec(Math.Round(CorelApp.ActiveDocument.ToUnits(CDbl(FromStoredNumber(XMLDOC.DocumentElement.Item(XDISTANCE).InnerText)), CorelDRAW.cdrUnit.cdrMillimeter), 3))
            txtVCut.Value = CDec(Math.Round(CorelApp.ActiveDocument.ToUnits(CDbl(FromStoredNumber(XMLDOC.DocumentElement.Item(XBORDER).InnerText)), CorelDRAW.cdrUnit.cdrMillimeter), 3))
            txtHoleCenter.Value = CDec(Math.Round(CorelApp.ActiveDocument.ToUnits(CDbl(FromStoredNumber(XMLDOC.DocumentElement.Item(YDISTANCE).InnerText)), CorelDRAW.cdrUnit.cdrMillimeter), 3))
            txtXDistance4.Value = CDec(Math.Round(CorelApp.ActiveDocument.ToUnits(CDbl(FromStoredNumber(XMLDOC.DocumentElement.Item(XDISTANCE).InnerText)), CorelDRAW.cdrUnit.cdrMillimeter), 3))
            txtBorder2.Value = CDec(Math.Round(CorelApp.ActiveDocument.ToUnits(CDbl(FromStoredNumber(XMLDOC.DocumentElement.Item(XBORDER).InnerText)), CorelDRAW.cdrUnit.cdrMillimeter), 3))
            txtXHorzBorder.Value = CDec(Math.Round(CorelApp.ActiveDocument.ToUnits(CDbl(FromStoredNumber(XMLDOC.DocumentElement.Item(YDISTANCE).InnerText)), CorelDRAW.cdrUnit.cdrMillimeter), 3))
            txtXDistance3.Value = CDec(Math.Round(CorelApp.ActiveDocument.ToUnits(CDbl(FromStoredNumber(XMLDOC.DocumentElement.Item(XDISTANCE).InnerText)), CorelDRAW.cdrUnit.cdrMillimeter), 3))
            txtXDistance.Value = CDec(Math.Round(CorelApp.ActiveDocument.ToUnits(CDbl(FromStoredNumber(XMLDOC.DocumentElement.Item(XBORDER).InnerText)), CorelDRAW.cdrUnit.cdrMillimeter), 3))
            txtYDistance.Value = CDec(Math.Round(CorelApp.ActiveDocument.ToUnits(CDbl(FromStoredNumber(XMLDOC.DocumentElement.Item(YDISTANCE).InnerText)), CorelDRAW.cdrUnit.cdrMillimeter), 3))
            txtYDistance3.Value = CDec(Math.Round(CorelApp.ActiveDocument.ToUnits(CDbl(FromStoredNumber(XMLDOC.DocumentElement.Item(YDISTANCE).InnerText)), CorelDRAW.cdrUnit.cdrMillimeter), 3))
            txtBorder3.Value = CDec(Math.Round(CorelApp.ActiveDocument.ToUnits(CDbl(FromStoredNumber(XMLDOC.DocumentElement.Item(XBORDER).InnerText)), CorelDRAW.cdrUnit.cdrMillimeter), 3))
            ' The EPS values are loaded without unit conversion or rounding.
            txtEpsH.Value = CDec(FromStoredNumber(XMLDOC.DocumentElement.Item(EPSH).InnerText))
            txtEpsV.Value = CDec(FromStoredNumber(XMLDOC.DocumentElement.Item(EPSV).InnerText))
            txtBorder6.Value = CDec(Math.Round(CorelApp.ActiveDocument.ToUnits(CDbl(FromStoredNumber(XMLDOC.DocumentElement.Item(XBORDER).InnerText)), CorelDRAW.cdrUnit.cdrMillimeter), 3))
            txtBorder5.Value = CDec(Math.Round(CorelApp.ActiveDocument.ToUnits(CDbl(FromStoredNumber(XMLDOC.DocumentElement.Item(XBORDER).InnerText)), CorelDRAW.cdrUnit.cdrMillimeter), 3))
            txtBorder4.Value = CDec(Math.Round(CorelApp.ActiveDocument.ToUnits(CDbl(FromStoredNumber(XMLDOC.DocumentElement.Item(XBORDER).InnerText)), CorelDRAW.cdrUnit.cdrMillimeter), 3))
            txtYDistance2.Value = CDec(Math.Round(CorelApp.ActiveDocument.ToUnits(CDbl(FromStoredNumber(XMLDOC.DocumentElement.Item(YDISTANCE).InnerText)), CorelDRAW.cdrUnit.cdrMillimeter), 3))

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, Me.Text)
        End Try
    End Sub
#End Region
#Region "routine to configure form controls - drill lacing tab"

    ''' <summary>
    ''' Only indexes 0 and 1 change anything; any other index leaves both panels as they are.
    ''' </summary>
    Private Sub cmbDrillLacing_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbDrillLacing.SelectedIndexChanged
        If cmbDrillLacing.SelectedIndex = 0 Then
            pnlDrillLacing1.Visible = True
            pnlDrillLacing2.Visible = False
        End If
        If cmbDrillLacing.SelectedIndex = 1 Then
            pnlDrillLacing2.Visible = True
            pnlDrillLacing1.Visible = False
        End If
    End Sub
    'enable/disable horizontal distance controls
    Private Sub chkNoHDistance_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkNoHDistance.CheckedChanged
        If chkNoHDistance.Checked = True Then
            cmbVCut.Enabled = False
            txtHTimes.Enabled = False
            txtXHorzBorder.Enabled = False
        Else
            cmbVCut.Enabled = True
            txtHTimes.Enabled = True
            txtXHorzBorder.Enabled = True
        End If
    End Sub
    'Vertical distance check box
    Private Sub chkNoVertDistance_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkNoVertDistance.CheckedChanged
        ' While checked, the Y box is disabled and follows the X box through
        ' txtXDistance_ValueChanged. Unchecking enables it again but keeps the copied value.
        If chkNoVertDistance.Checked = True Then
            txtYDistance.Enabled = False
            txtYDistance.Value = txtXDistance.Value
        Else
            txtYDistance.Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' Second half of the link: an X change is copied to Y only while the check box is ticked.
    ''' </summary>
    Private Sub txtXDistance_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtXDistance.ValueChanged
        If chkNoVertDistance.Checked = True Then
            txtYDistance.Value = txtXDistance.Value
        End If

    End Sub
    'hole center checkbox
    Private Sub chkHoleCenter_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkHoleCenter.CheckedChanged
        ' Same link as the vertical distance box: txtHoleCenter copies txtVCut now and again on
        ' each later change through txtVCut_ValueChanged.
        If chkHoleCenter.Checked = True Then
            txtHoleCenter.Enabled = False
            txtHoleCenter.Value = txtVCut.Value
        Else
            txtHoleCenter.Enabled = True
        End If
    End Sub

    Private Sub txtVCut_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtVCut.ValueChanged
        If chkHoleCenter.Checked = True Then
            txtHoleCenter.Value = txtVCut.Value
        End If
    End Sub
#End Region
#Region "routine to configure form controls - vcut tab"

    ''' <summary>
    ''' The V-cut, ellipse and entry/exit buttons act as tabs. Each one shows its own panel and
    ''' hides the other seven, paints its own button white, and returns the four other buttons it
    ''' lists to the default look.
    ''' </summary>
    Private Sub btnVCut_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnVCut.Click
        pnlVCutOptions.Visible = True
        pnlManualOptions.Visible = False
        pnlEllipseTaper.Visible = False
        pnlEntryExitCutter.Visible = False
        pnlEntryCut.Visible = False
        pnlExitCut.Visible = False
        pnlLeadIn.Visible = False
        pnlLeadOut.Visible = False
        btnVCut.BackColor = System.Drawing.Color.White
        btnManual.BackColor = System.Drawing.SystemColors.Control
        btnManual.UseVisualStyleBackColor = True
        btnEllipseTaper.BackColor = System.Drawing.SystemColors.Control
        btnEllipseTaper.UseVisualStyleBackColor = True
        btnEntryExitCutter.BackColor = System.Drawing.SystemColors.Control
        btnEntryExitCutter.UseVisualStyleBackColor = True
        btnEntryCut.BackColor = System.Drawing.SystemColors.Control
        btnEntryCut.UseVisualStyleBackColor = True
    End Sub
    'show sub panels
    Private Sub btnManual_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnManual.Click
        ' The window is shown first and then placed below the manual button. Left = window Left +
        ' button Left + panel Left, e.g. 100 + 20 + 10 = 130. Top = window Top + button Bottom +
        ' 26.
        ManualCutForm.Show()
        Dim fpos As Long
        Dim FPosX As Long = Me.Left
        Dim rposy As Long
        Dim FPosy As Long = Me.Top
        fpos = btnManual.Left + pnlManualOptions.Left
        rposy = btnManual.Bottom
        ManualCutForm.Left = CInt(FPosX + fpos + 0)
        ManualCutForm.Top = CInt(FPosy + rposy + 26)
    End Sub
    Private Sub btnEllipseTaper_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnEllipseTaper.Click
        pnlVCutOptions.Visible = False
        pnlManualOptions.Visible = False
        pnlEllipseTaper.Visible = True
        pnlEntryExitCutter.Visible = False
        pnlEntryCut.Visible = False
        pnlExitCut.Visible = False
        pnlLeadIn.Visible = False
        pnlLeadOut.Visible = False
        btnEllipseTaper.BackColor = System.Drawing.Color.White
        btnManual.BackColor = System.Drawing.SystemColors.Control
        btnManual.UseVisualStyleBackColor = True
        btnVCut.BackColor = System.Drawing.SystemColors.Control
        btnVCut.UseVisualStyleBackColor = True
        btnEntryExitCutter.BackColor = System.Drawing.SystemColors.Control
        btnEntryExitCutter.UseVisualStyleBackColor = True
        btnEntryCut.BackColor = System.Drawing.SystemColors.Control
        btnEntryCut.UseVisualStyleBackColor = True
    End Sub

    Private Sub btnEntryExitCutter_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnEntryExitCutter.Click
        pnlVCutOptions.Visible = False
        pnlManualOptions.Visible = False
        pnlEllipseTaper.Visible = False
        pnlEntryExitCutter.Visible = True
        pnlEntryCut.Visible = False
        pnlExitCut.Visible = False
        pnlLeadIn.Visible = False
        pnlLeadOut.Visible = False
        btnEntryExitCutter.BackColor = System.Drawing.Color.White
        btnManual.BackColor = System.Drawing.SystemColors.Control
        btnManual.UseVisualStyleBackColor = True
        btnVCut.BackColor = System.Drawing.SystemColors.Control
        btnVCut.UseVisualStyleBackColor = True
        btnEllipseTaper.BackColor = System.Drawing.SystemColors.Control
        btnEllipseTaper.UseVisualStyleBackColor = True
        btnEntryCut.BackColor = System.Drawing.SystemColors.Control
        btnEntryCut.UseVisualStyleBackColor = True
    End Sub

#End Region
#Region "combobox event handlers"

    'set hole shape to selected item
    Private Sub cmbHoleShape_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbHoleShape.SelectedIndexChanged
        Try
            'updates images
            XMLDOC.Load(XMLFULLPATH)
            ' Applied again before the ToUnits calls below, which convert into this unit.
            CorelApp.ActiveDocument.Unit = MYUNIT
            ' The shape index is also used as the shape node's index, so the combo order and the
            ' file order must match.
            Dim lcol As Integer = cmbHoleShape.SelectedIndex
            Dim TColourSplit() As String
            Dim ocol, tcol As String
            Dim val As Integer
            cmbHoleSize.Items.Clear()
            ' Shapes 0 and 7 read one size list from KEYSIZE. Shapes 1 to 6 pair entries
            ' from KEYWIDTH and KEYHEIGHT, shown as "a,b". The height list needs at
            ' least as many entries as the width list. A shape index above 7 leaves the size list
            ' empty.
            If cmbHoleShape.SelectedIndex = 0 Or cmbHoleShape.SelectedIndex = 7 Then
                tcol = XMLDOC.DocumentElement.FirstChild.ChildNodes(lcol).Attributes.GetNamedItem(KEYSIZE).InnerText
                TColourSplit = Split(tcol, ",")
                For Each col In TColourSplit
                    cmbHoleSize.Items.Add(Math.Round(CorelApp.ActiveDocument.ToUnits(CDbl(FromStoredNumber(col)), CorelDRAW.cdrUnit.cdrMillimeter), 3))
                Next col

                ' Fires cmbHoleSize_SelectedIndexChanged, which loads the entry cut for the first
                ' size. An empty size list makes this throw, and the Catch reports it.
                cmbHoleSize.SelectedIndex = 0
                lblCutout.Text = "Cut out from base material (for .cnc files only)" & sROUNDTO & sUnits & ")"
                txtCutoutX.Enabled = False
                txtCutoutY.Enabled = False
            End If
            ' For example, width "10,20" and height "5,8" in a millimetre document give the
            ' entries "10,5" and "20,8".
            If cmbHoleShape.SelectedIndex > 0 And cmbHoleShape.SelectedIndex < 7 Then
                ocol = XMLDOC.DocumentElement.FirstChild.ChildNodes(lcol).Attributes.GetNamedItem(KEYWIDTH).InnerText
                tcol = XMLDOC.DocumentElement.FirstChild.ChildNodes(lcol).Attributes.GetNamedItem(KEYHEIGHT).InnerText
                TColourSplit = Split(ocol, ",")
                val = 0
                For Each col In TColourSplit
                    Dim wordx As String
                    wordx = Split(tcol, ",")(val)
                    cmbHoleSize.Items.Add(CStr(Math.Round(CorelApp.ActiveDocument.ToUnits(CDbl(FromStoredNumber(col)), CorelDRAW.cdrUnit.cdrMillimeter), 3)) & "," & CStr(Math.Round(CorelApp.ActiveDocument.ToUnits(CDbl(FromStoredNumber(wordx)), CorelDRAW.cdrUnit.cdrMillimeter), 3)))
                    val = val + 1
                Next col

                cmbHoleSize.SelectedIndex = 0
                lblCutout.Text = "Cutout size" & sROUNDTO & sUnits & ")"
                txtCutoutX.Enabled = True
                txtCutoutY.Enabled = True
            End If
            ' The label shows the name of the chosen shape, even when the shape index falls
            ' outside both branches.
            lblhole.Text = cmbHoleShape.Text
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, Me.Text)
        End Try

    End Sub
    'pick colours (circle and text) from config file
    Private Sub cmbHoleClr_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbHoleClr.SelectedIndexChanged
        ' The preview panel takes its colour from the text-colour list at the selected index, e.g.
        ' index 0 gives White. There is no Try here, so an index outside that list throws.
        Dim lCol As Integer
        Dim sCol As String = sTColours
        lCol = cmbHoleClr.SelectedIndex
        pnlHoleColour.BackColor = System.Drawing.Color.FromName(Split(sCol, ",")(lCol))
    End Sub
    'set entry exit cut
    Private Sub cmbHoleSize_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbHoleSize.SelectedIndexChanged
        ' The entry width and height lists are indexed by the size index, so each needs at least
        ' as many entries as the shape's size list. With an empty size list the index is -1, which
        ' throws and is reported by the Catch.
        Try
            Dim entryHeights, entryWidths, entryHeight, entryWidth As String
            Dim sizeIndex As Integer = cmbHoleSize.SelectedIndex
            Dim shapeIndex As Integer = cmbHoleShape.SelectedIndex
            XMLDOC.Load(XMLFULLPATH)
            entryWidths = XMLDOC.DocumentElement.FirstChild.ChildNodes(shapeIndex).Attributes.GetNamedItem(KEYENTRYWIDTH).InnerText
            entryWidth = Split(entryWidths, ",")(sizeIndex)
            entryHeights = XMLDOC.DocumentElement.FirstChild.ChildNodes(shapeIndex).Attributes.GetNamedItem(KEYENTRYHEIGHT).InnerText
            entryHeight = Split(entryHeights, ",")(sizeIndex)
            ' Unlike the hole sizes, entry values are shown as FromStoredNumber returns them, with
            ' no conversion to document units and no rounding.
            txtEntryCutWidth.Text = FromStoredNumber(entryWidth)
            txtEntryCutHeight.Text = FromStoredNumber(entryHeight)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, Me.Text)
        End Try
    End Sub

#End Region
#Region "edit window"

    'pop a window
    Private Sub btnEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEdit.Click
        ' ShowDialog blocks until the editor closes. The shape and size handlers reload the file,
        ' so their next run reads it as it stands after the editor is closed.
        frmEdit.ShowDialog()
        frmEdit = Nothing
    End Sub
#End Region
End Class
