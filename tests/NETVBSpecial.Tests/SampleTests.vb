Imports System.Reflection

Public Class SampleTests
    ''' <summary>
    ''' A new, empty folder with a unique name under the system temp folder.
    ''' </summary>
    Private Shared Function TempFolder() As String
        Dim Folder As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(Folder)
        Return Folder
    End Function

    ''' <summary>
    ''' Answers the folder dialog: selects Folder in its tree and presses OK, or Cancel when Folder
    ''' is Nothing.
    ''' </summary>
    Private Shared Sub AnswerFolderDialog(ByVal Folder As String)
        Ui.OnShown(Function(F) F.GetType().Name = "DialogForm",
                   Sub(Dialog)
                       For Each C As Control In Dialog.Controls
                           If C.GetType().Name = "FolderBrowserTreeView" And Folder IsNot Nothing Then
                               ' The path is set on the FolderBrowserDialog held in the tree's
                               ' private parentDialog field, read through reflection, rather than
                               ' by picking nodes in the tree.
                               CType(C.GetType().GetField("parentDialog", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(C), FolderBrowserDialog).SelectedPath = Folder
                           End If
                       Next
                       ' The buttons are searched in a second pass, after the path is set, so OK
                       ' returns the chosen folder. With Nothing, the path is untouched and Cancel
                       ' makes ShowDialog return other than OK, which BrowseForFolder turns into
                       ' an empty string.
                       For Each C As Control In Dialog.Controls
                           If TypeOf C Is Button AndAlso C.Text = If(Folder Is Nothing, "Cancel", "OK") Then CType(C, Button).PerformClick()
                       Next
                   End Sub)
    End Sub

    <Fact>
    Public Sub ClickingAThumbnail_PreviewsItsImageAtItsSize()
        Using Db As New Catalogue
            ' p holds a real 120 by 80 JPEG, while q's TempFig.jpg is a single byte and so is not
            ' an image.
            Db.Add("p.jpg", "Butn", "P.vbp", "1", "P", Catalogue.Zip("TempFig.jpg", Catalogue.Jpeg(120, 80)), Nothing)
            Db.Add("q.jpg", "Butn", "Q.vbp", "2", "Q", Catalogue.Zip("TempFig.jpg", New Byte() {81}), Nothing)
            Dim ImageSize As Size, Title As String = "", FormWidth As Integer, BoxWidth As Integer
            Ui.WithMain(Sub(Main)
                            Db.Use()
                            ' Controls(1) is the second item's button, since AddButton adds one
                            ' button per item in order. The test expects that category to list
                            ' both rows.
                            Main.ButtonListBar2.Controls(1).Select()
                            CType(Main.ButtonListBar2.Controls(1), Button).PerformClick()
                            Assert.True(Ui.WaitFor(Function() Main.L2.Items.Count = 2))
                            ' The focused item is the one the list click acts on, as the two
                            ' halves of the test show with items 0 and 1.
                            Main.L2.Items(0).Focused = True
                            ' The preview's values are copied inside the handler and checked after
                            ' WithMain returns, once the form is closed.
                            Ui.OnShown(Of frmPreview)(Sub(Preview)
                                                          ImageSize = Preview.Picture1.Image.Size
                                                          Title = Preview.Text
                                                          FormWidth = Preview.Width
                                                          BoxWidth = Preview.Picture1.Width
                                                          Preview.Close()
                                                      End Sub)
                            Ui.Click(Main.L2)
                            ' After a preview, UseLastDir names the clicked file and the status
                            ' bar's second panel shows the same path.
                            Assert.EndsWith("p.jpg", UseLastDir)
                            Assert.Equal(UseLastDir, Main.StatusBar.Panels(1).Text)
                            ' A file that is not an image gives no preview and changes nothing.
                            Main.L2.Items(1).Focused = True
                            Ui.Click(Main.L2)
                            Assert.EndsWith("p.jpg", UseLastDir)
                        End Sub)
            Assert.Equal(New Size(120, 80), ImageSize)
            Assert.Equal("実際の画面イメージ", Title)
            ' The form must be exactly 6 pixels wider than its picture box.
            Assert.Equal(BoxWidth + 6, FormWidth)
        End Using
    End Sub

    <Fact>
    Public Sub ChoosingAFolder_MakesItTheTargetAndShowsIt()
        Dim Target As String = TempFolder(), Told As String = ""
        Ui.WithMain(Sub(Main)
                        AnswerFolderDialog(Target)
                        Ui.OnShown(AddressOf Ui.IsMessageBox, Sub(Box)
                                                                 Told = Ui.MessageText(Box)
                                                                 Box.Close()
                                                             End Sub)
                        ' The button is enabled directly first, because Windows Forms raises no
                        ' Click from a disabled button.
                        Main.InitVBS_cmd.Enabled = True
                        Ui.Click(Main.InitVBS_cmd)
                        Assert.Equal(Target, UseDir)
                        ' BrowseForFolder returns the folder with a trailing "\", yet UseDir must
                        ' equal Target without it. The status bar's first panel shows Target after
                        ' a fixed label.
                        Assert.Equal("　VB作成フォルダ　：　" & Target, Main.StatusBar.Panels(0).Text)
                    End Sub)
        Assert.Equal("指定フォルダ：" & Target, Told)
    End Sub

    <Fact>
    Public Sub ChoosingTheTempFolderOrCancelling_LeavesTheTargetAsItWas()
        Dim Told As String = ""
        Ui.WithMain(Sub(Main)
                        ' A known starting value, so an unchanged UseDir proves neither attempt
                        ' replaced it.
                        UseDir = "/before"
                        Main.InitVBS_cmd.Enabled = True
                        ' Choosing ApriPath's Temp folder is refused with a message and leaves
                        ' UseDir alone.
                        AnswerFolderDialog(ApriPath & "/Temp")
                        Ui.OnShown(AddressOf Ui.IsMessageBox, Sub(Box)
                                                                 Told = Ui.MessageText(Box)
                                                                 Box.Close()
                                                             End Sub)
                        Ui.Click(Main.InitVBS_cmd)
                        Assert.Equal("/before", UseDir)
                        ' On Cancel, UseDir stays as it was and the first status panel stays
                        ' empty, since neither attempt set it.
                        AnswerFolderDialog(Nothing)
                        Ui.Click(Main.InitVBS_cmd)
                        Assert.Equal("/before", UseDir)
                        Assert.Equal("", Main.StatusBar.Panels(0).Text)
                    End Sub)
        Assert.Equal("このフォルダーは使用出来ません。", Told)
    End Sub

    <Fact>
    Public Sub Attach_ExtractsTheFirstSampleIntoItsFolderAndLaterOnesIntoSubFolders()
        Dim Target As String = TempFolder(), Shown As Boolean
        Using Db As New Catalogue
            ' These rows carry only a project zip in the last column and no image zip.
            Db.Add("a.jpg", "Butn", "A.vbp", "1", "SampleA", Nothing, Catalogue.Zip("A.vbp", New Byte() {65}, "Form1.frm", New Byte() {70}))
            Db.Add("b.jpg", "Butn", "B.vbp", "2", "SampleB", Nothing, Catalogue.Zip("B.vbp", New Byte() {66}, "Form2.frm", New Byte() {71}))
            Ui.WithMain(Sub(Main)
                            Db.Use()
                            UseDir = Target
                            ' SubNO starts at 0, and the first subfolder made for a later sample
                            ' is SUB001.
                            SubNO = 0
                            Main.VBSAttach_cmd.Enabled = True
                            ' The row is picked by the file name at the end of UseLastDir, given
                            ' here as a backslash path under ApriPath's Temp folder.
                            UseLastDir = ApriPath & "\Temp\a.jpg"
                            Ui.Click(Main.VBSAttach_cmd)
                            UseLastDir = ApriPath & "\Temp\b.jpg"
                            Ui.Click(Main.VBSAttach_cmd)
                            ' GetVBP_Name holds the project file of the row attached last.
                            Assert.Equal("B.vbp", GetVBP_Name)
                            ' No row has none.jpg, so the no-data message appears and GetVBP_Name
                            ' is cleared.
                            UseLastDir = ApriPath & "\Temp\none.jpg"
                            Ui.OnShown(Of frmMensaje)(Sub(Box)
                                                          Shown = Box.lblTitle.Text = "登録されているデータが有りません"
                                                          Box.Close()
                                                      End Sub)
                            Ui.Click(Main.VBSAttach_cmd)
                            Assert.Equal("", GetVBP_Name)
                        End Sub)
        End Using
        ' The first sample goes into a folder named by its row's fifth value, SampleA, under
        ' Target. The second sample goes into SUB001 inside SampleA, not into a SampleB folder.
        Assert.Equal({"A.vbp", "Form1.frm", "SUB001"}, Directory.GetFileSystemEntries(Target & "/SampleA").Select(AddressOf Path.GetFileName).OrderBy(Function(N) N).ToArray())
        Assert.Equal({"B.vbp", "Form2.frm"}, Directory.GetFileSystemEntries(Target & "/SampleA/SUB001").Select(AddressOf Path.GetFileName).OrderBy(Function(N) N).ToArray())
        Assert.True(Shown)
    End Sub

    <Fact>
    Public Sub SplittingAPath_GivesItsFolderFileAndName()
        Dim MakeDir As String = "", MakeFile As String = ""
        ' The folder comes back with its trailing "\". MakeDir gets the file name without
        ' extension and MakeFile the full file name.
        Assert.Equal("C:\Temp\", GetDirectoryMemberSplit("C:\Temp\TempFig.jpg", MakeDir, MakeFile))
        Assert.Equal({"TempFig", "TempFig.jpg"}, {MakeDir, MakeFile})
        ' A bare file name gives an empty folder but still fills MakeDir and MakeFile.
        Assert.Equal("", GetDirectoryMemberSplit("VB6.zip", MakeDir, MakeFile))
        Assert.Equal({"VB6", "VB6.zip"}, {MakeDir, MakeFile})
    End Sub

    <Fact>
    Public Sub Run_AsksTheShellToOpenTheAttachedProject()
        Dim Folder As String = TempFolder(), Asked As String = "", AskedEmpty As String = ""
        File.WriteAllText(Folder & "/P.vbp", "")
        Ui.WithMain(Sub(Main)
                        ' SubPath and GetVBP_Name together name P.vbp, which was written to disk
                        ' above.
                        SubPath = Folder
                        GetVBP_Name = "P.vbp"
                        Main.VBS_Run_cmd.Enabled = True
                        Asked = Ui.StandardError(Sub() Ui.Click(Main.VBS_Run_cmd))
                        GetVBP_Name = ""
                        AskedEmpty = Ui.StandardError(Sub() Ui.Click(Main.VBS_Run_cmd))
                    End Sub)
        ' The first capture must hold the quoted path of P.vbp inside SubPath, followed by the
        ' quoted ApriPath. With GetVBP_Name empty, the capture must be empty.
        Assert.Contains("""" & Folder & "/P.vbp"" in """ & ApriPath & """", Asked)
        Assert.Equal("", AskedEmpty)
    End Sub
End Class
