' XmlDocument and XmlResolver, used by ButtonIni, come from this import.
Imports System.Xml
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' ButtonIni loads the settings into this document; it must be assigned before that handler
    ''' runs, otherwise the failure is caught and shown as a message.
    ''' </summary>
    Dim doc As XmlDocument
    Dim config As String
    Dim closedPathFound As Boolean
    ''' <summary>
    ''' Set to True just before the blend is built and back to False once module placement has
    ''' finished.
    ''' </summary>
    Dim blendRunning As Boolean
    ''' <summary>
    ''' Fills the single selected outline with blend-generated guide lines, keeps the pieces cut by
    ''' the outline, and passes each piece with the chosen module shape to PlaceModulesAlongPath.
    ''' Every exit goes through Sprung1, so Stopped always runs.
    ''' </summary>
    Private Sub MakeTranstion(ByVal sender As Object, ByVal e As System.EventArgs) Handles BlendFillToolStripMenuItem.Click
        ' GetUserClick fills this with the modifier-key state of the pick click; nothing else
        ' reads it.
        Dim shiftState As Long
        '-----check selection
        If corelApp.ActiveShape Is Nothing Then
            MsgBox(strings.messText(21), MsgBoxStyle.Exclamation)
            GoTo Sprung1
        End If
        '-----
        If corelApp.ActiveSelection.Shapes.Count > 1 Then
            MsgBox(strings.messText(21), MsgBoxStyle.Exclamation)
            GoTo Sprung1
        End If
        '-----
        If corelApp.ActiveShape.Type <> CorelDRAW.cdrShapeType.cdrCurveShape Then corelApp.ActiveShape.ConvertToCurves()
        If corelApp.ActiveShape.Type = CorelDRAW.cdrShapeType.cdrCurveShape And (corelApp.ActiveShape.Curve.SubPaths.Count > 1) Then
            MsgBox(strings.messText(21), MsgBoxStyle.Exclamation)
            GoTo Sprung1
        End If
        '-----not allow to have segments which only consist one line
        If (corelApp.ActiveShape.Curve.Segments.Count = 1) And (corelApp.ActiveShape.Curve.Segments(1).Type = CorelDRAW.cdrSegmentType.cdrLineSegment) Then GoTo Sprung1
        ' Only failures from here on reach Err1; the selection checks above run without this
        ' handler.
        On Error GoTo Err1
        '----- set the measurement unit 
        corelApp.Optimization = True
        ' From here on, sizes, the 0.2 limit and the control values are read in UserUnit units.
        corelApp.ActiveDocument.Unit = UserUnit
        corelApp.ActiveDocument.BeginCommandGroup(strings.messText(22))
        Me.Cursor = Cursors.WaitCursor
        '-----------------------------------------
        '---- vitri 2 line cat
        '-----------------------------------------
        Dim steps As Integer = System.Convert.ToInt32(toNumStep.Value)
        Dim moduleSpacing As Double = System.Convert.ToDouble(toNumRange.Value)
        Dim lineB As CorelDRAW.Shape
        Dim lineT As CorelDRAW.Shape
        Dim AllSegments As CorelDRAW.ShapeRange
        Dim CenLines As CorelDRAW.ShapeRange
        Dim closedCopy As CorelDRAW.Shape
        '----------
        Dim mainShape As CorelDRAW.Shape = corelApp.ActiveShape
        ' Start and end node of the only subpath give the two points the target line is built
        ' from.
        Dim tTopX As Double = mainShape.Curve.SubPaths(1).StartNode.PositionX
        Dim TopY As Double = mainShape.Curve.SubPaths(1).StartNode.PositionY
        Dim tBotX As Double = mainShape.Curve.SubPaths(1).EndNode.PositionX
        Dim BotY As Double = mainShape.Curve.SubPaths(1).EndNode.PositionY
        Dim tTop2X As Double
        Dim tBot2X As Double
        Dim Top2Y As Double
        Dim Bot2Y As Double
        blendRunning = True
        ' With chk_Medien the target line runs from the start node to the end node. For a closed
        ' path these two points coincide, so the line has zero length.
        If chk_Medien.Checked Then
            '----------------
            tTop2X = tTopX
            Top2Y = TopY
            tBot2X = tBotX
            Bot2Y = BotY
        Else
            If tTopX = tBotX And TopY = BotY Then
                '----------------
                tTop2X = tTopX
                Top2Y = TopY
                tBot2X = tBotX
                Bot2Y = BotY
            Else
                '----------------
                tTop2X = tTopX + (tBotX - tTopX) / 2
                Top2Y = BotY - (BotY - TopY) / 2
                tBot2X = tTop2X
                Bot2Y = Top2Y

            End If
            ' The outline is opened in this branch, which is why the inside test below uses a
            ' closed duplicate.
            If mainShape.Curve.Closed Then mainShape.Curve.Closed = False
        End If
        '--------------
       
        lineT = corelApp.ActiveLayer.CreateLineSegment(tTop2X, Top2Y, tBot2X, Bot2Y)
        ' Blending the outline into the target line and separating the result leaves the
        ' intermediate steps as loose shapes; the helper line is removed right after.
        AllSegments = mainShape.CreateBlend(lineT, steps, CorelDRAW.cdrFountainFillBlendType.cdrDirectFountainFillBlend, CorelDRAW.cdrBlendMode.cdrBlendSteps, 0, 0, False, Nothing, False, 0, 0, False).Separate
        lineT.Delete()
        CenLines = AllSegments.UngroupEx
        mainShape.RemoveFromSelection()
        ' CenLines is whatever stays selected once the main shape is taken out of the selection,
        ' so it depends on Separate and UngroupEx leaving the steps selected.
        CenLines = corelApp.ActiveSelectionRange
        '--------
        closedCopy = Nothing
        closedCopy = mainShape.Duplicate(0, 0)
        closedCopy.Curve.Closed = True
        Dim selB As New CorelDRAW.ShapeRange
        '-----------------
        Dim theSegment As CorelDRAW.Shape
        Dim subPath1 As CorelDRAW.SubPath
        Dim subPath2 As CorelDRAW.SubPath
        Dim mNodes As CorelDRAW.NodeRange
        Dim tNode As CorelDRAW.Node
        Dim crosspoints As CorelDRAW.CrossPoints
        Dim oPos As Double
        Dim tmp1 As Integer
        Dim lShape As CorelDRAW.ShapeRange
        Dim theShape As CorelDRAW.Shape
        Dim oX As Double
        Dim oY As Double
        ' Each guide line is cut wherever it crosses the outline. The selection is reset to the
        ' current line because BreakApartEx below works on the active shape.
        For Each theSegment In CenLines.Shapes
            theSegment.CreateSelection()
            mNodes = New CorelDRAW.NodeRange
            '------break Nodes
            For Each subPath1 In mainShape.Curve.SubPaths
                ' The selection checks allow only one subpath, so this outer loop makes a single
                ' pass.
                tmp1 = 1
                For Each subPath2 In theSegment.Curve.SubPaths
                    theSegment.CreateSelection()
                    crosspoints = subPath2.GetIntersections(subPath1, CorelDRAW.cdrSegmentOffsetType.cdrAbsoluteSegmentOffset)
                    '-
                    If crosspoints.Count > 1 Then
                        For tmp1 = 1 To crosspoints.Count
                            oPos = crosspoints(tmp1).Offset
                            ' Crossings very close to either end of the line are skipped, so no
                            ' node is added where one already sits. Example: offsets 0.05, 0.4 and
                            ' 0.995 add a node only at 0.4.
                            If (oPos >= 0.99) And (oPos < 1) Then Continue For
                            If (oPos <= 0.09) And (oPos < 1) Then Continue For
                            tNode = subPath2.AddNodeAt(oPos, CorelDRAW.cdrSegmentOffsetType.cdrAbsoluteSegmentOffset)
                            mNodes.Add(tNode)
                        Next
                        mNodes.BreakApart()
                        lShape = corelApp.ActiveShape.BreakApartEx
                        For Each theShape In lShape.Shapes
                            ' The limit is in UserUnit. Because width and height are tested
                            ' separately, a piece that is flat along one axis is also removed, for
                            ' example an exactly horizontal straight cut.
                            If (theShape.SizeWidth <= 0.2) Or (theShape.SizeHeight <= 0.2) Then
                                theShape.Delete()
                            Else
                                ' The piece's midpoint is tested against the closed duplicate,
                                ' because the main shape may have been opened above; a piece outside it is dropped.
                                theShape.Curve.SubPaths(1).GetPointPositionAt(oX, oY, 0.5, CorelDRAW.cdrSegmentOffsetType.cdrRelativeSegmentOffset)
                                If closedCopy.IsOnShape(oX, oY, -1) = CorelDRAW.cdrPositionOfPointOverShape.cdrOutsideShape Then
                                    theShape.Delete()
                                    theShape = Nothing
                                End If
                                If Not (theShape Is Nothing) Then
                                    selB.Add(theShape)
                                End If
                            End If
                        Next
                    Else
                        selB.Add(theSegment)
                    End If
                Next
            Next
        Next
        ' The closed duplicate served only for the inside test and is removed once every piece has
        ' been checked.
        If closedCopy IsNot Nothing Then closedCopy.Delete()
        selB.CreateSelection()
        '-----------------
        mainShape.AddToSelection()
        '-------------
        AllSegments = corelApp.ActiveSelectionRange
        '--------------------
        '------ vong lap chuyen doi NodeType
        '--------------------
        Dim selectedShape As CorelDRAW.Shape = Nothing
        ' With chk_Langer no modules are placed; the cut guide lines are kept and sent to the back
        ' below.
        If Not chk_Langer.Checked Then
            Dim mColor As New CorelDRAW.Color
            Dim leftX As Double
            Dim leftY As Double
            Dim rL As Double
            Dim moduleWidth As Double
            Dim mWidth As Double
            Dim mHeight As Double
            Dim isFountain As Boolean
            ' Without rbSel, MakeModuleTemplate builds the module and it becomes the active shape. Otherwise
            ' the user clicks a shape on the page.
            If Not rbSel.Checked Then
                MakeModuleTemplate()
                selectedShape = corelApp.ActiveShape
            Else
                MsgBox(strings.messText(34), MsgBoxStyle.SystemModal Or MsgBoxStyle.Information)
                Dim clicked As Boolean = False
                ' The wait is limited to 10; on timeout or cancel the method exits through
                ' Sprung1.
                clicked = corelApp.ActiveDocument.GetUserClick(leftX, leftY, shiftState, 10, False, CorelDRAW.cdrCursorShape.cdrCursorPick)
                If Not clicked Then GoTo Sprung1
                Dim mShape As CorelDRAW.Shape = corelApp.ActivePage.SelectShapesAtPoint(leftX, leftY, False)
                If mShape.Shapes.Count = 0 Then
                    MsgBox(strings.messText(34), MsgBoxStyle.Critical Or MsgBoxStyle.SystemModal)
                    GoTo Sprung1
                Else
                    If mShape.Shapes.Count > 1 Then
                        ' Several shapes under the click are grouped, and the group becomes the
                        ' module.
                        selectedShape = mShape.Group
                    Else
                        selectedShape = corelApp.ActiveShape
                    End If
                    ' A shape whose name does not start with the three characters from
                    ' messText(35) is renamed to messText(36).
                    If Mid(selectedShape.Name, 1, 3) <> strings.messText(35) Then selectedShape.Name = strings.messText(36)
                End If
            End If
            '----kontrol width und hoehe V-Kontur
            selectedShape.GetSize(mWidth, rL)
            moduleWidth = mWidth
            mHeight = rL
            ' The fill type is read once here, so the colour step below knows whether to set a
            ' uniform colour or only the fountain start colour.
            If selectedShape.Fill.Type = CorelDRAW.cdrFillType.cdrFountainFill Then isFountain = True Else isFountain = False

            For Each theshape2 As CorelDRAW.Shape In AllSegments.Shapes
                If rbSel.Checked AndAlso chk_Farbe.Checked Then
                    ' mColor is declared outside the loop and keeps its last value. A path with
                    ' neither a uniform fill nor a no-fill outline therefore passes on the colour
                    ' of the path before it.
                    If theshape2.Fill.Type = CorelDRAW.cdrFillType.cdrUniformFill Then mColor.CopyAssign(theshape2.Fill.UniformColor)
                    If theshape2.Fill.Type = CorelDRAW.cdrFillType.cdrNoFill And theshape2.Outline.Type = CorelDRAW.cdrOutlineType.cdrOutline Then
                        mColor.CopyAssign(theshape2.Outline.Color)
                    End If
                End If
                ' With chk_split each subpath is copied into its own temporary curve, cut at its
                ' cusp nodes, given modules, then deleted. The original path is left as it is.
                If chk_split.Checked Then
                    For Each subpath As CorelDRAW.SubPath In theshape2.Curve.SubPaths
                        ' Once set, this flag is not reset in this method.
                        If subpath.Closed Then closedPathFound = True
                        Dim cuspNodes As New CorelDRAW.NodeRange
                        Dim tmp As CorelDRAW.Curve = subpath.GetCopy
                        Dim shape As CorelDRAW.Shape = corelApp.ActiveLayer.CreateCurve(tmp)
                        For Each node As CorelDRAW.Node In shape.Curve.Nodes
                            If node.Type = CorelDRAW.cdrNodeType.cdrCuspNode Then cuspNodes.Add(node)
                        Next
                        cuspNodes.BreakApart()

                        If rbSel.Checked AndAlso chk_Farbe.Checked Then
                            If Not isFountain Then
                                selectedShape.Fill.ApplyUniformFill(mColor)
                            Else
                                mColor.ConvertToRGB()
                                ' For a fountain fill only the start colour follows the path; the
                                ' end colour stays as it was on the module.
                                selectedShape.Fill.Fountain.StartColor.RGBAssign(mColor.RGBRed, mColor.RGBGreen, mColor.RGBBlue)
                            End If
                        End If
                        ' A two-node curve gets a middle node before PlaceModulesAlongPath.
                        If shape.Curve.Nodes.Count = 2 Then shape.Curve.SubPaths(1).AddNodeAt(0.5, CorelDRAW.cdrSegmentOffsetType.cdrAbsoluteSegmentOffset)
                        PlaceModulesAlongPath(shape, moduleSpacing, moduleWidth, selectedShape)
                        shape.Delete()
                    Next
                Else
                    If rbSel.Checked AndAlso chk_Farbe.Checked Then
                        If Not isFountain Then
                            selectedShape.Fill.ApplyUniformFill(mColor)
                        Else
                            mColor.ConvertToRGB()
                            selectedShape.Fill.Fountain.StartColor.RGBAssign(mColor.RGBRed, mColor.RGBGreen, mColor.RGBBlue)
                        End If
                    End If


                    If theshape2.Curve.Nodes.Count = 2 Then theshape2.Curve.SubPaths(1).AddNodeAt(0.5, CorelDRAW.cdrSegmentOffsetType.cdrAbsoluteSegmentOffset)
                    PlaceModulesAlongPath(theshape2, moduleSpacing, moduleWidth, selectedShape)
                End If
            Next
        End If
        blendRunning = False
        If Not selB Is Nothing Then
            ' The cut guide lines are deleted unless chk_del or chk_Langer asks to keep them; kept
            ' lines go behind the modules.
            If Not chk_del.Checked And Not chk_Langer.Checked Then
                selB.Delete()
            Else
                selB.OrderToBack()
            End If
        End If
        mainShape.OrderToBack()
        ' The module template or the clicked shape is removed here, after every placement has used
        ' it.
        If selectedShape IsNot Nothing Then selectedShape.Delete()
        ' This jump skips the error message, so a normal run goes straight to Stopped.
        GoTo Sprung1
Err1:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, Me.Text)
Sprung1:
        Stopped()
    End Sub
    ''' <summary>
    ''' A single Undo reverses the last undoable action in the active document.
    ''' </summary>
    Private Sub btnStopen_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnStopen.Click
        On Error GoTo Err1
        corelApp.Optimization = True
        corelApp.ActiveDocument.Undo()
