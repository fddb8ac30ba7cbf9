' Three document handlers and a settings handler live here. The arcs handler takes one selected
' outline and a centre, either clicked or the outline's rotation centre. It grows arcs outward
' from that centre, keeps the parts of each arc that fall inside the outline, and passes each
' resulting path, optionally split at cusp nodes, to PlaceModulesAlongPath together with a module
' shape. The select-under-outline handler selects the shapes in the outline's box whose curves
' cross the outline, then deletes the outline. The two drawing handlers group their edits in a
' command group and finish through the StopError label and Stopped; the undo handler reverses the
' last document action.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports System.Runtime.InteropServices
Imports CorelDRAW
Imports System.Xml
Imports System.Management


Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    Private arcsRunning As Boolean

    ''' <summary>
    ''' Builds the arc guides and lays modules along them. A run needs exactly one selected shape,
    ''' and the module is either a template from MakeModuleTemplate or a shape the user clicks.
    ''' Cancelling either click jumps straight to StopError, so no arcs are drawn.
    ''' </summary>
    Private Sub ArcsStyleToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ArcsStyleToolStripMenuItem.Click
        Dim radius As Double
        Dim shiftState As Long
        If (a.CorelApp.ActiveShape Is Nothing) Then
            MsgBox(h.bn(-1908636491), MsgBoxStyle.Exclamation)
        ElseIf (a.CorelApp.ActiveSelection.Shapes.Count > 1) Then
            MsgBox(h.bn(-1908637176), MsgBoxStyle.Exclamation)
        Else
            ' Non-curve outlines are converted first because the later steps read Curve.SubPaths
            ' from shapes in the selection, and that selection can include this outline.
            If (a.CorelApp.ActiveShape.Type <> cdrShapeType.cdrCurveShape) Then a.CorelApp.ActiveShape.ConvertToCurves()
            ' Errors raised before this point, in the checks and the conversion, are not routed to
            ' StopError.
            On Error GoTo StopError
            a.CorelApp.Optimization = True
            ' Bounding-box values and the spinner values are then read in the same unit, the
            ' user's unit.
            a.CorelApp.ActiveDocument.Unit = a.UserUnit
            a.CorelApp.ActiveDocument.BeginCommandGroup(h.bn(-1908637421))
            a.CorelApp.ActiveDocument.ReferencePoint = cdrReferencePoint.cdrCenter
            ' arcsRunning is cleared only on normal completion, so an error that jumps to StopError
            ' leaves it True.
            arcsRunning = True

            Dim deleteData, isFountain As Boolean
            Dim fillColor As CorelDRAW.Color
            Dim spacing, boxHeight, sizeY, dataWidth, dataHeight, maxRadius As Double
            Dim baseShape As Shape
            Dim gap As Double
            Dim pathRange, selRange As ShapeRange
            Dim arc As Shape = Nothing
            baseShape = a.CorelApp.ActiveShape
            Dim dataShape, clipped As Shape
            Dim boxWidth, sizeX, boxX, centerX, boxY As Double
            ' The bounding box feeds Lange together with the centre, and its result limits how far
            ' the arcs grow.
            baseShape.GetBoundingBox(boxX, boxY, boxWidth, boxHeight)
            spacing = System.Convert.ToDouble(nudArcSpacing.Value)
            gap = System.Convert.ToDouble(nudArcGap.Value)
            Dim centerY As Double
            Dim clicked, picked As Boolean
            Dim pickedShapes As Shape
            Dim pickX, pickY As Double
            Dim pathShape As Shape
            Dim subCurve As Curve
            Dim pathNode As Node
            Dim cuspNodes As NodeRange
            Dim path As SubPath
            Dim tempCurve As Shape

            ' GetUserClick fills centerX and centerY with the clicked point. A False result,
            ' meaning no click was returned, abandons the run.
            If Not chkRotationCenter.Checked Then
                clicked = False
                clicked = a.CorelApp.ActiveDocument.GetUserClick(centerX, centerY, CInt(shiftState), 1000, False, cdrCursorShape.cdrCursorSmallcrosshair)
                If Not clicked Then GoTo StopError
            Else
                centerX = baseShape.RotationCenterX
                centerY = baseShape.RotationCenterY
            End If
            maxRadius = Lange(centerX, centerY, boxX, boxY, boxWidth, boxHeight)

            pathRange = New ShapeRange
            fillColor = New CorelDRAW.Color
            isFountain = False
            ' With chkClickedModule off, the module is the shape MakeModuleTemplate leaves active.
            ' With it on, the user picks one on the page.
            If Not chkClickedModule.Checked Then
                MakeModuleTemplate()
                dataShape = a.CorelApp.ActiveShape
            Else
                MsgBox(h.bn(-1908636392), MsgBoxStyle.OkOnly)
                picked = False
                picked = a.CorelApp.ActiveDocument.GetUserClick(pickX, pickY, CInt(shiftState), 10, False, cdrCursorShape.cdrCursorPick)
                If Not picked Then GoTo StopError
                pickedShapes = a.CorelApp.ActivePage.SelectShapesAtPoint(pickX, pickY)
                If (a.CorelApp.ActiveShape Is Nothing) Then
                    MsgBox(h.bn(-1908636392), MsgBoxStyle.OkOnly)
                    GoTo StopError
                End If
                ' When several shapes lie under the clicked point, they are grouped so that one
                ' shape acts as the module.
                If (pickedShapes.Shapes.Count > 1) Then
                    dataShape = pickedShapes.Group
                Else
                    dataShape = a.CorelApp.ActiveShape
                End If
                ' The module is renamed whenever its first three characters differ from the
                ' expected prefix.
                If (Mid$(dataShape.Name, 1, 3) <> h.bn(-1908636360)) Then dataShape.Name = h.bn(-1908636378)
                ' The fountain test reads the fill of the picked range, not of dataShape. Later
                ' this decides whether the colour goes to the fountain start colour or becomes a
                ' uniform fill.
                If (pickedShapes.Fill.Type = cdrFillType.cdrFountainFill) Then
                    isFountain = True
                Else
                    isFountain = False
                End If
            End If
            dataShape.GetSize(sizeX, sizeY)
            dataWidth = sizeX
            dataHeight = sizeY
            ' radius starts at 0 and grows by gap plus the module width, or by the height when the
            ' width is zero. For example, with gap 2 and width 5 the radii are 7, 14, 21 and so
            ' on. The last arc can exceed maxRadius, because the test runs before the increment.
            While (radius < maxRadius)
                If dataWidth <> 0 Then
                    radius = radius + gap + dataWidth
                Else
                    radius = radius + gap + dataHeight
                End If
                arc = a.CorelApp.ActiveLayer.CreateEllipse2(centerX, centerY, radius, 0, 90, 90, False)
                arc.ConvertToCurves()
                ' The arc is opened so its overlap with the outline comes back as an open path.
                arc.Curve.Closed = False
                ' The outline is kept and the arc is not. When nothing overlaps, the arc is
                ' deleted explicitly, so pathRange holds only clipped pieces.
                clipped = baseShape.Intersect(arc, True, False)
                If clipped Is Nothing Then
                    arc.Delete()
                Else
                    pathRange.Add(clipped)
                End If
            End While
            If Not (pathRange Is Nothing) Then pathRange.CreateSelection()
            ' Unless chkNoOutline is checked, the outline itself joins the selection, so modules are
            ' also laid along it.
            If Not chkNoOutline.Checked Then baseShape.AddToSelection()
            deleteData = False
            selRange = a.CorelApp.ActiveSelectionRange
            ' The arc pieces, and the outline if it was added, go behind the modules that are
            ' placed afterwards.
            selRange.OrderToBack()
            'Position of Original Data Shape
            If baseShape.IsOnShape(centerX, centerY) = cdrPositionOfPointOverShape.cdrInsideShape Then
                dataShape.SetPositionEx(cdrReferencePoint.cdrCenter, centerX, centerY)
            Else
                deleteData = True
            End If
            'Colorfill of original
            If chkClickedModule.Checked Then
                If chkColourFromOutline.Checked Then
                    If (baseShape.Fill.Type = cdrFillType.cdrUniformFill) Then fillColor.CopyAssign(baseShape.Fill.UniformColor)
                    If (baseShape.Fill.Type = cdrFillType.cdrNoFill) And (baseShape.Outline.Type = cdrOutlineType.cdrOutline) Then fillColor.CopyAssign(baseShape.Outline.Color)
                End If
            End If
            For Each pathShape In selRange.Shapes

                ' In split mode, each subpath is copied to a temporary curve. Its cusp nodes are
                ' broken apart so modules follow each smooth run separately, and the original path
                ' shapes stay untouched.
                If chkSplitAtCusps.Checked Then
                    For Each path In pathShape.Curve.SubPaths

                        ' closedSubpathMet is set here when any subpath is closed and is never cleared in
                        ' this method.
                        If path.Closed Then closedSubpathMet = True
                        cuspNodes = New NodeRange
                        subCurve = path.GetCopy()
                        tempCurve = a.CorelApp.ActiveLayer.CreateCurve(subCurve)

                        For Each pathNode In tempCurve.Curve.Nodes
                            If pathNode.Type = cdrNodeType.cdrCuspNode Then cuspNodes.Add(pathNode)
                        Next

                        cuspNodes.BreakApart()

                        ' The colour is reapplied before every placement, with the same value each
                        ' time. A fountain module only gets its start colour changed, converted to
                        ' RGB first.
                        If chkClickedModule.Checked Then
                            If chkColourFromOutline.Checked Then
                                If Not isFountain Then
                                    dataShape.Fill.ApplyUniformFill(fillColor)
                                Else
                                    fillColor.ConvertToRGB()
                                    dataShape.Fill.Fountain.StartColor.RGBAssign(fillColor.RGBRed, fillColor.RGBGreen, fillColor.RGBBlue)
                                End If
                            End If
                        End If
                        PlaceModulesAlongPath(tempCurve, spacing, dataWidth, dataShape)
                        ' The temporary copy is removed once its modules are placed.
                        tempCurve.Delete()
                    Next
                Else
                    If chkClickedModule.Checked Then
                        If chkColourFromOutline.Checked Then
                            If Not isFountain Then
                                dataShape.Fill.ApplyUniformFill(fillColor)
                            Else
                                fillColor.ConvertToRGB()
                                dataShape.Fill.Fountain.StartColor.RGBAssign(fillColor.RGBRed, fillColor.RGBGreen, fillColor.RGBBlue)
                            End If
                        End If
                    End If
                    PlaceModulesAlongPath(pathShape, spacing, dataWidth, dataShape)
                End If
            Next
            ' Unless chkKeepArcs is checked, the guide arcs are removed once the modules are placed.
            If Not chkKeepArcs.Checked Then pathRange.Delete()
            ' This removes the module that was not parked because the centre lay outside the
            ' outline.
            If deleteData Then dataShape.Delete()
            arcsRunning = False
        End If

' Normal completion falls through to here as well, so Stopped runs after every path through the
' handler.
StopError:
        Stopped()
    End Sub

    ''' <summary>
    ''' Selects every shape that touches the outline's bounding box, passes the FindShapes query and
    ''' has a subpath crossing the outline. Only shapes with a visible outline are processed; for
    ''' any other shape the handler goes straight to cleanup.
    ''' </summary>
    Private Sub SelectUnderTheOutlineToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SelectUnderTheOutlineToolStripMenuItem.Click
        Dim counter As Long
        On Error GoTo StopError
        If (a.CorelApp.ActiveShape Is Nothing) Then
            MsgBox(h.bn(-1908636491), MsgBoxStyle.Exclamation)
        ElseIf (a.CorelApp.ActiveSelection.Shapes.Count > 1) Then
            MsgBox(h.bn(-1908637176), MsgBoxStyle.Exclamation)
        ElseIf (a.CorelApp.ActiveShape.Type = cdrShapeType.cdrBitmapShape) Then
            MsgBox(h.bn(-1908636467), MsgBoxStyle.Exclamation)
        Else
            a.CorelApp.ActiveDocument.ReferencePoint = cdrReferencePoint.cdrBottomLeft
            Dim boxHeight As Double
            Dim lineShape As Shape
            Dim areaShapes As Shape = Nothing

            a.CorelApp.ActiveDocument.BeginCommandGroup(h.bn(-1908636730))
            a.CorelApp.Optimization = True
            lineShape = a.CorelApp.ActiveShape
            lineShape.ConvertToCurves()
            If (lineShape.CanHaveOutline AndAlso lineShape.Outline.Type = cdrOutlineType.cdrOutline) Then
                Dim boxWidth As Double
                Dim boxX As Double
                Dim boxY As Double
                Dim lineColor As CorelDRAW.Color = New CorelDRAW.Color
                lineColor = lineShape.Outline.Color
                lineShape.GetBoundingBox(boxX, boxY, boxWidth, boxHeight)
                ' The last argument selects shapes that touch the rectangle, not only shapes fully
                ' inside it. The corners are given as top-left and bottom-right.
                areaShapes = a.CorelApp.ActiveDocument.ActivePage.SelectShapesFromRectangle(boxX, boxY + boxHeight, boxX + boxWidth, boxY, True)
                Dim found As ShapeRange = areaShapes.Shapes.FindShapes(Nothing, cdrShapeType.cdrNoShape, True, h.bn(-1908636683))
                If (found.Shapes.Count = 0) Then
                    MsgBox(h.bn(-1908636761), MsgBoxStyle.Exclamation)
                Else
                    found.CreateSelection()
                    a.CorelApp.ActiveDocument.ReferencePoint = cdrReferencePoint.cdrCenter
                    Me.Cursor = Cursors.WaitCursor
                    showProg(found.Shapes.Count, h.bn(-1908636537))
                    progressIndicator.Value = 0
                    Dim hits As ShapeRange = New ShapeRange
                    Dim crossings As CrossPoints
                    Dim candidate As Shape
                    Dim linePath As SubPath
                    Dim candidatePath As SubPath
                    Dim converted As Shape
                    ' Curves are tested directly. Other shape types are first turned into a named
                    ' copy through CustomCommand, and the original shape, not the copy, is
                    ' recorded as a hit.
                    For Each candidate In found.Shapes
                        If candidate.Type = cdrShapeType.cdrCurveShape Then
                            For Each linePath In lineShape.Curve.SubPaths
                                For Each candidatePath In candidate.Curve.SubPaths
                                    crossings = linePath.GetIntersections(candidatePath, cdrSegmentOffsetType.cdrAbsoluteSegmentOffset)
                                    If crossings.Count > 0 Then
                                        hits.Add(candidate)
                                        ' Exit For leaves only the inner subpath loop; the outer
                                        ' loop over the outline's subpaths continues.
                                        Exit For
                                    End If
                                Next
                            Next
                        Else
                            converted = candidate.CustomCommand(h.bn(-1908636269), h.bn(-1908636286))
                            converted.Name = h.bn(-1908636233)
                            For Each linePath In lineShape.Curve.SubPaths
                                For Each candidatePath In converted.Curve.SubPaths
                                    crossings = linePath.GetIntersections(candidatePath, cdrSegmentOffsetType.cdrAbsoluteSegmentOffset)
                                    If crossings.Count > 0 Then
                                        hits.Add(candidate)
                                        Exit For
                                    End If
                                Next
                            Next
                        End If
                        ' The counter starts at 0, so the bar shows the count of shapes finished
                        ' before the current one.
                        progressIndicator.Value = counter
                        counter = counter + 1
                    Next
                    found.RemoveFromSelection()
                    hits.CreateSelection()
                    ' The outline is deleted once the hits are selected. When chkColourFromOutline
                    ' is checked, its outline colour, captured earlier, becomes their uniform
                    ' fill.
                    lineShape.Delete()
                    If chkColourFromOutline.Checked Then
                        hits.Shapes.All.ApplyUniformFill(lineColor)
                    End If
                End If
            End If
        End If
