' Handles the spiral-fill panel of the main form. It converts selected curves into circles, builds
' a spiral-guided layout of a module object inside a shape, switches which option button is shown,
' saves and loads two size fields in an XML file, and undoes the last step. The spiral build takes
' the selected shape's bounding box and a centre point, sizes a symmetric spiral from that
' distance and the module pitch, and intersects the spiral with the shape. It then lays the module
' object along each resulting path through PlaceLedOnSpiroShape. Both drawing commands open a
' command group and end in Stopped, whether they complete or fail. Settings are stored in
' millimetres and shown in UserUnit.
Imports System.Xml

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    Private spiralRunning As Boolean

    Private Sub ConvertEllipses_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ConvertEllipses.Click
        ' Any error jumps to L0, so Stopped runs whether the conversion completes or fails
        ' partway.
        On Error GoTo L0
        If CorelApp.ActiveShape Is Nothing Then
            MsgBox(GetText(-1908627258), MsgBoxStyle.Exclamation)
        Else
            'Definition des variables
            Dim newShape As CorelDRAW.Shape
            Dim counter As Integer
            Dim shp As CorelDRAW.Shape
            Dim sels As CorelDRAW.ShapeRange
            Dim found As CorelDRAW.ShapeRange

            sels = CorelApp.ActiveSelectionRange
            ' Searches the selection, recursing into groups, for shapes of any type that match a
            ' query from GetText; only the matches that are curves get converted below.
            found = sels.Shapes.FindShapes(Nothing, CorelDRAW.cdrShapeType.cdrNoShape, True, GetText(-1908637327))
            If found.Shapes.Count = 0 Then
                MsgBox(GetText(-1908627258), MsgBoxStyle.Exclamation)
            Else
                ' With the centre reference point, GetPosition below returns each curve's centre,
                ' and CreateEllipse2 takes a centre, so every circle is concentric with the curve
                ' it replaces.
                CorelApp.ActiveDocument.ReferencePoint = CorelDRAW.cdrReferencePoint.cdrCenter

                CorelApp.ActiveDocument.BeginCommandGroup(GetText(-1908637288))
                CorelApp.Optimization = True
                CorelApp.EventsEnabled = False

                Cursor = Cursors.WaitCursor

                ' The progress range is the number of found shapes, and the counter advances for
                ' every found shape, converted or not, so the bar always reaches its end.
                showProg(found.Shapes.Count, GetText(-1908637262))

                progressIndicator.Value = 0
                counter = 0
                Dim processed As New CorelDRAW.ShapeRange
                Dim fillColor As CorelDRAW.Color
                Dim shpHeight As Double
                Dim shapeName As String
                Dim shpWidth As Double, posX As Double, posY As Double

                For Each shp In found.Shapes
                    If shp.Type = CorelDRAW.cdrShapeType.cdrCurveShape Then
                        ' Originals are gathered here and deleted in one call after the loop, once
                        ' every circle has been made from them.
                        processed.Add(shp)

                        'Gestion des attributs
                        shapeName = shp.Name
                        fillColor = New CorelDRAW.Color
                        ' Copies the fill into a separate Color, so the RGB conversion below
                        ' changes only this copy and not the source shape's fill.
                        fillColor.CopyAssign(shp.Fill.UniformColor)

                        shp.GetPosition(posX, posY)
                        shp.GetSize(shpWidth, shpHeight)

                        ' The radius is half the width and the height is ignored, so a curve 10
                        ' wide and 6 tall becomes a circle 10 across.
                        newShape = CorelApp.ActiveLayer.CreateEllipse2(posX, posY, shpWidth / 2, 0, 90, 90, False)
                        newShape.Name = shapeName

                        newShape.Fill.ApplyUniformFill(fillColor)
                        ' The conversion happens after the fill was applied, so the circle keeps
                        ' the original colour model; RGB is needed only for the white test.
                        If fillColor.Type <> CorelDRAW.cdrColorType.cdrColorRGB Then
                            fillColor.ConvertToRGB()
                        End If

                        ' Removes the outline for every colour except pure white (255, 255, 255);
                        ' for example, (255, 255, 254) loses its outline, while white circles keep
                        ' theirs.
                        If Not (fillColor.RGBRed = 255) Or Not (fillColor.RGBGreen = 255) Or Not (fillColor.RGBBlue = 255) Then
                            newShape.Outline.Type = CorelDRAW.cdrOutlineType.cdrNoOutline
                        End If

                    End If

                    counter += 1

                    progressIndicator.Value = counter
                Next
                processed.Delete()
                progressIndicator.Value = 0
            End If
        End If

