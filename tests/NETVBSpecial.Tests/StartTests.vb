Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6

Public Class StartTests
    ''' <summary>
    ''' The path is joined with a backslash, so each delete first turns it into forward slashes,
    ''' while INI_write receives it unchanged.
    ''' </summary>
    Private ReadOnly IniPath As String = VB6.GetPath() & "\SPVB7.ini"

    <Fact>
    Public Sub Main_WithoutKey_ShowsLicenceThenMainWindowWithFolderAttachAndRunDisabled()
        ' Deleting the ini first means no key is stored, so INI_write.Main opens the licence
        ' dialog.
        File.Delete(IniPath.Replace("\", "/"))
        Dim Header As String = "", Disabled As Boolean, Bars As Integer, TempMade As Boolean
        Ui.Run(Sub()
                   ' The handlers are set up before INI_write.Main runs, because Main blocks
                   ' inside modal windows and the OnShown timers fire from their message loops.
                   Ui.OnShown(Of frmDialogs)(
                       Sub(Dialog)
                           Ui.OnShown(Of frmMain)(
                               Sub(Main)
                                   Header = Main.Theme.Text
                                   ' Disabled is true only when all three commands are disabled.
                                   Disabled = Not (Main.InitVBS_cmd.Enabled Or Main.VBSAttach_cmd.Enabled Or Main.VBS_Run_cmd.Enabled)
                                   Bars = Main.barMain.Items.Count
                                   TempMade = Directory.Exists(ApriPath & "/Temp")
                                   ' Sub Main opens the main window once more after the dialog's.
                                   Ui.OnShown(Of frmMain)(Sub(Again) Again.Close())
                                   Main.Close()
                               End Sub)
                           ' A wrong key lets the dialog go on to the main window with its
                           ' commands disabled.
                           Dialog.PwdKey.Text = "not a key"
                           Dialog.OK_cmd.PerformClick()
                       End Sub)
                   INI_write.Main()
                   ' A window closed from ShowDialog is only hidden: later tests get a new one.
                   frmMain.DefInstance.Dispose()
               End Sub)
        Assert.StartsWith(" 超デラックス版 VB.NET作成プログラム", Header)
        Assert.Contains("Version 2.10", Header)
        Assert.True(Disabled)
        ' Without a key the main bar holds just one item.
        Assert.Equal(1, Bars)
        Assert.True(TempMade)
        ' ApriPath is set to the Templates folder under HOME, and the Temp check above runs inside
        ' it.
        Assert.Equal(Environment.GetEnvironmentVariable("HOME") & "/Templates", ApriPath)
        ' After a wrong key the ini file still does not exist.
        Assert.False(File.Exists(IniPath.Replace("\", "/")))
    End Sub

    <Fact>
    Public Sub WriteIni_ThenReadIniAndGetPassword_ReadBackTheValue()
        Try
            INI_write.WriteIni("Passwd", "Prompt", "stored value", IniPath)
            Assert.Equal("stored value", INI_write.ReadINI("Passwd", "Prompt", IniPath))
            ' GetPassword reads the same Passwd/Prompt entry, and because the change below shows
            ' at once, the value is read from the file on each call.
            Assert.Equal("stored value", INI_write.GetPassword())
            INI_write.WriteIni("Passwd", "Prompt", "changed", IniPath)
            Assert.Equal("changed", INI_write.GetPassword())
            ' A key that is absent reads back as an empty string.
            Assert.Equal("", INI_write.ReadINI("Passwd", "Missing", IniPath))
        Finally
            File.Delete(IniPath.Replace("\", "/"))
        End Try
        ' Once the file is deleted, GetPassword returns an empty string.
        Assert.Equal("", INI_write.GetPassword())
    End Sub

    <Fact>
    Public Sub MenuSet_FillsTheFiveBarsInOrderWithImageList00()
        Ui.WithMain(Sub(Main)
                        Assert.Equal(41, Main.ImageList00.Images.Count)
                        Assert.Equal({"メニュー類", "コマンドボタン類", "フレーム類", "パネル類", "プログレスバー類"},
                                     Main.ButtonListBar2.Items.ConvertAll(Function(I) I.Text).ToArray())
                        Assert.Equal({"フォーム枠類"}, Main.barMain.Items.ConvertAll(Function(I) I.Text).ToArray())
                        Assert.Equal(4, Main.ButtonListBar3.Items.Count)
                        Assert.Equal(2, Main.ButtonListBar4.Items.Count)
                        Assert.Equal("開発用雛型", Main.ButtonListBar5.Items(0).Text)
                        ' Controls(1) is the second header button, so it must match the second
                        ' item and use image 2 of ImageList00.
                        Dim Second As Button = Main.ButtonListBar2.Controls(1)
                        Assert.Equal("コマンドボタン類", Second.Text)
                        Assert.Same(Main.ImageList00, Second.ImageList)
                        Assert.Equal(2, Second.ImageIndex)
                    End Sub)
    End Sub
End Class
