' Menu and button handlers on the main form that act on the CorelDRAW selection, write panel
' values to the settings XML, and place the form's panels and pop-up windows. The selection
' handlers share one pattern: they check for an active shape, wait for a user click, pick the
' shapes under that point, then build a new selection from shapes chosen before the click. Those
' handlers and SpliceID send any runtime error to Exit_zh, and from there to Stopped(). The
' chShape handlers convert nud1 values with ToUnits and ToStoredNumber, then save settingsXml to
' settingsPath. Message texts, XML element names and process names all come from pt, which turns a
' number into a key such as "pt755".
Imports System.Xml
Imports CorelDRAW

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' widthScale scales both window widths used in changeForm.
    ''' </summary>
    Dim widthScale As Int16 = 3
#Region "SelectSameName"
Private Sub SelectSameName(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SameNameToolStripMenuItem.Click
    ' Declared outside the loop and never reset, so it stays 0 unless some shape is narrower than
    ' the starting bound.
    Dim narrowestID As Long
    If CorelApp.ActiveShape Is Nothing Then
        MsgBox(pt(755), MsgBoxStyle.Exclamation, Nothing)
    Else
        On Error GoTo Exit_zh
        Dim UserName As String
        Dim Q As Boolean
        ' The selection is captured before the click, so the name search later looks only at these
        ' shapes, not at the whole page.
        Dim SelRange As CorelDRAW.ShapeRange = CorelApp.ActiveSelectionRange
        Dim oX As Double, oY As Double
        Dim State As Integer
        Q = CorelApp.ActiveDocument.GetUserClick(oX, oY, State, 10, False, cdrCursorShape.cdrCursorICrop)
        ' If the click call yields False, nothing changes and control goes straight to Stopped().
        If Q = False Then GoTo Exit_zh
        CorelApp.Optimization = True
        Cursor = Cursors.WaitCursor
        ' This replaces the current selection with the shapes under the click point; SelRange
        ' still holds the earlier selection.
        Dim objSel As CorelDRAW.Shape = CorelApp.ActivePage.SelectShapesAtPoint(oX, oY, False)
        If objSel.Shapes.Count > 1 Then
            showProg(objSel.Shapes.Count, pt(765))
            progressIndicator.Value = 0
            Dim a As Int16 = 0
            ' Strict "<" keeps the first shape when widths tie. Widths of 1000000 or more are
            ' never chosen, so narrowestID stays 0.
            Dim narrowestWidth As Single = 1000000
            For Each sh As CorelDRAW.Shape In objSel.Shapes
                Dim shapeWidth As Single
                Dim shapeID As Long
                shapeWidth = sh.SizeWidth
                shapeID = sh.StaticID
                ' Example: widths 30, 12, 12 give the StaticID of the first 12-wide shape.
                If shapeWidth < narrowestWidth Then
                    narrowestWidth = shapeWidth
                    narrowestID = shapeID
                End If
                progressIndicator.Value = 1
                a = a + 1
            Next
            Dim shp As CorelDRAW.Shape = objSel.Shapes.FindShape(StaticID:=narrowestID)
            ' After the message, shp.Name below raises an error on Nothing, which jumps to
            ' Exit_zh.
            If shp Is Nothing Then
                MsgBox(pt(747), , Nothing)
            End If
            UserName = shp.Name
        Else
            ' With a single shape under the point, its name is used directly. With none, Item(1)
            ' raises an error and control goes to Exit_zh.
            UserName = objSel.Shapes.Item(1).Name
        End If
        ' Every shape in the earlier selection whose name equals UserName becomes the new
        ' selection.
        SelRange.Shapes.FindShapes(Name:=UserName).CreateSelection()
    End If
Exit_zh:
    Stopped()
End Sub
#End Region
#Region "SelectSameSize"
Private Sub SelectSameSize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SameSizeToolStripMenuItem.Click
    If CorelApp.ActiveShape Is Nothing Then
        MsgBox(pt(755), MsgBoxStyle.Exclamation, Nothing)
    Else
        On Error GoTo Exit_zh
        ' Setting millimeters before reading sizes makes the equality test below compare values in
        ' one unit.
        CorelApp.ActiveDocument.Unit = cdrUnit.cdrMillimeter
        Dim SelRange As CorelDRAW.ShapeRange = CorelApp.ActiveSelectionRange
        Dim clickX As Double, clickY As Double
        Dim clickState As Integer
        Dim Q As Boolean = CorelApp.ActiveDocument.GetUserClick(clickX, clickY, clickState, 10, False, cdrCursorShape.cdrCursorICrop)
        If Q = False Then GoTo Exit_zh
        CorelApp.Optimization = True
        Cursor = Cursors.WaitCursor
        Dim objSel As CorelDRAW.Shape = CorelApp.ActivePage.SelectShapesAtPoint(clickX, clickY, False)
        Dim ax, narrowestIndex As Integer
        ax = 0
        narrowestIndex = 0
        Dim w As Double
        Dim temp As Double
        Dim h As Double
        If objSel.Shapes.Count > 1 Then
            Dim a As Int16 = 0
            Dim narrowestWidth As Double = 1000000
            ' Shapes are indexed from 1, so narrowestIndex keeps the 1-based position of the
            ' narrowest shape.
            For ax = 1 To objSel.Shapes.Count
                temp = objSel.Shapes.Item(ax).SizeWidth
                If temp < narrowestWidth Then
                    narrowestWidth = temp
                    narrowestIndex = ax
                End If
                progressIndicator.Value = 1
                a = a + 1
            Next
            ' If no width is below 1000000, narrowestIndex stays 0. Item(0) then raises an error,
            ' and the error jumps to Exit_zh.
            Dim s As Shape = objSel.Shapes.Item(narrowestIndex)
            w = s.OriginalWidth
            h = s.OriginalHeight
        Else
            ' With one shape under the point, the size comes from objSel itself.
            w = objSel.OriginalWidth
            h = objSel.OriginalHeight
        End If
        Dim nSeq As ShapeRange
        nSeq = New ShapeRange
        For Each shp As Shape In SelRange.Shapes
            ' Sizes must match exactly: 50.0 and 50.0001 do not match, so shapes that look equal
            ' in size can be left out.
            If shp.OriginalWidth = w And shp.OriginalHeight = h Then
                nSeq.Add(shp)
            End If
        Next
        nSeq.CreateSelection()
    End If
Exit_zh:
    Stopped()
End Sub
#End Region
#Region "chShape1"
Private Sub chShape1(ByVal sender As System.Object, ByVal e As System.EventArgs)
    Try
        CorelApp.ActiveDocument.Unit = cdrUnit.cdrMillimeter
        ' The nud1 value goes through ToUnits with unitName and then ToStoredNumber before it is
        ' stored. The udUnit value on the next line is stored as is.
        settingsXml.DocumentElement(pt(727)).InnerText = ToStoredNumber(CStr(CorelApp.ActiveDocument.ToUnits((nud1(1).Value), unitName)))
        settingsXml.DocumentElement(pt(751)).InnerText = CStr(udUnit(3).Value)
        ' The file is written only after every element is set. If an earlier line throws, nothing
        ' reaches disk, although settingsXml in memory may already hold some new values.
        settingsXml.Save(settingsPath)
    Catch ex As Exception
        MsgBox(ex.Message, MsgBoxStyle.Exclamation, Me.Text)
    End Try
End Sub
#End Region
#Region "chShape2"
Private Sub chShape2(ByVal sender As System.Object, ByVal e As System.EventArgs)
    Try
        CorelApp.ActiveDocument.Unit = cdrUnit.cdrMillimeter
        ' chShape2, chShape3 and chShape4 write the same three elements from different nud1
        ' indices, so whichever of them runs last decides the saved values.
        settingsXml.DocumentElement(pt(720)).InnerText = ToStoredNumber(CStr(CorelApp.ActiveDocument.ToUnits((nud1(3).Value), unitName)))
        settingsXml.DocumentElement(pt(729)).InnerText = ToStoredNumber(CStr(CorelApp.ActiveDocument.ToUnits((nud1(5).Value), unitName)))
        settingsXml.DocumentElement(pt(727)).InnerText = ToStoredNumber(CStr(CorelApp.ActiveDocument.ToUnits((nud1(0).Value), unitName)))
        settingsXml.Save(settingsPath)
    Catch ex As Exception
        MsgBox(ex.Message, MsgBoxStyle.Exclamation, Me.Text)
    End Try
End Sub
#End Region
#Region "chShape3"
Private Sub chShape3(ByVal sender As System.Object, ByVal e As System.EventArgs)
    Try
        CorelApp.ActiveDocument.Unit = cdrUnit.cdrMillimeter
        settingsXml.DocumentElement(pt(720)).InnerText = ToStoredNumber(CStr(CorelApp.ActiveDocument.ToUnits((nud1(7).Value), unitName)))
        settingsXml.DocumentElement(pt(729)).InnerText = ToStoredNumber(CStr(CorelApp.ActiveDocument.ToUnits((nud1(9).Value), unitName)))
        settingsXml.DocumentElement(pt(727)).InnerText = ToStoredNumber(CStr(CorelApp.ActiveDocument.ToUnits((nud1(2).Value), unitName)))
        settingsXml.Save(settingsPath)
    Catch ex As Exception
        MsgBox(ex.Message, MsgBoxStyle.Exclamation, Me.Text)
    End Try
End Sub
#End Region
#Region "chShape4"
Private Sub chShape4(ByVal sender As System.Object, ByVal e As System.EventArgs)
    Try
        CorelApp.ActiveDocument.Unit = cdrUnit.cdrMillimeter
        settingsXml.DocumentElement(pt(720)).InnerText = ToStoredNumber(CStr(CorelApp.ActiveDocument.ToUnits((nud1(11).Value), unitName)))
        settingsXml.DocumentElement(pt(729)).InnerText = ToStoredNumber(CStr(CorelApp.ActiveDocument.ToUnits((nud1(13).Value), unitName)))
        settingsXml.DocumentElement(pt(727)).InnerText = ToStoredNumber(CStr(CorelApp.ActiveDocument.ToUnits((nud1(4).Value), unitName)))
        settingsXml.Save(settingsPath)
    Catch ex As Exception
        MsgBox(ex.Message, MsgBoxStyle.Exclamation, Me.Text)
    End Try
End Sub
#End Region
#Region "ShowUnitsPanel"
Private Sub ShowUnitsPanel(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUserS.Click
    ' Only gbMainUnits stays visible; the other group boxes are hidden.
    gbShape1.Visible = False
    gbMainUnits.Visible = True
    gbLOK.Visible = False
    gbLED.Visible = False
    gbBitmap.Visible = False
    gbOther.Visible = False
    ' btnUserS is shown as the active button in white; the other buttons go back to the default
    ' control colour.
    btnUserS.BackColor = System.Drawing.Color.White
    btnCarrS.BackColor = SystemColors.Control
    btnCarrS.UseVisualStyleBackColor = True
    btnLOKS.BackColor = SystemColors.Control
    btnLOKS.UseVisualStyleBackColor = True
    btnLEDS.BackColor = SystemColors.Control
    btnLEDS.UseVisualStyleBackColor = True
    btnBitmS.BackColor = SystemColors.Control
    btnBitmS.UseVisualStyleBackColor = True
End Sub
#End Region
#Region "OpenMatrixFillFromBitmap"
Private Sub OpenMatrixFillFromBitmap(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MatrixFillFromBitmapToolStripMenuItem.Click
    If CorelApp.ActiveShape Is Nothing Then
        MsgBox(pt(755), MsgBoxStyle.Exclamation, Nothing)
        Exit Sub
    End If
    WindowState = FormWindowState.Minimized
    ' The form is minimized while the modal dialog is open and restored after the dialog closes.
    My.Forms.frmMatrBit.ShowDialog()
    ' Setting the My.Forms default instance to Nothing disposes it, so the next call creates a
    ' fresh dialog.
    My.Forms.frmMatrBit = Nothing
    WindowState = FormWindowState.Normal
End Sub
#End Region

#Region "changeForm"
Private Sub changeForm(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnexp.Click
    ' The window switches only between the two widths scaled by widthScale. For example, with widthScale = 2 it
    ' goes from 808 to 378 and back. Any other width leaves it unchanged.
    If Me.Width = 404 * widthScale Then
        Me.Width = 189 * widthScale
        ' The button caption changes with the width, so it shows which way the next click will
        ' resize.
        btnexp.Text = pt(781)
    ElseIf Me.Width = 189 * widthScale Then
        Me.Width = 404 * widthScale
        btnexp.Text = pt(754)
    End If
End Sub
#End Region
#Region "chlSh_CheckedChanged"
Private Sub chlSh_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chlSh.CheckedChanged
    ' The two modes are exclusive: when checked, udShape(1) is enabled, udSimp and mR2 are
    ' disabled, and the ShpD120520 menu item is unchecked.
    If chlSh.Checked = True Then
        udShape(1).Enabled = True
        ShpD120520ToolStripMenuItem.Checked = False
        udSimp.Enabled = False
        mR2.Enabled = False
    Else
        udShape(1).Enabled = False
        udSimp.Enabled = True
        mR2.Enabled = True
    End If
End Sub
#End Region

#Region "LaunchPrintDistributions"
Private Sub LaunchPrintDistributions(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPDMain.Click
    ' The window is shown first and then placed in screen coordinates below btnPDMain. Example:
    ' form Left 100, gbMainUnits.Left 10, button Left 20 gives Left 130; form Top 50 and button
    ' Bottom 80 give Top 155.
    btnPrintSet.Show()
    Dim x2 As Long
    Dim x1 As Long = Me.Left
    Dim y2 As Long
    Dim y1 As Long = Me.Top

    x2 = btnPDMain.Left + gbMainUnits.Left
    y2 = btnPDMain.Bottom
    btnPrintSet.Left = x1 + x2 + 0
    btnPrintSet.Top = y1 + y2 + 25
End Sub
#End Region

#Region "SNAPPLACE"
    Private Sub SpliceID(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSpliceID.Click
        On Error GoTo Exit_zh
        If CorelApp.ActiveShape Is Nothing Then
            MsgBox(pt(770), MsgBoxStyle.Exclamation, Nothing)
        Else
            Dim Sel As CorelDRAW.ShapeRange = CorelApp.ActiveSelectionRange
            Dim OrigS As CorelDRAW.Shape
            Dim OrigN As CorelDRAW.Shape
            Dim DupS As CorelDRAW.Shape
            Dim Cnt As Integer

            ' Only selected shapes that match the pt(818) query are replaced. The active shape is
            ' the template that each copy comes from.
            Dim SpliceSR As ShapeRange = Sel.Shapes.FindShapes(Query:=pt(818))
            If SpliceSR.Shapes.Count = 0 Then
                MsgBox(pt(770), MsgBoxStyle.Exclamation, Nothing)
            Else
                CorelApp.ActiveDocument.BeginCommandGroup(pt(760))
                CorelApp.Optimization = True
                Cursor = Cursors.WaitCursor
                showProg(SpliceSR.Shapes.Count, pt(763))
                progressIndicator.Value = 0
                ' Every layer is made visible and editable before shapes are duplicated and
                ' deleted.
                SetLayerVis()
                OrigS = CorelApp.ActiveShape
                Cnt = 0
                For Each s As Shape In SpliceSR.Shapes
                    OrigN = s
                    DupS = OrigS.Duplicate(0, 0)
                    Dim SX As Double, SY As Double
                    ' Position and rotation are read from the matched shape before it is deleted,
                    ' then applied to the copy.
                    OrigN.GetPosition(SX, SY)
                    Dim AngOrigS As Double = OrigN.RotationAngle
                    OrigN.Rotate(-AngOrigS)

                    Dim SNameO() As String = Split(OrigN.Name, " ")
                    ' Both names must have at least four space-separated words; otherwise index 3
                    ' raises an error mid-loop and control jumps to Exit_zh.
                    Dim emNameO As String = SNameO(3)
                    Dim SNameD() As String = Split(DupS.Name, " ")
                    Dim emNameD As String = SNameD(3)

                    OrigN.Delete()
                    DupS.SetPosition(SX, SY)
                    DupS.Rotate(AngOrigS)

                    ' Replace changes every occurrence of the copy's fourth word. Example: "A B C
                    ' 12" with a target named "X Y Z 34" becomes "A B C 34".
                    DupS.Name = Replace(DupS.Name, emNameD, emNameO)
                    Cnt = Cnt + 1
                    progressIndicator.Value = Cnt
                Next
                ' The template is deleted after all copies are placed, so only the copies remain.
                OrigS.Delete()
                progressIndicator.Value = 0
            End If
        End If
Exit_zh:
        Stopped()
    End Sub
#End Region

#Region "checkUpdates"
    Private Sub checkUpdates(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ActivationToolStripMenuItem.Click
        ' The process checks and the dialog run only when checkForSuc returns False.
        If checkForSuc() = False Then
            Dim pr() As Process = Process.GetProcessesByName(pt(782))
            If pr.Length > 0 Then
                ' With only an OK button, the result is normally Ok, and the form then closes
                ' without showing frmYes.
                Dim result As MsgBoxResult = MsgBox(pt(798), MsgBoxStyle.Critical + MsgBoxStyle.SystemModal)
                If result = MsgBoxResult.Ok Then
                    Me.Close()
                    Exit Sub
                End If
            End If
            pr = System.Diagnostics.Process.GetProcessesByName(pt(795))
            If pr.Length > 0 Then
                Dim result2 As MsgBoxResult = MsgBox(pt(816), MsgBoxStyle.Critical + MsgBoxStyle.SystemModal)
                If result2 = MsgBoxResult.Ok Then
                    Me.Close()
                    Exit Sub
                End If
            End If
            frmYes.ShowDialog()
        Else
            MsgBox(pt(808), MsgBoxStyle.Information)
        End If
        ' Both the dialog path and the message path end here, so the next use of frmYes gets a new
        ' instance.
        My.Forms.frmYes = Nothing
    End Sub
#End Region

#Region "MakeHorizontalSpacingEqual"
    Private Sub MakeHorizontalSpacingEqual(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MakeHorizontalSpacingEqualToolStripMenuItem.Click
        ' Errors exit silently here: unlike the selection handlers, this path never calls
        ' Stopped().
        On Error GoTo Exit_zh
        If CorelApp.ActiveShape Is Nothing Then
            MsgBox(pt(730), MsgBoxStyle.Exclamation, Nothing)
            Exit Sub
        End If
        Dim SR As CorelDRAW.ShapeRange = CorelApp.ActiveSelectionRange
        ' Selected shapes are spaced evenly by their left edges. MakeVerticalSpacingEqual spaces
        ' them by their right edges.
        SR.Distribute(cdrDistributeType.cdrDistributeLeft, False)
Exit_zh:
    End Sub
#End Region

#Region "MakeVerticalSpacingEqual"
    Private Sub MakeVerticalSpacingEqual(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MakeVerticalSpacingEqualToolStripMenuItem.Click
        On Error GoTo Exit_zh
        If CorelApp.ActiveShape Is Nothing Then
            MsgBox(pt(730), MsgBoxStyle.Exclamation, Nothing)
            Exit Sub
        End If
        Dim SR As CorelDRAW.ShapeRange = CorelApp.ActiveSelectionRange
        SR.Distribute(cdrDistributeType.cdrDistributeRight, False)
Exit_zh:
    End Sub
#End Region

#Region "bitmapM color"
    Private Sub LaunchMergeBitmap(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBitM.Click
        ' Positioned the same way as in LaunchPrintDistributions, but below btnBitM.
        btnBitmUnits.Show()
        Dim x2 As Long
        Dim x1 As Long = Me.Left
        Dim y2 As Long
        Dim y1 As Long = Me.Top

        x2 = btnBitM.Left + gbMainUnits.Left
        y2 = btnBitM.Bottom
        btnBitmUnits.Left = x1 + x2 + 0
        btnBitmUnits.Top = y1 + y2 + 25
    End Sub
#End Region

    ''' <summary>The file's hidden strings: a stable key made from the number.</summary>
    Private Function pt(ByVal N As Integer) As String
        ' The key is "pt" followed by N, so pt(755) gives "pt755".
        Return "pt" & N
    End Function


    ''' <summary>The registration check (a.yj).</summary>
    Private Function checkForSuc() As Boolean
        ' Returns yj's result unchanged.
        Return yj()
    End Function

    ''' <summary>Makes every layer of the page visible and editable.</summary>
    Private Sub SetLayerVis()
        ' Layers are indexed from 1 up to Count.
        For i As Integer = 1 To CorelApp.ActivePage.Layers.Count
            CorelApp.ActivePage.Layers(i).Visible = True
            CorelApp.ActivePage.Layers(i).Editable = True
        Next
    End Sub

End Class