L0:
        Stopped()

    End Sub

    ''' <summary>
    ''' Each of the three tool handlers shows exactly one of eight option buttons, here Button13,
    ''' and hides the other seven. All three also paint ObjetMultiples white and return Button6,
    ''' Button15, Button3 and Button5 to the default system look.
    ''' </summary>
    Private Sub ObjetMultiples_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ObjetMultiples.Click
        Me.Button8.Visible = False
        Me.Button9.Visible = False
        Me.Button10.Visible = False
        Me.Button12.Visible = False
        Me.Button7.Visible = False
        Me.Button13.Visible = True
        Me.Button1.Visible = False
        Me.Button11.Visible = False

        Me.ObjetMultiples.BackColor = Color.White
        Me.Button6.BackColor = SystemColors.Control
        Me.Button6.UseVisualStyleBackColor = True
        Me.Button15.BackColor = SystemColors.Control
        Me.Button15.UseVisualStyleBackColor = True
        Me.Button3.BackColor = SystemColors.Control
        Me.Button3.UseVisualStyleBackColor = True
        Me.Button5.BackColor = SystemColors.Control
        Me.Button5.UseVisualStyleBackColor = True
    End Sub

    ''' <summary>
    ''' Same layout as the other two handlers but with Button7 visible; ObjetMultiples, not
    ''' Button14, is the button painted white.
    ''' </summary>
    Private Sub Button14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button14.Click
        Me.Button8.Visible = False
        Me.Button9.Visible = False
        Me.Button10.Visible = False
        Me.Button12.Visible = False
        Me.Button7.Visible = True
        Me.Button13.Visible = False
        Me.Button1.Visible = False
        Me.Button11.Visible = False

        Me.ObjetMultiples.BackColor = Color.White
        Me.Button6.BackColor = SystemColors.Control
        Me.Button6.UseVisualStyleBackColor = True
        Me.Button15.BackColor = SystemColors.Control
        Me.Button15.UseVisualStyleBackColor = True
        Me.Button3.BackColor = SystemColors.Control
        Me.Button3.UseVisualStyleBackColor = True
        Me.Button5.BackColor = SystemColors.Control
        Me.Button5.UseVisualStyleBackColor = True
    End Sub

    ''' <summary>
    ''' Leaves Button1 as the only visible one of the eight option buttons.
    ''' </summary>
    Private Sub SpirographeShapeCtl_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SpirographeShapeCtl.Click
        Me.Button8.Visible = False
        Me.Button9.Visible = False
        Me.Button10.Visible = False
        Me.Button12.Visible = False
        Me.Button7.Visible = False
        Me.Button13.Visible = False
        Me.Button1.Visible = True
        Me.Button11.Visible = False

        Me.ObjetMultiples.BackColor = Color.White
        Me.Button6.BackColor = SystemColors.Control
        Me.Button6.UseVisualStyleBackColor = True
        Me.Button15.BackColor = SystemColors.Control
        Me.Button15.UseVisualStyleBackColor = True
        Me.Button3.BackColor = SystemColors.Control
        Me.Button3.UseVisualStyleBackColor = True
        Me.Button5.BackColor = SystemColors.Control
        Me.Button5.UseVisualStyleBackColor = True
    End Sub

    Private Sub CreateSpiro_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SpiralStyleToolStripMenuItem.Click
        Dim shiftState As Long

        ' Needs exactly one selected shape. A failed curve conversion happens before the handler
        ' below is set, so it is not routed to L1.
        If CorelApp.ActiveShape Is Nothing Then
            MsgBox(GetText(-1908636761), MsgBoxStyle.Exclamation)
        ElseIf CorelApp.ActiveSelection.Shapes.Count > 1 Then
            MsgBox(GetText(-1908637176), MsgBoxStyle.Exclamation)
        Else
            If CorelApp.ActiveShape.Type <> CorelDRAW.cdrShapeType.cdrCurveShape Then
                CorelApp.ActiveShape.ConvertToCurves()
            End If

            On Error GoTo L1

            CorelApp.Optimization = True

            'Definition de l'unite du document
            CorelApp.ActiveDocument.Unit = UserUnit

            CorelApp.ActiveDocument.BeginCommandGroup(GetText(-1908637276))

            'Point de reference au centre
            CorelApp.ActiveDocument.ReferencePoint = CorelDRAW.cdrReferencePoint.cdrCenter

            ' spiralRunning stays True while the spiral is being built and is reset only when the build
            ' finishes normally.
            spiralRunning = True

            Dim removeTarget As Boolean, isFountain As Boolean
            Dim fillColor As CorelDRAW.Color
            Dim ledSize As Double, pitch As Double, boxH As Double, sizeH As Double, objWidth As Double, objHeight As Double
            Dim iterations As Integer
            Dim radius As Double
            Dim mainShape As CorelDRAW.Shape
            Dim spacing As Double
            Dim spiral As CorelDRAW.Shape, intersectShape As CorelDRAW.Shape
            Dim intersectRange As CorelDRAW.ShapeRange, sels As CorelDRAW.ShapeRange

            mainShape = CorelApp.ActiveShape
            'Recupere le rectangle englobant de la figure
            Dim spiroObject As CorelDRAW.Shape
            Dim boxW As Double, sizeW As Double, boxX As Double, clickX As Double, boxY As Double
            mainShape.GetBoundingBox(boxX, boxY, boxW, boxH, False)

            ledSize = CDbl(nudLedSize.Value)
            spacing = CDbl(nudSpacing.Value)

            Dim clickY As Double
            Dim clicked As Boolean, picked As Boolean
            Dim pickedShape As CorelDRAW.Shape
            Dim pickX As Double, pickY As Double
            Dim shp As CorelDRAW.Shape
            Dim pathCurve As CorelDRAW.Curve
            Dim node As CorelDRAW.Node
            Dim subPath As CorelDRAW.SubPath
            Dim pathShape As CorelDRAW.Shape

            ' The centre comes from a user click or from the shape's rotation centre. A click that
            ' yields False abandons the build at L1, before anything is drawn.
            If chkUseRotationCenter.Checked = False Then 'Spiro Center

                clicked = False
                clicked = CorelApp.ActiveDocument.GetUserClick(clickX, clickY, shiftState, 1000, False, CorelDRAW.cdrCursorShape.cdrCursorSmallcrosshair)
                If clicked = False Then GoTo L1

            Else
                clickX = mainShape.RotationCenterX
                clickY = mainShape.RotationCenterY
            End If

            ' The spiral fills a square of side 2 × radius around the centre. For example, a
            ' distance of 100 gives a radius of 150 and a 300 × 300 square.
            radius = DistanceClickOutlineShape(clickX, clickY, boxX, boxY, boxW, boxH) * 1.5

            intersectRange = New CorelDRAW.ShapeRange
            fillColor = New CorelDRAW.Color
            isFountain = False

            ' spiroObject is either a new template from SetObjectSpiroShape or a shape the user
            ' picks on the page.
            If chkIntersectObject.Checked = False Then
                SetObjectSpiroShape()
                spiroObject = CorelApp.ActiveShape
            Else
                'Si on choisit la pointe, recupere la figure a la position du clic.
                MsgBox(GetText(-1908636392))
                picked = False

                picked = CorelApp.ActiveDocument.GetUserClick(pickX, pickY, shiftState, 10, False, CorelDRAW.cdrCursorShape.cdrCursorPick)
                If picked = False Then GoTo L1
                ' Selects every shape under the picked point; when there are several, they are
                ' grouped below into one spiro object.
                pickedShape = CorelApp.ActivePage.SelectShapesAtPoint(pickX, pickY, False, -1)

                If CorelApp.ActiveShape Is Nothing Then
                    MsgBox(GetText(-1908636392))
                    GoTo L1
                End If

                If pickedShape.Shapes.Count > 1 Then
                    spiroObject = pickedShape.Group()
                Else
                    spiroObject = CorelApp.ActiveShape
                End If

                ' A shape whose first three name characters differ from the GetText value is
                ' renamed.
                If Mid(spiroObject.Name, 1, 3) <> GetText(-1908636360) Then
                    spiroObject.Name = GetText(-1908636378)
                End If

                'Verifie si la figure a un remplissage degrade

                If pickedShape.Fill.Type = CorelDRAW.cdrFillType.cdrFountainFill Then
                    isFountain = True
                Else
                    isFountain = False
                End If
            End If


            'Recupere la taille de la figure.
            spiroObject.GetSize(sizeW, sizeH)
            objWidth = sizeW
            objHeight = sizeH

            'Conversion pour compensation Offset
            pitch = objWidth + spacing
            ' The pitch, module width plus spacing, is the gap between turns, and the turn count
            ' is how many pitches fit in the radius. The straight and rotated variants divide by a
            ' further 1.4. For example, radius 150, width 8 and spacing 2 give pitch 10 and 15
            ' turns, or CInt(10.71) = 11 turns in those variants.
            If chkCurveSpiral.Checked = True Or chkRotateSpiral.Checked Then
                iterations = CInt(radius / pitch / 1.4)
            Else
                iterations = CInt(radius / pitch)
            End If

            spiral = CorelApp.ActiveLayer.CreateSpiral(clickX - radius, clickY - radius, clickX + radius, clickY + radius, iterations, CorelDRAW.cdrSpiralType.cdrSymmetricSpiral, 1)

            If chkCurveSpiral.Checked = True Or chkRotateSpiral.Checked Then
                ' Setting every segment to a line turns the spiral polygonal. The rotate option
                ' takes this path as well and then turns the result by 45 degrees.
                spiral.Curve.Segments.All().SetType(CorelDRAW.cdrSegmentType.cdrLineSegment)
                If chkRotateSpiral.Checked Then
                    spiral.Rotate(45)
                End If
            End If

            ' Intersecting the main shape with the spiral keeps only the spiral inside the shape.
            ' The result goes into intersectRange so it can be deleted later.
            intersectShape = mainShape.Intersect(spiral, True, False)
            intersectRange.Add(intersectShape)
            intersectRange.CreateSelection()


            ' With chkSkipSource unchecked, the main shape joins the selection, so the loop below
            ' also lays modules along its outline.
            If chkSkipSource.Checked = False Then
                mainShape.AddToSelection()
            End If

            removeTarget = False  'Si le retour ou non d'origine

            sels = CorelApp.ActiveSelectionRange
            ' Every path to be filled is sent to the back of the stacking order.
            sels.OrderToBack()

            'Placement a faire au centre du spiro
            'Cette condition permet de verifier si le point de depart est a l'interieur
            'D'une figure; sinon c'est exterieur (Appel de la reference de l'objet.)
            If mainShape.IsOnShape(clickX, clickY, -1) = CorelDRAW.cdrPositionOfPointOverShape.cdrInsideShape Then
                ' If the centre lies inside the shape, the template moves onto it. Otherwise the
                ' template is marked and deleted only after the loop has finished placing it.
                spiroObject.SetPositionEx(CorelDRAW.cdrReferencePoint.cdrCenter, clickX, clickY)
            Else
                removeTarget = True

            End If

            'Gestion de l'Outline.
            'Condition d'outline et fill check.
            If chkIntersectObject.Checked AndAlso chkCopyFill.Checked Then

                ' A uniform fill gives its colour, and a shape with no fill but an outline gives
                ' its outline colour. Any other fill leaves fillColor as a freshly created Color.
                If mainShape.Fill.Type = CorelDRAW.cdrFillType.cdrUniformFill Then
                    fillColor.CopyAssign(mainShape.Fill.UniformColor)
                End If

                If mainShape.Fill.Type = CorelDRAW.cdrFillType.cdrNoFill And mainShape.Outline.Type = CorelDRAW.cdrOutlineType.cdrOutline Then
                    fillColor.CopyAssign(mainShape.Outline.Color)

                End If

            End If
            ' Loop through shape range object

            For Each shp In sels.Shapes

                'Gestion des sous-objets et consortes
                If chkSubPaths.Checked Then

                    'Gestion des courbes.
                    For Each subPath In shp.Curve.SubPaths
                        If subPath.Closed Then
                            closedSubpathMet = True
                        End If

                        Dim cuspNodes As New CorelDRAW.NodeRange
                        ' Each subpath is copied into a temporary curve shape, so breaking nodes
                        ' changes only the copy.
                        pathCurve = subPath.GetCopy()

                        pathShape = CorelApp.ActiveLayer.CreateCurve(pathCurve)
                        ' Access subpaths and nodes in shape
                        With pathShape.Curve
                            For Each node In .Nodes
                                If node.Type = CorelDRAW.cdrNodeType.cdrCuspNode Then
                                    cuspNodes.Add(node)
                                End If

                            Next
                        End With

                        ' Splits the temporary path at every cusp node, the sharp corners of the
                        ' path.
                        cuspNodes.BreakApart()

                        ' The fill is set again before each placement. For a fountain fill, only
                        ' the start colour is set, taken from the RGB form of fillColor.
                        If chkIntersectObject.Checked AndAlso chkCopyFill.Checked Then
                            If isFountain = False Then
                                spiroObject.Fill.ApplyUniformFill(fillColor)
                            Else
                                fillColor.ConvertToRGB()
                                spiroObject.Fill.Fountain.StartColor.RGBAssign(fillColor.RGBRed, fillColor.RGBGreen, fillColor.RGBBlue)
                            End If
                        End If

                        PlaceLedOnSpiroShape(pathShape, ledSize, objWidth, spiroObject)
                        ' The temporary path is removed as soon as it has been used, so only the
                        ' placed objects remain.
                        pathShape.Delete()

                    Next

                Else

                    If chkIntersectObject.Checked AndAlso chkCopyFill.Checked Then
                        If isFountain = False Then
                            spiroObject.Fill.ApplyUniformFill(fillColor)

                        Else
                            fillColor.ConvertToRGB()
                            spiroObject.Fill.Fountain.StartColor.RGBAssign(fillColor.RGBRed, fillColor.RGBGreen, fillColor.RGBBlue)

                        End If

                    End If

                    ' Without subpath handling, each whole shape serves as one path.
                    PlaceLedOnSpiroShape(shp, ledSize, objWidth, spiroObject)

                End If

            Next


            'Suppression des objets interieurs.
            If chkKeepIntersection.Checked = False Then
                intersectRange.Delete()
            End If
            If removeTarget = True Then
                spiroObject.Delete()
            End If

            ' Reached only when the build runs to the end; every GoTo L1 skips this reset.
            spiralRunning = False
        End If

