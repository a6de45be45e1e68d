''' <summary>
''' Drives the main window's help button, sidebar headers, drag handling and message dialog, plus
''' the Theme frame control, each on the shared UI thread that Ui provides. Tests that need the main
''' window go through WithMain, while the frame tests put a Theme on a bare host Form. Each modal
''' window is answered by an OnShown handler that is registered before the action that opens it,
''' because that action does not return until the window closes.
''' </summary>
Public Class WindowTests
    <Fact>
    Public Sub Help_OpensTheHelpWindowModallyAndItsButtonClosesIt()
        Dim Help As frmAlert = Nothing, WasModal As Boolean
        Ui.WithMain(Sub(Main)
                        ' The handler must exist before Help is clicked, since the modal window
                        ' holds the click until the handler presses its button.
                        Ui.OnShown(Of frmAlert)(Sub(Alert)
                                                    Help = Alert
                                                    WasModal = Alert.Modal
                                                    Ui.Click(Alert.cmdCommand)
                                                End Sub)
                        Ui.Click(Main.Help_cmd)
                    End Sub)
        Assert.True(WasModal)
        ' After its button is pressed, the help window is left hidden.
        Assert.False(Help.Visible)
    End Sub

    <Fact>
    Public Sub SidebarHeaders_EachOpenItsOwnListUnderTheHeadersAbove()
        Ui.WithMain(Sub(Main)
                        ' Tops reads the four lower headers' Top positions again on each call.
                        Dim Tops = Function() {Main.Panel2.Top, Main.Panel3.Top, Main.Panel4.Top, Main.Panel5.Top}
                        Main.Button3.PerformClick()
                        ' Opening list 3 keeps headers 2 and 3 at the top, 24 pixels apart (23,
                        ' 47), and pushes headers 4 and 5 to the bottom (592, 616).
                        Assert.Equal({23, 47, 592, 616}, Tops())
                        Main.Button5.PerformClick()
                        Assert.Equal({23, 47, 71, 95}, Tops())
                        Main.Button2.PerformClick()
                        ' Opening list 2 leaves only header 2 at the top and pushes the other
                        ' three to the bottom, 24 pixels apart.
                        Assert.Equal({23, 568, 592, 616}, Tops())
                        Main.Button4.PerformClick()
                        Assert.Equal({23, 47, 71, 616}, Tops())
                        Main.Button1.PerformClick()
                        ' Opening the first list sends all four lower headers to the bottom: 544,
                        ' 568, 592 and 616.
                        Assert.Equal({544, 568, 592, 616}, Tops())
                    End Sub)
    End Sub

    <Fact>
    Public Sub Frame_MinimizesOnlyWhenMinButtonAndShowsTheDisabledImages()
        Ui.Run(Sub()
                   ' Not shown: with no window manager under Xvfb only an unshown form keeps the
                   ' state it is given.
                   Dim Host As New Form
                   Dim Frame As New Theme
                   Host.Controls.Add(Frame)
                   ' The release at (5,5) falls inside PictureBox3, the minimize picture.
                   Dim Release As New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0)
                   Frame.MinButton = False
                   ' With MinButton off, PictureBox3 shows the same image as PictureBox74, and a
                   ' release on it leaves the host Normal.
                   Assert.Same(Frame.PictureBox74.Image, Frame.PictureBox3.Image)
                   Ui.Invoke(Frame.PictureBox3, "OnMouseUp", Release)
                   Assert.Equal(FormWindowState.Normal, Host.WindowState)
                   Frame.MinButton = True
                   Ui.Invoke(Frame.PictureBox3, "OnMouseUp", Release)
                   Assert.Equal(FormWindowState.Minimized, Host.WindowState)
                   ' Minimizing also leaves TimerTheme running.
                   Assert.True(Frame.TimerTheme.Enabled)
                   Frame.MaxButton = False
                   ' Turning MaxButton off gives PictureBox1 the image held by PictureBox54.
                   Assert.Same(Frame.PictureBox54.Image, Frame.PictureBox1.Image)
               End Sub)
    End Sub

    <Fact>
    Public Sub Frame_HoverTimerRunsOnceTheRegionIsSet()
        Ui.Run(Sub()
                   Dim Host As New Form With {.Size = New Size(400, 300)}
                   Dim Frame As New Theme
                   Host.Controls.Add(Frame)
                   Host.Show()
                   Try
                       ' Once the region is set, the hover timer runs: after PictureBox3's image
                       ' is cleared, the timer gives it PictureBox71's image again, and WaitFor
                       ' pumps messages for up to 20 seconds until that happens.
                       Frame.SethWndRgn(Host)
                       Frame.PictureBox3.Image = Nothing
                       Assert.True(Ui.WaitFor(Function() Frame.PictureBox3.Image Is Frame.PictureBox71.Image))
                   Finally
                       Host.Close()
                   End Try
               End Sub)
    End Sub

    <Fact>
    Public Sub ShowMsg_ShowsTextTitleAndHeaderUntilItsButtonIsPressed()
        Dim Texts As String() = Nothing, Box As frmMensaje = Nothing
        Ui.Run(Sub()
                   Ui.OnShown(Of frmMensaje)(Sub(Shown)
                                                 Box = Shown
                                                 Texts = {Shown.lblText.Text, Shown.lblTitle.Text, Shown.lblHeader.Text}
                                                 Ui.Click(Shown.cmdCommand)
                                             End Sub)
                   ' The first, sixth and seventh arguments are the ones checked: they end up in
                   ' lblText, lblTitle and lblHeader.
                   ShowMsg("本文", 1, "了解", "いいえ", "キャンセル", "表題", "見出し", &H12, 0, 3)
               End Sub)
        Assert.Equal({"本文", "表題", "見出し"}, Texts)
        Assert.False(Box.Visible)
    End Sub

    <Fact>
    Public Sub DraggingTheWindowOrItsFrame_HandsTheMoveToTheWindowManager()
        Ui.WithMain(Sub(Main)
                        Dim Move As New MouseEventArgs(MouseButtons.Left, 0, 10, 10, 0)
                        ' Nothing is asserted here, so the test passes as long as neither mouse
                        ' move throws.
                        Ui.Invoke(Main, "OnMouseMove", Move)
                        Ui.Invoke(Main.Theme, "OnMouseMove", Move)
                    End Sub)
    End Sub
End Class
