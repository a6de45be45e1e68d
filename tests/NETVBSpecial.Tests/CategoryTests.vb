''' <summary>
''' Drives the main window's category bars and folder listing against a throwaway catalogue, then
''' checks the listed rows, their thumbnails, the status texts and the no-data message. Each test
''' adds rows through Catalogue, calls Use inside the WithMain callback, then clicks a bar button
''' found by its text. The first test adds rows out of order, so the a, b, c assertion checks the
''' listing's own order rather than insertion order.
''' </summary>
Public Class CategoryTests
    Private Shared Sub ClickItem(ByVal Bar As ButtonListBar, ByVal Text As String)
        ' Every control in the bar must be a Button, or the For Each cast fails. Every button
        ' whose text matches is clicked.
        For Each Btn As Button In Bar.Controls
            If Btn.Text = Text Then Btn.PerformClick()
        Next
    End Sub

    <Fact>
    Public Sub ClickingACategory_ListsItsRowsWithThumbnailsAndCounts()
        Using Db As New Catalogue
            ' Three rows share one category and one does not, so a count of 3 shows the list is
            ' filtered by the clicked category.
            Db.Add("b.jpg", "Butn", "b.vbp", "2", "B", Catalogue.Zip("TempFig.jpg", Catalogue.Jpeg(200, 100)), Nothing)
            Db.Add("a.jpg", "Butn", "a.vbp", "1", "A", Catalogue.Zip("TempFig.jpg", Catalogue.Jpeg(60, 120)), Nothing)
            Db.Add("c.jpg", "Butn", "c.vbp", "3", "C", Catalogue.Zip("TempFig.jpg", Catalogue.Jpeg(300, 300)), Nothing)
            Db.Add("m.jpg", "Menu", "m.vbp", "1", "M", Catalogue.Zip("TempFig.jpg", Catalogue.Jpeg(50, 50)), Nothing)
            Ui.WithMain(Sub(Main)
                            Db.Use()
                            Main.Button2.PerformClick()
                            ClickItem(Main.ButtonListBar2, "コマンドボタン類")
                            Assert.True(Ui.WaitFor(Function() Main.L2.Items.Count = 3 AndAlso
                                                       Main.L2.Items.Cast(Of ListViewItem).All(Function(I) I.ImageIndex >= 0)))
                            Assert.Equal({"a.jpg", "b.jpg", "c.jpg"}, Main.L2.Items.Cast(Of ListViewItem).Select(Function(I) I.Text).ToArray())
                            ' One image per listed row: the image list holds the three thumbnails
                            ' and nothing from the other category.
                            Assert.Equal(3, Main.im1.Images.Count)
                            Assert.Equal("コマンドボタン類を選択しました。", Main.StatusBar.Panels(0).Text)
                            Assert.Equal("　検索数　：　3", Main.StatusBar.Panels(2).Text)
                            ' The same category again: Temp is listed anew, the thumbnails end, the drives stay one set.
                            ClickItem(Main.ButtonListBar2, "コマンドボタン類")
                            ' The repeat click must end with Timer2 off and the same three rows
                            ' with images, not six.
                            Assert.True(Ui.WaitFor(Function() Not Main.Timer2.Enabled AndAlso Main.L2.Items.Count = 3 AndAlso
                                                       Main.L2.Items.Cast(Of ListViewItem).All(Function(I) I.ImageIndex >= 0)))
                            ' The tree is compared with the drive count of the machine running the
                            ' test, not a fixed number.
                            Assert.Equal(Directory.GetLogicalDrives().Length, Main.T1.Nodes.Count)
                        End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub AFolderWithMoreFilesThanRowsOrNone_IsListedWhole()
        Dim Folder As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(Folder & "/empty")
        For Each Name As String In {"x.jpg", "y.jpg", "z.jpg"}
            File.WriteAllBytes(Folder & "/" & Name, Catalogue.Jpeg(40, 40))
        Next
        Using Db As New Catalogue
            Db.Add("one.jpg", "Butn", "o.vbp", "1", "O", Catalogue.Zip("TempFig.jpg", Catalogue.Jpeg(50, 50)), Nothing)
            Ui.WithMain(Sub(Main)
                            Db.Use()
                            ClickItem(Main.ButtonListBar2, "コマンドボタン類")
                            Assert.True(Ui.WaitFor(Function() Main.L2.Items.Count = 1 AndAlso Main.L2.Items(0).ImageIndex >= 0))
                            ' The folder holds three files while the catalogue gave one row, so
                            ' the list must grow from 1 to 3.
                            Main.GotoPath(Folder)
                            Assert.True(Ui.WaitFor(Function() Main.L2.Items.Count = 3 AndAlso
                                                       Main.L2.Items.Cast(Of ListViewItem).All(Function(I) I.ImageIndex >= 0)))
                            Main.ClearAll()
                            ' The empty folder is listed right after ClearAll with no wait, and
                            ' must give zero rows rather than the three from before.
                            Main.getFiles(Folder & "/empty")
                            Assert.Equal(0, Main.L2.Items.Count)
                        End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub ACategoryWithoutRows_ShowsTheMessageAndListsNothing()
        Dim Shown As String = ""
        Ui.WithMain(Sub(Main)
                        ' The handler is registered before the click that shows the box; it
                        ' records the title and closes the box.
                        Ui.OnShown(Of frmMensaje)(Sub(Box)
                                                      Shown = Box.lblTitle.Text
                                                      Box.Close()
                                                  End Sub)
                        ' No rows are added in this test, and this button sits on barMain rather
                        ' than ButtonListBar2.
                        ClickItem(Main.barMain, "フォーム枠類")
                        Assert.Equal("登録されているデータが有りません", Shown)
                        Assert.Equal(0, Main.L2.Items.Count)
                    End Sub)
    End Sub
End Class
