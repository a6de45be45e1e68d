Imports System.Reflection
Imports System.Threading
Imports Mono.Unix.Native

' Runs the program's forms on one long-lived UI thread, as the program itself would, and answers
' the modal windows it opens.
Public Module Ui
    Private Host As Form

    ''' <summary>
    ''' Runs Action on the UI thread and waits for it; an exception thrown there fails the test.
    ''' </summary>
    Public Sub Run(ByVal Action As Action)
        If Host Is Nothing Then
            Dim Ready As New ManualResetEvent(False)
            Dim T As New Thread(Sub()
                                    Host = New Form With {.ShowInTaskbar = False}
                                    Dim H As IntPtr = Host.Handle
                                    Ready.Set()
                                    Application.Run()
                                End Sub)
            T.IsBackground = True
            T.SetApartmentState(ApartmentState.STA)
            T.Start()
            Ready.WaitOne()
        End If
        Host.Invoke(Action)
    End Sub

    ''' <summary>
    ''' Pumps messages until Condition holds or 20 seconds pass.
    ''' </summary>
    Public Function WaitFor(ByVal Condition As Func(Of Boolean)) As Boolean
        Dim Until As Date = Now.AddSeconds(20)
        While Not Condition() AndAlso Now < Until
            Application.DoEvents()
            Thread.Sleep(20)
        End While
        Return Condition()
    End Function

    ''' <summary>
    ''' When a visible form that Match accepts opens, runs Answer on it once (Answer closes it).
    ''' </summary>
    Public Sub OnShown(ByVal Match As Func(Of Form, Boolean), ByVal Answer As Action(Of Form))
        Dim Poll As New Windows.Forms.Timer With {.Interval = 50}
        AddHandler Poll.Tick, Sub()
                                  For Each F As Form In Application.OpenForms
                                      If F.Visible AndAlso Match(F) Then
                                          Poll.Stop()
                                          Answer(F)
                                          Exit For
                                      End If
                                  Next
                              End Sub
        Poll.Start()
    End Sub

    Public Sub OnShown(Of T As Form)(ByVal Answer As Action(Of T))
        OnShown(Function(F) TypeOf F Is T, Sub(F) Answer(CType(F, T)))
    End Sub

    ''' <summary>
    ''' Runs Action on the UI thread with the main window shown as the licence dialog leaves it
    ''' (no key), and closes the window after.
    ''' </summary>
    Public Sub WithMain(ByVal Action As Action(Of frmMain))
        Run(Sub()
                Dim Main As frmMain = frmMain.DefInstance
                Main.Show()
                Application.DoEvents()
                Try
                    Action(Main)
                Finally
                    Main.Close()
                    Main.Dispose()
                End Try
            End Sub)
    End Sub

    ''' <summary>
    ''' Raises a control's Click as a mouse click would (GradiantButton and ListView have no
    ''' PerformClick).
    ''' </summary>
    Public Sub Click(ByVal Target As Control)
        Invoke(Target, "OnClick", EventArgs.Empty)
    End Sub

    Public Sub Invoke(ByVal Target As Control, ByVal Method As String, ByVal e As EventArgs)
        GetType(Control).GetMethod(Method, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Target, {e})
    End Sub

    ''' <summary>
    ''' The text of a message box (MsgBox, MessageBox.Show) as Mono's form holds it.
    ''' </summary>
    Public Function MessageText(ByVal Box As Form) As String
        Return Box.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(Box)
    End Function

    Public Function IsMessageBox(ByVal F As Form) As Boolean
        Return F.GetType().Name = "MessageBoxForm"
    End Function

    ''' <summary>
    ''' What native code writes to standard error while Action runs.
    ''' </summary>
    Public Function StandardError(ByVal Action As Action) As String
        Dim Log As String = Path.GetTempFileName()
        Dim Saved As Integer = Syscall.dup(2)
        Dim Fd As Integer = Syscall.open(Log, OpenFlags.O_WRONLY Or OpenFlags.O_TRUNC)
        Syscall.dup2(Fd, 2)
        Try
            Action()
        Finally
            Syscall.dup2(Saved, 2)
            Syscall.close(Fd)
            Syscall.close(Saved)
        End Try
        StandardError = File.ReadAllText(Log)
        File.Delete(Log)
    End Function
End Module