' The label also catches normal fall-through, so Optimization is turned off and the windows are
' refreshed whether or not Undo failed.
Err1:
        corelApp.Optimization = False
        If corelApp.Documents.Count > 0 Then corelApp.ActiveWindow.Refresh()
        corelApp.Application.Refresh()
        corelApp.Windows.Refresh()
    End Sub
    Private Sub ButtonIni(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnIni.Click
        Try
            ' Without a resolver the load does not fetch external resources such as DTDs
            ' referenced by the settings file.
            doc.XmlResolver = Nothing
            doc.Load(config)
            ' The spacing is in millimetres. It is converted to document units and rounded to 3
            ' decimals; the step count is a plain number. A missing element, unparsable text or an
            ' out-of-range value ends up in the catch and shows its message.
            toNumRange.Value = Math.Round(corelApp.ActiveDocument.ToUnits(CDbl(FromStoredNumber(doc.DocumentElement(strings.messText(85)).InnerText)), CorelDRAW.cdrUnit.cdrMillimeter), 3)
            toNumStep.Value = CDbl(FromStoredNumber(doc.DocumentElement(strings.messText(82)).InnerText))
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, Me.Text)
        End Try
    End Sub
    ''' <summary>
    ''' Returns the largest of four distances from point 1 to the corners of the box at point 2 with
    ''' extent ax3, ay3. Example: point 1 (0,0), point 2 (1,1), extent (2,2) give 4.243, 3.162,
    ''' 3.162 and 1.414, so 4.243 is returned.
    ''' </summary>
    Private Function Lange(ByVal ax1 As Double, ByVal ay1 As Double, ByVal ax2 As Double, ByVal ay2 As Double, ByVal ax3 As Double, ByVal ay3 As Double) As Double
        Dim pass As Integer
        Dim tmp As Double
        Dim L(3) As Double
        L(0) = Math.Sqrt((Math.Pow((ax2 + ax3 - ax1), 2)) + (Math.Pow((ay2 + ay3 - ay1), 2)))
        L(1) = Math.Sqrt((Math.Pow((ax2 - ax1), 2)) + (Math.Pow((ay2 + ay3 - ay1), 2)))
        L(2) = Math.Sqrt((Math.Pow((ax2 + ax3 - ax1), 2)) + (Math.Pow((ay2 - ay1), 2)))
        L(3) = Math.Sqrt((Math.Pow((ax2 - ax1), 2)) + (Math.Pow((ay2 - ay1), 2)))
        ' Four bubble passes over four values leave them in ascending order, so the last element
        ' is the largest.
        For pass = 0 To 3
            For n As Integer = 0 To 2
                If L(n) > L(n + 1) Then
                    tmp = L(n)
                    L(n) = L(n + 1)
                    L(n + 1) = tmp
                End If
            Next
        Next
        Lange = L(3)
    End Function

    ''' <summary>The hidden-string table the blend fill reads: each number gives its own key.</summary>
    Private NotInheritable Class strings
        ''' <summary>
        ''' The returned key is "messText" followed by the number, for example messText(21) gives
        ''' "messText21".
        ''' </summary>
        Shared Function messText(ByVal N As Integer) As String
            Return "messText" & N
        End Function
    End Class
End Class
