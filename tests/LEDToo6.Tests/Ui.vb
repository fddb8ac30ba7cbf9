Imports System.IO
Imports System.Threading

''' <summary>
''' Runs the program's windows on one thread with a message loop, as the start does, with the
''' settings folder and the drawing of the tests' own. Message boxes that open during a call are
''' answered from a timer and their texts kept in Messages.
''' </summary>
Public Module Ui
    ''' <summary>
    ''' tests/run sets the drawing and the settings folders before the runner starts: module a may
    ''' make its Application as soon as a test that names it is compiled.
    ''' </summary>
    Public ReadOnly Folder As String = Path.GetDirectoryName(Environment.GetEnvironmentVariable("CORELDRAW_DRAWING"))
    Public ReadOnly Messages As New List(Of String)
    Public Answer As DialogResult = DialogResult.OK
    Private host As Control
    Private main As frmMain

    Sub New()
        Dim shipped As String = Path.Combine(Path.GetDirectoryName(GetType(Ui).Assembly.Location), "appdata")
        For Each f As String In Directory.GetFiles(shipped, "*", SearchOption.AllDirectories)
            Dim target As String = Path.Combine(Folder, f.Substring(shipped.Length + 1))
            Directory.CreateDirectory(Path.GetDirectoryName(target))
            File.Copy(f, target, True)
        Next
        Directory.CreateDirectory(Path.Combine(Folder, "LEDTool", "temp"))
        ' The thread touches no field of this module: it would wait for this constructor.
        Dim ready As New ManualResetEvent(False), made As Control = Nothing
        Dim t As New Thread(Sub()
                                made = New Control()
                                made.CreateControl()
                                Dim h = made.Handle
                                ready.Set()
                                Application.Run()
                            End Sub)
        t.SetApartmentState(ApartmentState.STA)
        t.IsBackground = True
        t.Start()
        ready.WaitOne()
        host = made
    End Sub

    ''' <summary>
    ''' The main window as the start makes it, shown once and kept for every test; no messages yet,
    ''' rulers and units in millimetres.
    ''' </summary>
    Public Function Window() As frmMain
        Messages.Clear()
        [Do](Sub()
                 a.CorelApp.ActiveDocument.Rulers.HUnits = CorelDRAW.cdrUnit.cdrMillimeter
                 a.CorelApp.ActiveDocument.Unit = CorelDRAW.cdrUnit.cdrMillimeter
                 a.UserUnit = CorelDRAW.cdrUnit.cdrMillimeter
                 If main Is Nothing OrElse main.IsDisposed Then
                     main = New frmMain()
                     main.Show()
                 End If
             End Sub)
        Return main
    End Function

    ''' <summary>Runs the action on the windows' thread, answering every message box it opens.</summary>
    Public Sub [Do](ByVal action As Action)
        Dim failure As Exception = Nothing
        host.Invoke(Sub()
                        Dim timer As New Windows.Forms.Timer With {.Interval = 50}
                        AddHandler timer.Tick, Sub() CloseMessageBoxes()
                        timer.Start()
                        Try
                            action()
                        Catch ex As Exception
                            failure = ex
                        Finally
                            timer.Stop()
                        End Try
                    End Sub)
        If failure IsNot Nothing Then Throw New Exception("in the window's thread", failure)
    End Sub

    Private Sub CloseMessageBoxes()
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            If f.GetType().Name = "MessageBoxForm" Then
                Dim field = f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                Messages.Add(If(field Is Nothing, f.Text, CStr(field.GetValue(f))))
                f.DialogResult = Answer
                f.Close()
            End If
        Next
    End Sub

    ''' <summary>Empties the drawing and the selection, and the messages kept so far.</summary>
    Public Sub NewDrawing()
        [Do](Sub()
                 For Each s As CorelDRAW.Shape In a.CorelApp.ActiveLayer.Shapes.Cast(Of CorelDRAW.Shape).ToList()
                     s.Delete()
                 Next
             End Sub)
        Messages.Clear()
        Answer = DialogResult.OK
    End Sub
End Module
