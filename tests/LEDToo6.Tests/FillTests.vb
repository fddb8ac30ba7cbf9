Imports CorelDRAW

Public Class FillTests
    ''' <summary>
    ''' Sets the module kind, size and colour, then calls the non-public MakeModuleTemplate by
    ''' reflection.
    ''' </summary>
    Private Shared Sub Template(ByVal w As frmMain, ByVal shape As Integer, ByVal size As String)
        w.cmbShape.SelectedIndex = shape
        w.txtStdL.Text = size
        w.btnColor.BackColor = System.Drawing.Color.Red
        w.GetType().GetMethod("MakeModuleTemplate", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(w, Nothing)
    End Sub

    <Fact>
    Public Sub TemplateMakesTheModuleAtTheOrigin()
        Dim w = Ui.Window()
        Ui.NewDrawing()
        Ui.Do(Sub()
                  a.CorelApp.ActiveDocument.Unit = cdrUnit.cdrMillimeter : a.UserUnit = cdrUnit.cdrMillimeter
                  Template(w, 0, "10")
                  Dim round = a.CorelApp.ActiveShape
                  ' Index 0 with size 10 gives the round template, named with the +Rd prefix the
                  ' fill tests search for.
                  Assert.Equal("+Rd:Round:10:3:1:Top", round.Name)
                  Assert.Equal(10, round.SizeWidth, 3)
                  ' The template is centred on the origin.
                  Assert.Equal(0, round.CenterX, 3)
                  Assert.Equal(cdrOutlineType.cdrNoOutline, round.Outline.Type)
                  w.chkDots.Checked = True
                  ' Index 2 with 120 x 40 and dots on gives a group.
                  Template(w, 2, "120 x 40")
                  Dim two = a.CorelApp.ActiveShape
                  Assert.Equal(cdrShapeType.cdrGroupShape, two.Type)
                  Assert.Equal("+Rd:2 LED:120 x 40:3:1:Top", two.Name)
                  Dim dots = two.Shapes.Cast(Of CorelDRAW.Shape).Where(Function(s) s.SizeWidth < 10).OrderBy(Function(s) s.CenterX).ToList()
                  ' The dots are at x 20 and 100, each 20 from 0 and from 120, and at y 20, half
                  ' of the 40 height.
                  Assert.Equal({20.0, 100.0}, dots.Select(Function(s) Math.Round(s.CenterX, 3)))
                  Assert.All(dots, Sub(s) Assert.Equal(20, s.CenterY, 3))
                  ' The dots have no outline, like the round template.
                  Assert.All(dots, Sub(s) Assert.Equal(cdrOutlineType.cdrNoOutline, s.Outline.Type))
                  ' The 4 and 5 LED modules' dots are as wide as the 2 LED module's (htt, 3 mm).
                  For Each shape In {4, 5}
                      Template(w, shape, "100 x 60")
                      ' In a 100 x 60 module the shapes under 50 wide are its dots, one per LED.
                      Dim more = a.CorelApp.ActiveShape.Shapes.Cast(Of CorelDRAW.Shape).Where(Function(s) s.SizeWidth < 50).ToList()
                      Assert.Equal(shape, more.Count)
                      Assert.All(more, Sub(s) Assert.Equal(3, s.SizeWidth, 3))
                  Next
                  ' Dots are off again for later tests.
                  w.chkDots.Checked = False
              End Sub)
    End Sub

    <Fact>
    Public Sub FillLaysHalfTheRowsInsideAndUndoRestores()
        Dim w = Ui.Window()
        Ui.NewDrawing()
        Ui.Do(Sub()
                  a.CorelApp.ActiveDocument.Unit = cdrUnit.cdrMillimeter : a.UserUnit = cdrUnit.cdrMillimeter
                  w.cmbShape.SelectedIndex = 0 : w.txtStdL.Text = "5"
                  ' The same three values are used by the angle and colour tests below.
                  w.ObjWidth.Value = 0 : w.ObjSpaceBetween.Value = 5 : w.ObjOffset.Value = 5
                  a.CorelApp.ActiveLayer.CreateRectangle2(0, 0, 100, 60)
                  w.GenObj.PerformClick()
              End Sub)
        Dim copies = a.CorelApp.ActiveLayer.Shapes.Cast(Of CorelDRAW.Shape).Where(Function(s) s.Name.StartsWith("+Rd")).ToList()
        Assert.NotEmpty(copies)
        ' Each copy's centre lies within the 100 x 60 rectangle.
        Assert.All(copies, Sub(s) Assert.InRange(s.CenterX, 0, 100))
        Assert.All(copies, Sub(s) Assert.InRange(s.CenterY, 0, 60))
        ' 55 high inside the 0.5 mm margins: 5 rows of 10, halved unregistered, laid as rows 0 to 2.
        Assert.Equal(3, copies.Select(Function(s) Math.Round(s.CenterY, 2)).Distinct().Count())
        ' One message is expected even though copies are laid.
        Assert.Single(Ui.Messages)
        Ui.Do(Sub() w.UndoGen.PerformClick())
        ' Undo leaves only the rectangle.
        Assert.Equal(1, a.CorelApp.ActiveLayer.Shapes.Count)
    End Sub

    <Fact>
    Public Sub FillAtAnAngleTurnsEveryRowBackIntoItsTarget()
        Dim w = Ui.Window()
        Ui.NewDrawing()
        Dim targets As New List(Of CorelDRAW.Shape)
        Ui.Do(Sub()
                  a.CorelApp.ActiveDocument.Unit = cdrUnit.cdrMillimeter : a.UserUnit = cdrUnit.cdrMillimeter
                  w.cmbShape.SelectedIndex = 0 : w.txtStdL.Text = "5"
                  ' ObjRotation 90 turns the targets for the fill, and the rows are turned back,
                  ' as the column positions below show.
                  w.ObjWidth.Value = 0 : w.ObjSpaceBetween.Value = 5 : w.ObjOffset.Value = 5 : w.ObjRotation.Value = 90
                  targets.Add(a.CorelApp.ActiveLayer.CreateRectangle2(0, 0, 100, 60))
                  targets.Add(a.CorelApp.ActiveLayer.CreateRectangle2(200, 0, 60, 40))
                  ' The first target is added to the selection; both targets get copies, as the x
                  ' positions from 200 show.
                  targets(0).AddToSelection()
                  w.GenObj.PerformClick()
                  ' Rotation goes back to 0 for later tests.
                  w.ObjRotation.Value = 0
              End Sub)
        Dim copies = a.CorelApp.ActiveLayer.Shapes.Cast(Of CorelDRAW.Shape).Where(Function(s) s.Name.StartsWith("+Rd")).ToList()
        ' Both targets keep their position and size after being turned and turned back.
        Assert.Equal({"0,0,100,60", "200,0,60,40"}, targets.Select(Function(t) Math.Round(t.LeftX, 3) & "," & Math.Round(t.BottomY, 3) & "," & Math.Round(t.SizeWidth, 3) & "," & Math.Round(t.SizeHeight, 3)))
        ' Each copy's centre lies strictly inside one of the targets.
        Assert.All(copies, Sub(s) Assert.True(targets.Any(Function(t) s.CenterX > t.LeftX AndAlso s.CenterX < t.LeftX + t.SizeWidth AndAlso s.CenterY > t.BottomY AndAlso s.CenterY < t.BottomY + t.SizeHeight)))
        ' The turned 100 x 60 target is 95 high inside its contour: 9 rows 10.44 apart, halved unregistered to rows 0
        ' to 4, which turn back into columns from 3 mm; the 60 x 40 one gets rows 0 to 2, 10.8 apart.
        Assert.Equal({3.0, 13.44, 23.89, 34.33, 44.78, 203.0, 213.8, 224.6}, copies.Select(Function(s) Math.Round(s.CenterX, 2)).Distinct().OrderBy(Function(x) x))
    End Sub

    <Fact>
    Public Sub ClickedElementTakesEachTargetsColourAndLeavesTheTargetsAsTheyWere()
        Dim w = Ui.Window()
        Ui.NewDrawing()
        Dim outlined As CorelDRAW.Shape = Nothing
        Ui.Do(Sub()
                  a.CorelApp.ActiveDocument.Unit = cdrUnit.cdrMillimeter : a.UserUnit = cdrUnit.cdrMillimeter
                  w.ObjWidth.Value = 0 : w.ObjSpaceBetween.Value = 5 : w.ObjOffset.Value = 5
                  ' txCross and txCrossClr are on only for this run and are cleared after the
                  ' click.
                  w.txCross.Checked = True : w.txCrossClr.Checked = True
                  ' The green circle of radius 2.5 at (200, 200) is the element the queued click
                  ' picks.
                  a.CorelApp.ActiveLayer.CreateEllipse2(200, 200, 2.5).Fill.UniformColor.RGBAssign(0, 255, 0)
                  outlined = a.CorelApp.ActiveLayer.CreateRectangle2(0, 100, 100, 60)
                  outlined.Outline.Color.RGBAssign(255, 0, 0)
                  ' The second target has a blue fill and no outline colour set here.
                  a.CorelApp.ActiveLayer.CreateRectangle2(0, 0, 100, 60).Fill.UniformColor.RGBAssign(0, 0, 255)
                  outlined.AddToSelection()
                  ' The click is queued before GenObj runs.
                  ShapePanelTests.Click(200, 200)
                  w.GenObj.PerformClick()
                  w.txCross.Checked = False : w.txCrossClr.Checked = False
              End Sub)
        ' The outlined target, walked first, lends its outline colour; the filled one then lends its fill.
        Assert.Equal({255, 0, 0}, {outlined.Outline.Color.RGBRed, outlined.Outline.Color.RGBGreen, outlined.Outline.Color.RGBBlue})
        ' Only copies below y 150 are kept, which leaves out anything around the clicked circle at
        ' y 200.
        Dim copies = a.CorelApp.ActiveLayer.Shapes.Cast(Of CorelDRAW.Shape).Where(Function(s) s.Name = "_ALONGPATH_" AndAlso s.CenterY < 150).ToList()
        ' Copies in the upper target, y 100 to 160, are red, from its outline.
        Assert.Contains(copies, Function(s) s.CenterY > 100 AndAlso s.Fill.UniformColor.RGBRed = 255)
        ' Copies in the lower target, y 0 to 60, are blue, from its fill.
        Assert.Contains(copies, Function(s) s.CenterY < 60 AndAlso s.Fill.UniformColor.RGBBlue = 255)
        Ui.NewDrawing()
    End Sub

    <Fact>
    Public Sub FillWithNothingSelectedOnlyWarns()
        Dim w = Ui.Window()
        Ui.NewDrawing()
        Ui.Do(Sub() w.GenObj.PerformClick())
        ' One message, and the layer stays empty.
        Assert.Single(Ui.Messages)
        Assert.Equal(0, a.CorelApp.ActiveLayer.Shapes.Count)
    End Sub
End Class
