Imports System.IO
Imports System.Xml
Imports CorelDRAW

''' <summary>
''' Tests the selection tools that pick shapes matching the clicked one by name or size, equal
''' horizontal spacing, replacing named markers with a template, saving panel values, the units
''' panel and the activation window. Click puts a point in the document's private Clicks queue
''' through reflection, so the next prompt for a click reads it without user input. Rect draws a
''' named rectangle, and Selected returns the current selection's names sorted, so order does not
''' matter.
''' </summary>
Public Class ShapePanelTests
    ''' <summary>Queues a click (mm) for GetUserClick, as a drawing file's clicks element does.</summary>
    Friend Shared Sub Click(ByVal x As Double, ByVal y As Double)
        Dim doc = a.CorelApp.ActiveDocument
        Dim q = CType(doc.GetType().GetField("Clicks", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(doc), Queue(Of Double()))
        ' The queue is first in, first out, so several queued clicks are read in the order they
        ' were added.
        q.Enqueue({x, y, 0})
    End Sub

    Private Shared Function Rect(ByVal x As Double, ByVal y As Double, ByVal w As Double, ByVal h As Double, ByVal name As String) As CorelDRAW.Shape
        Dim s = a.CorelApp.ActiveLayer.CreateRectangle2(x, y, w, h)
        s.Name = name
        Return s
    End Function

    Private Shared Function Selected() As String()
        Return a.CorelApp.ActiveSelectionRange.Cast(Of CorelDRAW.Shape).Select(Function(s) s.Name).OrderBy(Function(n) n).ToArray()
    End Function

    <Fact>
    Public Sub SameNameAndSameSizeSelectTheMatchingShapes()
        Dim w = Ui.Window()
        Ui.NewDrawing()
        Ui.Do(Sub()
                  ' This first click runs with nothing selected and is expected to give the single
                  ' message key checked after the block.
                  w.SameNameToolStripMenuItem.PerformClick()
                  a.CorelApp.ActiveDocument.Unit = cdrUnit.cdrMillimeter
                  Dim all As New ShapeRange
                  all.Add(Rect(0, 0, 10, 10, "led")) : all.Add(Rect(20, 0, 10, 10, "led"))
                  all.Add(Rect(40, 0, 10, 10, "other")) : all.Add(Rect(60, 0, 20, 10, "led"))
                  all.CreateSelection()
                  ' (0,5) lies on the left edge of the first "led" rectangle.
                  Click(0, 5)
                  w.SameNameToolStripMenuItem.PerformClick()
                  ' All three "led" shapes are picked, including the one 20 wide, and "other" is
                  ' left out.
                  Assert.Equal(3, a.CorelApp.ActiveSelectionRange.Count)
                  Assert.Equal({"led", "led", "led"}, Selected())
                  all.CreateSelection()
                  Click(0, 5)
                  w.SameSizeToolStripMenuItem.PerformClick()
                  ' Size picks the 10 x 10 shapes whatever their names and drops the 20-wide
                  ' "led".
                  Assert.Equal({"led", "led", "other"}, Selected())
              End Sub)
        Assert.Equal({"pt755"}, Ui.Messages)
        Ui.NewDrawing()
    End Sub

    <Fact>
    Public Sub HorizontalSpacingMovesTheMiddleShape()
        Dim w = Ui.Window()
        Ui.NewDrawing()
        Ui.Do(Sub()
                  ' With nothing selected this click gives the "pt730" message key.
                  w.MakeHorizontalSpacingEqualToolStripMenuItem.PerformClick()
                  a.CorelApp.ActiveDocument.Unit = cdrUnit.cdrMillimeter
                  Dim all As New ShapeRange
                  all.Add(Rect(0, 0, 10, 10, "a")) : all.Add(Rect(10, 5, 10, 10, "b")) : all.Add(Rect(50, 0, 20, 10, "c"))
                  all.CreateSelection()
                  w.MakeHorizontalSpacingEqualToolStripMenuItem.PerformClick()
                  ' The ends stay at 0 and 50, and b moves to 25. The gaps become 25 - 10 = 15 and
                  ' 50 - 35 = 15.
                  Assert.Equal({0.0, 25.0, 50.0}, all.Cast(Of CorelDRAW.Shape).Select(Function(s) Math.Round(s.LeftX, 6)))
                  ' Only x changes, so b keeps its bottom at 5.
                  Assert.Equal(5, all(2).BottomY, 6)
              End Sub)
        Assert.Equal({"pt730"}, Ui.Messages)
        Ui.NewDrawing()
    End Sub

    <Fact>
    Public Sub MarkersAreReplacedByTheTemplateAtTheirPlaces()
        Dim w = Ui.Window()
        Ui.NewDrawing()
        Ui.Do(Sub()
                  a.CorelApp.ActiveDocument.Unit = cdrUnit.cdrMillimeter
                  Dim kept = a.CorelApp.ActiveDocument.ReferencePoint
                  ' The centre reference point makes the rotation turn about the centre. The old
                  ' point is restored before the checks.
                  a.CorelApp.ActiveDocument.ReferencePoint = cdrReferencePoint.cdrCenter
                  Dim m1 = Rect(10, 10, 2, 2, "splice of no M1")
                  Dim m2 = Rect(30, 20, 2, 2, "splice of no M2")
                  m2.Rotate(30)
                  Dim t = Rect(100, 100, 4, 4, "module of no TPL")
                  m1.CreateSelection() : m2.AddToSelection() : t.AddToSelection()
                  w.btnSpliceID.PerformClick()
                  Dim copies = a.CorelApp.ActiveLayer.Shapes.Cast(Of CorelDRAW.Shape).Where(Function(s) s.Name <> "module of no TPL").OrderBy(Function(s) s.Name).ToList()
                  ' Only the template and two copies remain. Each copy takes its marker's suffix,
                  ' and the markers are gone.
                  Assert.Equal({"module of no M1", "module of no M2"}, copies.Select(Function(s) s.Name))
                  a.CorelApp.ActiveDocument.ReferencePoint = kept
                  ' The copy sits at the centre of the 2 x 2 marker drawn at (10,10) but has the
                  ' template's size.
                  Assert.Equal(11, copies(0).CenterX, 6) : Assert.Equal(11, copies(0).CenterY, 6)
                  Assert.Equal(4, copies(0).SizeWidth, 6)
                  ' The rotated marker's 30 degrees carries over to its copy.
                  Assert.Equal(31, copies(1).CenterX, 6) : Assert.Equal(30, copies(1).RotationAngle, 6)
              End Sub)
        Assert.Empty(Ui.Messages)
        Ui.NewDrawing()
    End Sub

    <Fact>
    Public Sub PanelValueIsSavedInMillimetres()
        Dim w = Ui.Window()
        Dim unit = a.UserUnit
        Ui.Do(Sub()
                  ' The value 2.5 is entered while the user unit is centimetres.
                  a.UserUnit = cdrUnit.cdrCentimeter
                  w.nud1(1).Value = 2.5D
                  a.UserUnit = unit
              End Sub)
        Dim saved As New XmlDocument
        saved.Load(Path.Combine(Ui.Folder, "CorelDRAW", "LEDTool.xml"))
        ' 2.5 cm is saved as 25 millimetres.
        Assert.Equal("25", saved.DocumentElement("pt727").InnerText)
        Assert.Equal("0", saved.DocumentElement("pt751").InnerText)
        ' The panel value is cleared so later tests do not inherit it.
        Ui.Do(Sub() w.nud1(1).Value = 0)
    End Sub

    <Fact>
    Public Sub UserButtonShowsOnlyTheUnitsPanel()
        Dim w = Ui.Window()
        Dim panels = {w.gbShape1, w.gbLOK, w.gbLED, w.gbBitmap, w.gbOther}
        Ui.Do(Sub()
                  w.btnUserS.PerformClick()
                  Assert.True(w.gbMainUnits.Visible)
                  Assert.All(panels, Sub(p) Assert.False(p.Visible))
                  w.chlSh.Checked = True
                  ' Checking chlSh enables only udShape(1) among the controls compared.
                  Assert.True(w.udShape(1).Enabled)
                  Assert.False(w.udSimp.Enabled Or w.mR2.Enabled Or w.ShpD120520ToolStripMenuItem.Checked)
                  w.chlSh.Checked = False
                  ' The panels are shown again for later tests.
                  For Each p In panels : p.Visible = True : Next
              End Sub)
    End Sub

    <Fact>
    Public Sub ActivationOpensTheActivationWindowUnregistered()
        Dim w = Ui.Window()
        Dim seen As Form = Nothing
        Ui.Do(Sub()
                  ' The menu click may not return while frmYes is open, so a timer polls every 50
                  ' ms and closes it once it appears.
                  Dim timer As New Windows.Forms.Timer With {.Interval = 50}
                  AddHandler timer.Tick, Sub()
                                             seen = Windows.Forms.Application.OpenForms.OfType(Of frmYes)().FirstOrDefault()
                                             If seen IsNot Nothing Then timer.Stop() : seen.Close()
                                         End Sub
                  timer.Start()
                  w.ActivationToolStripMenuItem.PerformClick()
              End Sub)
        Assert.NotNull(seen)
        ' Opening the window must not record any message.
        Assert.Empty(Ui.Messages)
    End Sub
End Class