L1:
        Stopped()
    End Sub

    Private Sub LoadSettings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LoadSettings.Click
        Try
            ' SaveSettings sets the same two elements in settingsXml and writes it back to
            ' settingsPath.
            settingsXml.Load(settingsPath)
            ' Stored values are millimetres. They are converted to UserUnit, the unit the spiral
            ' reads the fields in, and rounded to 3 decimals. A missing file or element shows the
            ' error message and leaves both fields as they were.
            CorelApp.ActiveDocument.Unit = UserUnit
            nudLedSize.Value = Math.Round(CorelApp.ActiveDocument.ToUnits(FromStoredNumber(settingsXml.DocumentElement(GetText(-1908636647)).InnerText), CorelDRAW.cdrUnit.cdrMillimeter), 3)
            nudSpacing.Value = Math.Round(CorelApp.ActiveDocument.ToUnits(FromStoredNumber(settingsXml.DocumentElement(GetText(-1908636661)).InnerText), CorelDRAW.cdrUnit.cdrMillimeter), 3)

        Catch ex As System.Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, Text)
        End Try

    End Sub

    Private Sub SaveSettings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveSettings.Click
        ' A failing step stops the save and shows the error message, as LoadSettings does.
        On Error GoTo L0

        ' The document unit is left in millimetres afterwards; the spiral build sets UserUnit
        ' again before it reads the fields. ToUnits converts the field values from UserUnit, so if
        ' UserUnit were centimetres, 0.5 would be stored as 5.
        CorelApp.ActiveDocument.Unit = CorelDRAW.cdrUnit.cdrMillimeter

        settingsXml.DocumentElement(GetText(-1908636647)).InnerText = ToStoredNumber(CorelApp.ActiveDocument.ToUnits(nudLedSize.Value, UserUnit))
        settingsXml.DocumentElement(GetText(-1908636661)).InnerText = ToStoredNumber(CorelApp.ActiveDocument.ToUnits(nudSpacing.Value, UserUnit))

        settingsXml.Save(settingsPath)
        ' Keeps a successful save from falling through into the message at L0.
        Exit Sub
