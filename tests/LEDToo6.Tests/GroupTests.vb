Imports CorelDRAW

Public Class GroupTests
    ''' <summary>
    ''' The first rectangle is size by size at (x, y), and the second, half as large, starts 0.2 ×
    ''' size to its right, so Pair(0, 0) spans x 0 to 17 and y 0 to 10. The group is made from the
    ''' selection after the first rectangle has been added to it.
    ''' </summary>
    Private Shared Function Pair(ByVal x As Double, ByVal y As Double, Optional ByVal size As Double = 10) As CorelDRAW.Shape
        Dim first = a.CorelApp.ActiveLayer.CreateRectangle2(x, y, size, size)
        a.CorelApp.ActiveLayer.CreateRectangle2(x + size * 1.2, y, size / 2, size / 2)
        first.AddToSelection()
        Return a.CorelApp.ActiveSelection.Group()
    End Function

    <Fact>
    Public Sub OverlappingGroupsAreDeletedAndCounted()
        Dim w = Ui.Window()
        Ui.NewDrawing()
        ' g1 crosses g2; g4 lies inside g3 and holds no other's centre.
        Dim g1, g2, g3, g4, r As CorelDRAW.Shape
        Ui.Do(Sub()
                  ' By the same rule, g2 spans 8 to 25 by 5 to 15, g3 spans 100 to 151 by 100 to
                  ' 130, and g4 spans 102 to 110.5 by 102 to 107.
                  g1 = Pair(0, 0) : g2 = Pair(8, 5) : g3 = Pair(100, 100, 30) : g4 = Pair(102, 102, 5)
                  r = a.CorelApp.ActiveLayer.CreateRectangle2(200, 0, 5, 5)
                  Dim sel As New ShapeRange From {g1, g2, g3, g4, r}
                  sel.CreateSelection()
                  w.Button19.PerformClick()
              End Sub)
        Assert.Equal({"SR_D0336_Msg_DeleteFillerShapes2"}, Ui.Messages)
        ' One group goes from each overlapping pair, g1 and the inner g4, while the loose
        ' rectangle r stays; sorting both sides by StaticID means layer order does not matter.
        Assert.Equal({g2, g3, r}.OrderBy(Function(s) s.StaticID), a.CorelApp.ActiveLayer.Shapes.Cast(Of CorelDRAW.Shape).OrderBy(Function(s) s.StaticID))
    End Sub

    <Fact>
    Public Sub KeepOnlyGroupsNarrowsTheSelection()
        Dim w = Ui.Window()
        Ui.NewDrawing()
        Ui.Do(Sub()
                  Dim g1 = Pair(0, 0), g2 = Pair(50, 0)
                  Dim sel As New ShapeRange From {g1, g2, a.CorelApp.ActiveLayer.CreateRectangle2(100, 0, 5, 5)}
                  sel.CreateSelection()
                  w.Button20.PerformClick()
                  ' The loose rectangle leaves the selection while both groups stay, in their
                  ' original order.
                  Assert.Equal({g1, g2}, a.CorelApp.ActiveSelectionRange.Cast(Of CorelDRAW.Shape))
              End Sub)
        Assert.Empty(Ui.Messages)
    End Sub

    <Fact>
    Public Sub BothToolsCheckTheSelection()
        Dim w = Ui.Window()
        Ui.NewDrawing()
        Ui.Do(Sub()
                  w.Button19.PerformClick()
                  w.Button20.PerformClick()
                  Pair(0, 0)
                  w.Button19.PerformClick()
                  a.CorelApp.ActiveLayer.CreateRectangle2(100, 0, 5, 5)
                  w.Button19.PerformClick()
                  w.Button20.PerformClick()
              End Sub)
        ' Each of the five clicks adds exactly one entry and none changes the drawing, so the
        ' group and the rectangle are the two shapes left.
        Assert.Equal({"SR_D0226_Err_NoActiveShape", "SR_D0226_Err_NoActiveShape", "SR_D0333_Err_SelectedShapeisGroupShape",
                      "SR_D0335_Err_NoSelected", "SR_D0335_Err_NoSelected"}, Ui.Messages)
        Assert.Equal(2, a.CorelApp.ActiveLayer.Shapes.Count)
    End Sub
End Class