StopError:
        ' Converted copies are found by their assigned name and deleted here, so they are removed
        ' after errors as well.
        a.CorelApp.ActivePage.ActiveLayer.Shapes.FindShapes(h.bn(-1908636233), cdrShapeType.cdrNoShape, True, Nothing).Delete()
        Stopped()
    End Sub

    ''' <summary>
    ''' Reverses the last document action. Optimization is switched off and the windows are
    ''' refreshed even if the undo fails.
    ''' </summary>
    Private Sub btnArcsUndo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnArcsUndo.Click
        'undo
        On Error GoTo StopError
        a.CorelApp.Optimization = True
        a.CorelApp.ActiveDocument.Undo()
StopError:
        a.CorelApp.Optimization = False
        If a.CorelApp.Documents.Count > 0 Then
            a.CorelApp.ActiveWindow.Refresh()
        End If
        a.CorelApp.Application.Refresh()
        a.CorelApp.Windows.Refresh()
    End Sub

    ''' <summary>
    ''' Either spinner saves both values, so the settings file always holds the pair together.
    ''' </summary>
    Private Sub ArcsSpacing_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudArcSpacing.ValueChanged, nudArcGap.ValueChanged
        Try
            ' The document unit is left at millimetres after this handler. The arcs handler resets
            ' it to the user unit before drawing.
            a.CorelApp.ActiveDocument.Unit = cdrUnit.cdrMillimeter
            ' ToUnits converts from the unit a.UserUnit into the document unit, millimetres here, so
            ' the file always holds millimetres; for example 0.5 in becomes 12.7.
            settingsXml.DocumentElement.Item(h.bn(-1908636647)).InnerText = ToStoredNumber(CStr(a.CorelApp.ActiveDocument.ToUnits(System.Convert.ToDouble(nudArcSpacing.Value), a.UserUnit)))
            settingsXml.DocumentElement.Item(h.bn(-1908636661)).InnerText = ToStoredNumber(CStr(a.CorelApp.ActiveDocument.ToUnits(System.Convert.ToDouble(nudArcGap.Value), a.UserUnit)))
            settingsXml.Save(settingsPath)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, Me.Text)
        End Try
    End Sub
End Class
