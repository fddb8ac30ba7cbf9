Imports System.IO
Imports System.Xml

Public Class StartTests
    ''' <summary>
    ''' Calls a control's non-public instance handler by name, so the event runs through the
    ''' window's own overrides as if Windows had sent it; each call sits inside Ui.Do to stay on the
    ''' windows' thread.
    ''' </summary>
    Private Shared Sub Raise(ByVal target As Control, ByVal method As String, ByVal e As EventArgs)
        target.GetType().GetMethod(method, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(target, {e})
    End Sub

    <Fact>
    Public Sub WindowOpensOnTheStandInsDocument()
        Dim w = Ui.Window()
        Ui.Do(Sub()
                  Assert.True(w.Visible)
                  Assert.Same(a.CorelApp, c_App)
                  Assert.NotNull(a.CorelApp.ActiveDocument)
              End Sub)
    End Sub

    <Fact>
    Public Sub DoubleClickTogglesTheBackgroundAndSavesIt()
        Dim w = Ui.Window()
        ' The settings file sits under the folder that Ui fills from the shipped appdata.
        Dim settings = Path.Combine(Ui.Folder, "CorelDRAW", "LEDTool.xml")
        Dim first, second As Color
        Ui.Do(Sub()
                  Raise(w, "OnDoubleClick", EventArgs.Empty)
                  first = w.BackColor
              End Sub)
        ' Ui.Do returns only after the handler has run, so the file already holds the save.
        Dim saved As New XmlDocument
        saved.Load(settings)
        Assert.Equal(first.Name, saved.DocumentElement("Panel").InnerText)
        Ui.Do(Sub()
                  Raise(w, "OnDoubleClick", EventArgs.Empty)
                  second = w.BackColor
              End Sub)
        saved.Load(settings)
        ' Two double-clicks must give two different colours, and Panel must hold the name of the
        ' latest one.
        Assert.NotEqual(first.Name, second.Name)
        Assert.Equal(second.Name, saved.DocumentElement("Panel").InnerText)
    End Sub

    <Fact>
    Public Sub ClosingEmptiesTheTempFolder()
        Dim w = Ui.Window()
        Dim temp = Path.Combine(Ui.Folder, "LEDTool", "temp")
        ' Ui's constructor makes this folder, so the write succeeds; closing the window must then
        ' remove the file.
        File.WriteAllText(Path.Combine(temp, "left.tmp"), "x")
        Ui.Do(Sub() w.Close())
        Assert.Empty(Directory.GetFiles(temp))
    End Sub

    <Fact>
    Public Sub SpinBoxesTakeNumbersOnly()
        Dim w = Ui.Window()
        Ui.Do(Sub()
                  Dim letter As New KeyPressEventArgs("a"c), digit As New KeyPressEventArgs("7"c)
                  Raise(w.NumericUpDown2, "OnKeyPress", letter)
                  Raise(w.NumericUpDown3, "OnKeyPress", digit)
                  ' Handled marks a rejected key: the letter is swallowed, and the digit passes to
                  ' the box.
                  Assert.True(letter.Handled)
                  Assert.False(digit.Handled)
              End Sub)
    End Sub
End Class