L0:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, Text)
    End Sub

    Private Sub Undo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Undo.Click
        ' An error from Undo falls through to L0, so optimisation is switched off and the windows
        ' are refreshed on both paths.
        On Error GoTo L0
        CorelApp.Optimization = True
        CorelApp.ActiveDocument.Undo()

L0:
        CorelApp.Optimization = False
        ' The active window is refreshed only while a document is open.
        If CorelApp.Documents.Count > 0 Then
            CorelApp.ActiveWindow.Refresh()

        End If
        CorelApp.Application.Refresh()

        CorelApp.Windows.Refresh()

    End Sub

    ''' <summary>The names the spiral fill gives the hidden-string table, the module
    ''' template, laying modules along a path and the farthest corner distance.</summary>
    Private Function GetText(ByVal N As Integer) As String
        Return h.bn(N)
    End Function

    ''' <summary>
    ''' CreateSpiro reads CorelApp.ActiveShape right after this call as the object to place.
    ''' </summary>
    Private Sub SetObjectSpiroShape()
        MakeModuleTemplate()
    End Sub

    ''' <summary>
    ''' The caller passes ledSize as spacing and the module object's width as width.
    ''' </summary>
    Private Sub PlaceLedOnSpiroShape(ByVal path As CorelDRAW.Shape, ByVal spacing As Double, ByVal width As Double, ByVal element As CorelDRAW.Shape)
        InstatiantiateObjectsAlongPath(path, spacing, width, element)
    End Sub

    ''' <summary>
    ''' CreateSpiro multiplies this result by 1.5 to get the spiral radius.
    ''' </summary>
    Private Function DistanceClickOutlineShape(ByVal x As Double, ByVal y As Double, ByVal boxX As Double, ByVal boxY As Double, ByVal boxW As Double, ByVal boxH As Double) As Double
        Return Lange(x, y, boxX, boxY, boxW, boxH)
    End Function
End Class
