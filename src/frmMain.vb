' Browses sample screens stored in a Jet database and unpacks the matching project sources. A
' category click sets Get_Type and calls LoadList, which writes each matching row's zipped image
' into ApriPath\Temp, rebuilds the drive tree T1 and selects Temp through GotoPath. T1_AfterSelect
' lists that folder's files in L2, and Timer2 then builds thumbnails a few per tick through
' GetThumb and adjSize, tracking them in Loaded. Clicking an item previews it and sets UseLastDir,
' which GetSource looks up when VBSAttach_cmd unpacks its sources; VBS_Run_cmd then opens the
' project named by GetVBP_Name.
Imports Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Compatibility
Imports System
Imports System.Drawing
Imports System.ComponentModel
Imports System.Windows.Forms
Imports ADODB

''' <summary>
''' Main window kept as a VB6-style default instance: GetSpecialFolder, InitVBS_cmd_Click and
''' Quit_cmd_Click act on DefInstance rather than Me, so they assume the running form is that
''' instance.
''' </summary>
Public Class frmMain

    Private app_path As String = System.Environment.CurrentDirectory
    ''' <summary>
    ''' Full path of the tree node last selected; Timer2 compares it with its static lastpath to
    ''' tell when a new folder's list has to be gone through.
    ''' </summary>
    Public GPath As String
    ''' <summary>
    ''' Reset to 0 by ClearAll.
    ''' </summary>
    Public Folder_Num As Integer
    ''' <summary>
    ''' The 160x160 bitmap that adjSize draws a thumbnail into and GetThumb then adds to im1.
    ''' </summary>
    Private B As Bitmap

    ''' <summary>
    ''' True while GotoPath steps through intermediate folders, so T1_AfterSelect expands those
    ''' nodes but lists no files for them.
    ''' </summary>
    Private FastGo As Boolean
    ''' <summary>
    ''' Set False on every node selection; Timer2's one-by-one pass and its early exit both run only
    ''' while it is False.
    ''' </summary>
    Private Searching As Boolean
    Private last_Foldr_Index As Integer
    ''' <summary>
    ''' One flag per L2 item index, True once that item's thumbnail has been tried or it was passed
    ''' over as a folder. getFiles and ClearAll size it anew.
    ''' </summary>
    Private Loaded() As Boolean
    ''' <summary>
    ''' Divisor that shrinks a framed thumbnail inside the 160x160 cell; with 1.2 an image scaled to
    ''' 160 wide is drawn 133 wide.
    ''' </summary>
    Private BorderS As Double = 1.2

    ''' <summary>
    ''' The four colours below feed adjSize's pens: colbl draws the outer rectangle, colbs the right
    ''' and bottom edge lines, and coltl and colts pens whose width or brush adjSize resets.
    ''' </summary>
    Private colts As Color = SystemColors.ControlDark
    Private coltl As Color = SystemColors.Control
    Private colbs As Color = SystemColors.ControlDarkDark
    Private colbl As Color = SystemColors.ControlLightLight
    'ＡＰＩおまじない

    Private Declare Function SendMessage Lib "user32" Alias "SendMessageA" (ByVal hWnd As Int32, ByVal wMsg As Int32, ByVal wParam As Int32, ByVal lParam As Int32) As Int32
    Private Declare Function ReleaseCapture Lib "user32" () As Int32

    ''' <summary>
    ''' Registers the default instance before InitializeComponent: a form built by the DefInstance
    ''' getter, or the first one made when this class is the startup type, becomes
    ''' m_vb6FormDefInstance.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        If m_vb6FormDefInstance Is Nothing Then
            If m_InitializingDefInstance Then
                m_vb6FormDefInstance = Me
            Else
                ' Any failure reading the entry point is passed over, leaving no default instance
                ' registered.
                Try
                    'スタートアップ フォームの場合、最初に作成されたインスタンスを既定のインスタンスにします。
                    If System.Reflection.Assembly.GetExecutingAssembly.EntryPoint.DeclaringType Is Me.GetType Then
                        m_vb6FormDefInstance = Me
                    End If
                Catch
                End Try
            End If
        End If

        'この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        'InitializeComponent() 呼び出しの後で初期化を追加します。

    End Sub

#Region " 解放 "


    'VB6.0 からの互換処理

    Private Shared m_vb6FormDefInstance As frmMain
    Private Shared m_InitializingDefInstance As Boolean

    ''' <summary>
    ''' Creates a new form only when none is registered or the registered one is disposed; the flag
    ''' tells the constructor that it is being built for this property.
    ''' </summary>
    Public Shared Property DefInstance() As frmMain
        Get
            If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed Then
                m_InitializingDefInstance = True
                m_vb6FormDefInstance = New frmMain()
                m_InitializingDefInstance = False
            End If
            DefInstance = m_vb6FormDefInstance
        End Get
        Set(ByVal Value As frmMain)
            m_vb6FormDefInstance = Value
        End Set
    End Property

#End Region
    ''' <summary>
    ''' Puts the caption into both Theme and the form's title, then stretches Theme over the whole
    ''' client area and hands the form to SethWndRgn while Theme is hidden, showing it again
    ''' afterwards.
    ''' </summary>
    Private Sub OnStart()

        Me.Theme.Text = " 超デラックス版 VB.NET作成プログラム　【かっこえーＶＢ.ＮＥＴ】    " & _
                 "Version " & "2.10 "
        Me.Text = Me.Theme.Text
        Me.Theme.Visible = False
        With Me.Theme
            .Top = 0
            .Left = 0
            .Height = Me.ClientRectangle.Height
            .Width = Me.ClientRectangle.Width
            .SethWndRgn(Me)
        End With
        Me.Theme.Visible = True

    End Sub
    Public FilePath As String
    Public FileSelect As String
    Private Get_Type As String
    ''' <summary>
    ''' Startup: stops a second copy, prepares the Temp working folder, lays out the form and
    ''' unlocks the project buttons only for the expected INpwdkey.
    ''' </summary>
    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim ThisPath As String
        Dim FiName As String
        '二重起動チェック
        If UBound(Process.GetProcessesByName(Process.GetCurrentProcess.ProcessName)) > 0 Then
            MsgBox("本システムは既に起動されています。", MsgBoxStyle.Critical)
            End
        End If
        ' ApriPath, the root of every working file below, is the folder GetSpecialFolder returns
        ' for CSIDL_TEMPLATES.
        ApriPath = Me.GetSpecialFolder(CSIDL_TEMPLATES)
        DB_Path = "ImageDB.mdb"
        'メンテナンス・テンポラリー作成
        ThisPath = ApriPath & "\Temp"
        ' Dir returns an empty string when nothing at that path matches, and only then is the
        ' folder created.
        FiName = Dir$(ThisPath, FileAttribute.Directory)
        If FiName = "" Then MkDir(ThisPath)
        'ボタン類初期設定-Start
        InitVBS_cmd.Enabled = False
        VBSAttach_cmd.Enabled = False
        VBS_Run_cmd.Enabled = False
        ' OnStart sizes Theme from the client area, so it runs before Show.
        OnStart()
        Me.Show()

        L2.Items.Clear()
        If INpwdkey = "<LICENSE_KEY>" Then
            Me.Theme.Text = Me.Theme.Text & "P"
            InitVBS_cmd.Enabled = True
            VBSAttach_cmd.Enabled = True
            VBS_Run_cmd.Enabled = True
        End If
        Mente_cmd.Enabled = False
        Mente_cmd.Text = ""
        Menu_Set()

    End Sub
    ''' <summary>
    ''' Returns the file-system path of a shell special folder, or an empty string when no item list
    ''' comes back. SHGetSpecialFolderLocation fills ITEMIDLIST; when it is nonzero,
    ''' SHGetPathFromIDList writes the path into the 128-character buffer and the text before the
    ''' first Chr(0) is kept.
    ''' </summary>
    Public Function GetSpecialFolder(ByRef flg As Integer) As String
        Dim ITEMIDLIST As Integer
        Dim RTN As Integer
        Dim NewPath As New VB6.FixedLengthString(128)
        GetSpecialFolder = ""
        RTN = SHGetSpecialFolderLocation(DefInstance.Handle.ToInt32, flg, ITEMIDLIST)
        If ITEMIDLIST Then
            RTN = SHGetPathFromIDList(ITEMIDLIST, NewPath.Value)
            GetSpecialFolder = Strings.Left(NewPath.Value, InStr(NewPath.Value, Chr(0)) - 1)
        End If
    End Function

    ''' <summary>
    ''' Fills the five button-list bars from ImageList00; each array ends in Nothing and the numbers
    ''' are image indexes. Item texts must match the Case labels in the ItemClick handlers exactly,
    ''' because those handlers choose the category by text.
    ''' </summary>
    Private Sub Menu_Set()
        Me.barMain.ImageList = Me.ImageList00
        Me.barMain.Items.Add(New ButtonListBarItem() {New ButtonListBarItem("フォーム枠類", 3), Nothing})

        Me.ButtonListBar2.ImageList = Me.ImageList00
        Me.ButtonListBar2.Items.Add(New ButtonListBarItem() {New ButtonListBarItem("メニュー類", 29), New ButtonListBarItem("コマンドボタン類", 2), New ButtonListBarItem("フレーム類", 34), New ButtonListBarItem("パネル類", 5), New ButtonListBarItem("プログレスバー類", 32), Nothing})
        Me.ButtonListBar3.ImageList = Me.ImageList00
        Me.ButtonListBar3.Items.Add(New ButtonListBarItem() {New ButtonListBarItem("ラベル・テキスト類", 6), New ButtonListBarItem("メッセージボックス類", 8), New ButtonListBarItem("チェックボックス類", 21), New ButtonListBarItem("オプションボタン類", 22), Nothing})

        Me.ButtonListBar4.ImageList = Me.ImageList00
        Me.ButtonListBar4.Items.Add(New ButtonListBarItem() {New ButtonListBarItem("コンボボックス類", 35), New ButtonListBarItem("スクロールバー類", 40), Nothing})

        Me.ButtonListBar5.ImageList = Me.ImageList00
        Me.ButtonListBar5.Items.Add(New ButtonListBarItem() {New ButtonListBarItem("開発用雛型", 14), Nothing})

        ' Same layout as Button1_Click: panels 2 to 5 stacked 24 pixels apart near the bottom.
        Panel2.Top = 544
        Panel3.Top = 568
        Panel4.Top = 592
        Panel5.Top = 616

    End Sub
    ''' <summary>
    ''' Has no Handles clause, so it runs only where it is wired up by hand; it does the same as the
    ''' Quit button.
    ''' </summary>
    Private Sub Menu_Quit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Quit_cmd_Click(Quit_cmd, Nothing)
    End Sub

    Private WithEvents m_cBFF As New cDHBrowseForFolder
    Private m_sMessage As String = ""
    ''' <summary>
    ''' Asks for the folder the project is made in and stores it in UseDir. The Attach and Run
    ''' buttons are enabled before the dialog opens, so they stay enabled even when the dialog is
    ''' cancelled.
    ''' </summary>
    Private Sub InitVBS_cmd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InitVBS_cmd.Click
        Dim pBrowseDialogType As cDHBrowseForFolder.BROWSE_TYPE = cDHBrowseForFolder.BROWSE_TYPE.BrowseForEverything
        Dim pFolderType As cDHBrowseForFolder.FOLDER_TYPE = cDHBrowseForFolder.FOLDER_TYPE.CSIDL_DESKTOP

        Cursor.Current = Cursors.WaitCursor
        Me.VBSAttach_cmd.Enabled = True
        Me.VBS_Run_cmd.Enabled = True
        Cursor.Current = Cursors.Default

        m_sMessage = "かっこえーＶＢ．ＮＥＴを作成するフォルダを指定"
        With m_cBFF
            .StartDir = "C:\"
            .UseNewUI = False
            .EditBox = False
            ' UseDir changes only when a usable folder is chosen; cancel or Temp leave it as it was.
            Dim Chosen As String = .BrowseForFolder(Me.Handle.ToInt32, m_sMessage, pBrowseDialogType, pFolderType)
            If Len(Chosen) = 0 Then Exit Sub
            ' The final character is dropped before comparing with ApriPath & "\Temp", which has
            ' no trailing backslash; either separator may stand in the two.
            Chosen = Mid(Chosen, 1, Len(Chosen) - 1)
            If Replace(Chosen, "/", "\") = Replace(ApriPath & "\Temp", "/", "\") Then
                MessageBox.Show("このフォルダーは使用出来ません。")
            Else
                UseDir = Chosen
                MsgBox("指定フォルダ：" & UseDir)
                DefInstance.StatusBar.Panels.Item(0).Text = "　VB作成フォルダ　：　" & UseDir
                InitVBS_cmd_MouseLeave(InitVBS_cmd, Nothing)
            End If
        End With
    End Sub

    ''' <summary>
    ''' Deletes the working files and ends the program. On Error Resume Next lets the exit go on
    ''' when Temp is empty or already gone; RmDir succeeds only once the folder is empty, and End
    ''' stops the process after the form is closed and disposed.
    ''' </summary>
    Private Sub Quit_cmd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Quit_cmd.Click
        On Error Resume Next
        Cursor.Current = Cursors.WaitCursor
        Kill(ApriPath & "\Temp\*.*")
        RmDir(ApriPath & "\Temp")
        DefInstance.Close()
        DefInstance.Dispose()
        Cursor.Current = Cursors.Default
        Quit_cmd_MouseLeave(Quit_cmd, Nothing)
        End
    End Sub

    Private Sub frmMain_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseMove
        ' Only a move with the left button down drags the window.
        If e.Button <> MouseButtons.Left Then Exit Sub
        ReleaseCapture()
        ' WM_NCLBUTTONDOWN with HTCAPTION makes Windows treat the press as a drag of the title
        ' bar, so the borderless form can be moved from its client area. ReleaseCapture must
        ' come first so the form does not keep the mouse.
        SendMessage(Me.Handle.ToInt32, WM_NCLBUTTONDOWN, HTCAPTION, 0)
    End Sub
    Private Sub Mente_cmd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Mente_cmd.Click

    End Sub

    ''' <summary>
    ''' Opens the project file through its file association, with ApriPath as the working folder.
    ''' Nothing is launched until GetSource has set GetVBP_Name, and GetSource clears it when no row
    ''' matches.
    ''' </summary>
    Private Sub VBS_Run_cmd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VBS_Run_cmd.Click
        Dim FilesName As String
        Cursor.Current = Cursors.WaitCursor
        ' GetVBP_Name is set by GetSource, and ApriPath is the working folder.
        FilesName = SubPath & "\" & GetVBP_Name
        If GetVBP_Name <> "" Then

            ShellExecute(Me.Handle.ToInt32, "Open", FilesName, "", ApriPath, SW_SHOWNORMAL)
            VBS_Run_cmd_MouseLeave(VBS_Run_cmd, Nothing)
        End If
        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Looks up the previewed file and unpacks its sources only when GetSource reports success;
    ''' M_Stats starts at 0 and GetSource always sets it.
    ''' </summary>
    Private Sub VBSAttach_cmd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VBSAttach_cmd.Click
        Dim M_Stats As Integer
        Cursor.Current = Cursors.WaitCursor
        GetSource(M_Stats)
        ' GetSource sets M_Stats to 1 when no row matches or the lookup fails.
        If M_Stats = 0 Then
            Source_Data_UNZIP()
        End If
        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Finds the imagenet row whose FileName equals the file name taken from UseLastDir, which
    ''' L2_Click sets. On a match it stores Memo1 in GetVBP_Name and Memo3 in GetDir and writes the
    ''' VBP field to Temp\VB6.ZIP for Source_Data_UNZIP; Stats returns 0 on success and 1 otherwise.
    ''' </summary>
    Sub GetSource(ByRef Stats As Integer)
        On Error GoTo DISP_Error
        Dim CNT As ADODB.Connection

        Dim RS As ADODB.Recordset
        Dim Cmd As ADODB.Command
        Dim Targetpath As String
        Dim MsgSt As String
        Dim Msg0 As String
        Dim Msg1 As String
        Dim Msg2 As String
        Dim Msg3 As String
        Dim Title_Name As String

        Dim BF As ADODB.Stream


        MsgSt = "　　　　　　"

        CNT = New ADODB.Connection()

        CNT.Open("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" + Application.StartupPath + "\" + DB_Path + _
                 ";Jet OLEDB:Database Password=<DB_PASSWORD>;")

        RS = New ADODB.Recordset
        Cmd = New ADODB.Command
        Cmd.ActiveConnection = CNT
        ' The name is passed as a parameter of up to 255 wide characters instead of being put into
        ' the SQL text.
        Cmd.CommandText = "Select * from imagenet where FileName = ?"
        Cmd.Parameters.Append(Cmd.CreateParameter("FileName", ADODB.DataTypeEnum.adVarWChar, ADODB.ParameterDirectionEnum.adParamInput, 255, Get_FileName(UseLastDir)))
        RS.Open(Cmd, , ADODB.CursorTypeEnum.adOpenKeyset, ADODB.LockTypeEnum.adLockOptimistic)

        ' No matching row: the connection is closed, a message is shown, and status panel 3 and
        ' GetVBP_Name are cleared, so VBS_Run_cmd then launches nothing.
        If RS.EOF Then
            CNT.Close()

            Cursor.Current = Cursors.Default

            Msg0 = "了解"
            Msg1 = "いいえ"
            Msg2 = "キャンセル"
            Msg3 = "登録されているデータが有りません"
            Title_Name = "超ﾃﾞﾗｯｸｽ版VB.NET作成ﾌﾟﾛｸﾞﾗﾑ" + vbNewLine + "【かっこえーＶＢ.ＮＥＴ】"
            ShowMsg(MsgSt, 1, Msg0, Msg1, Msg2, Msg3, Title_Name, &H12, 0, 3)
            StatusBar.Panels(3).Text = ""
            GetVBP_Name = ""
            Stats = 1
            Exit Sub

        End If
        BF = New ADODB.Stream
        BF.Type = ADODB.StreamTypeEnum.adTypeBinary

        If (RS.EOF = False) Then

            ' Only the first matching row is read.
            GetVBP_Name = RS.Fields("Memo1").Value
            GetDir = RS.Fields("Memo3").Value

            BF.Open()
            BF.Write(RS.Fields("VBP").Value)
            Targetpath = ApriPath & "\Temp\VB6.ZIP"
            ' adSaveCreateOverWrite replaces the archive left by an earlier lookup.
            BF.SaveToFile(Targetpath, ADODB.SaveOptionsEnum.adSaveCreateOverWrite)
            BF.Close()

        End If

        RS.Close()


        CNT.Close()

        Stats = 0
        Exit Sub

DISP_Error:
        MsgBox("Error #" & Err.Number & vbCrLf & Err.Description, , "Load Image Error")
        ' Stats 1 keeps the caller from unpacking an archive that this call did not write.
        Stats = 1
    End Sub
    ''' <summary>
    ''' Shows frmAlert's default instance modally.
    ''' </summary>
    Private Sub Help_cmd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Help_cmd.Click
        With frmAlert.DefInstance()
            .ShowDialog()
        End With
    End Sub

    Private Sub Help_cmd_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Help_cmd.MouseMove

    End Sub

    Private Sub InitVBS_cmd_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InitVBS_cmd.MouseLeave

    End Sub

    Private Sub InitVBS_cmd_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles InitVBS_cmd.MouseMove

    End Sub
    ''' <summary>
    ''' Reloads the current category: empties L2 and Temp, writes each matching image into Temp,
    ''' rebuilds the drive tree and opens Temp, which lists the new files. Under On Error Resume
    ''' Next a failing step is passed over and the next one runs.
    ''' </summary>
    Sub LoadList()
        On Error Resume Next
        Dim CNT As ADODB.Connection 'ADODB.Connection
        Dim RS As ADODB.Recordset
        Dim CmdStr As String
        Dim Drv() As String
        Dim D As Integer
        Dim Targetpath As String
        Dim MsgSt As String
        Dim Msg0 As String
        Dim Msg1 As String
        Dim Msg2 As String
        Dim Msg3 As String
        Dim Title_Name As String
        Dim BF As ADODB.Stream ' ADODB.Stream

        StatusBar.Panels(2).Text = ""


        L2.Items.Clear()

        ' Removes the previous category's images so Temp holds only this category's files.
        Kill(ApriPath + "\Temp\*.*")

        MsgSt = "　　　　　　"


        CNT = New ADODB.Connection 'ADODB.Connection

        CNT.Open("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" + Application.StartupPath + "\" + DB_Path + _
                 ";Jet OLEDB:Database Password=<DB_PASSWORD>;")

        RS = New ADODB.Recordset
        ' Get_Type is a four-letter code set by the category handlers and compared with the
        ' category column; rows come in Memo2 order.
        CmdStr = "Select * from imagenet where category ='" & Get_Type & "' order by Memo2"

        ' A keyset cursor reports a real RecordCount, which PB1 uses as its maximum.
        RS.Open(CmdStr, CNT, ADODB.CursorTypeEnum.adOpenKeyset, ADODB.LockTypeEnum.adLockOptimistic)

        ' A category with no rows leaves L2 and Temp empty and the tree as it was.
        If RS.EOF Then
            CNT.Close()
            Cursor.Current = Cursors.Default

            Msg0 = "了解"
            Msg1 = "いいえ"
            Msg2 = "キャンセル"
            Msg3 = "登録されているデータが有りません"
            Title_Name = "超ﾃﾞﾗｯｸｽ版VB.NET作成ﾌﾟﾛｸﾞﾗﾑ" + vbNewLine + "【かっこえーＶＢ.ＮＥＴ】"
            ShowMsg(MsgSt, 1, Msg0, Msg1, Msg2, Msg3, Title_Name, &H12, 0, 3)
            StatusBar.Panels(3).Text = ""
            Exit Sub

        End If

        BF = New ADODB.Stream
        BF.Type = ADODB.StreamTypeEnum.adTypeBinary

        Dim LoadCnt As Integer = 0
        PB1.Maximum = RS.RecordCount
        PB1.Visible = True

        Do Until RS.EOF

            ' The stream is opened again for each row, since Close ends it after every save.
            BF.Open()
            BF.Write(RS.Fields("BinData").Value)
            Targetpath = ApriPath + "\Temp\ImageVB6.ZIP"
            BF.SaveToFile(Targetpath, ADODB.SaveOptionsEnum.adSaveCreateOverWrite)
            BF.Close()

            ' Image_Data_UNZIP is expected to leave TempFig.jpg, which is renamed to the row's
            ' FileName. If two rows share a FileName, the second Rename fails and the error is
            ' passed over.
            Image_Data_UNZIP()
            Kill(ApriPath + "\Temp\ImageVB6.ZIP")
            Rename(ApriPath + "\Temp\TempFig.jpg", ApriPath + "\Temp\" & RS.Fields("FileName").Value)
            ' Example: with 5 rows, PB1.Maximum is 5 and Value goes 1, 2, 3, 4, 5, never above
            ' Maximum.
            PB1.Value = LoadCnt + 1
            LoadCnt = LoadCnt + 1
            RS.MoveNext()

        Loop

        RS.Close()

        CNT.Close()

        B = New Bitmap(160, 160, System.Drawing.Imaging.PixelFormat.Format24bppRgb)

        ' Lets the form repaint before the drive tree is rebuilt.
        Application.DoEvents()
        Drv = System.IO.Directory.GetLogicalDrives

        ' Node paths are joined with the system's separator, so "/" and a drive letter both work.
        T1.PathSeparator = System.IO.Path.DirectorySeparatorChar
        ' The drive nodes are made anew for each category, not added beside the last ones.
        T1.Nodes.Clear()
        For D = 0 To UBound(Drv)
            ' Drive roots come as "C:\" (or "/"), and the node text drops the separator: "C:" (or
            ' ""). GotoPath matches it against the start of the path.
            Add_Drive(Drv(D).TrimEnd("\"c, "/"c))
        Next

        Targetpath = ApriPath + "\Temp"
        ' Selecting Temp fires T1_AfterSelect, which lists the images just written and starts
        ' Timer2.
        GotoPath(Targetpath)

        ' Example: 7 images show as 7, and 120 as 120.
        StatusBar.Panels(2).Text = "　検索数　：　" & VB6.Format(LoadCnt, "##0")
        PB1.Visible = False
        Exit Sub

DISP_Error:
        MsgBox("Error #" & Err.Number & vbCrLf & Err.Description, , "Load Image Error")
        Resume Next
    End Sub

    ''' <summary>
    ''' Fills a tree node with its subfolders on demand. A node still holding only the "&lt;&gt;"
    ''' placeholder is loaded, and an already loaded node is left alone; with once set, listing
    ''' stops at the first subfolder. Without once, each new child gets that single grandchild so it
    ''' shows an expand mark only when it has something under it. Errors such as a denied folder end
    ''' the listing early.
    ''' </summary>
    Public Sub getSubFolders(ByVal Path As String, ByVal N As TreeNode, Optional ByVal once As Boolean = False)
        On Error GoTo NoLoad
        If N.GetNodeCount(True) > 1 Then
            If Not N.Nodes.Item(0).Text = "<>" Then Exit Sub
        End If
        ' Path must already end in a separator, since each name is joined straight onto it.
        Dim SubDir As String = Dir(Path, FileAttribute.System Or FileAttribute.Hidden Or FileAttribute.Directory)
        N.Nodes.Clear()
        Dim attr As FileAttribute
        While Not SubDir = ""
            attr = GetAttr(Path & SubDir)
            ' Entries that are not folders are passed over.
            If attr And FileAttribute.Directory Then
                N.Nodes.Add(SubDir)
                If once Then Exit While
            End If
            SubDir = Dir()
        End While
        If Not once Then
            Dim i As Integer
            For i = 0 To N.GetNodeCount(False) - 1
                getSubFolders(N.Nodes.Item(i).FullPath & "\", N.Nodes.Item(i), True)
            Next
        End If
NoLoad:
    End Sub

    ''' <summary>
    ''' Lists every file in Path as a row of L2; folders are not added. Path is joined with "\"
    ''' here, so it is given without a trailing separator.
    ''' </summary>
    Public Sub getFiles(ByVal Path As String)
        On Error GoTo NoLoad
        Dim File As String = Dir(Path & "\*.*", FileAttribute.ReadOnly)
        While Not File = ""
            add_item(Path, File)
            File = Dir()
        End While
        ' ReDim clears every flag; there is one for each file listed, whatever the row count.
        ReDim Loaded(L2.Items.Count)
NoLoad:
        ' A folder with no files lists nothing to focus.
        If L2.Items.Count > 0 Then L2.Items(0).Focused = True
    End Sub

    ''' <summary>
    ''' Adds a drive root whose only child is the "&lt;&gt;" placeholder, so it shows an expand mark
    ''' until T1_AfterExpand loads the real folders.
    ''' </summary>
    Public Sub Add_Drive(ByVal Path As String)
        Dim N As New TreeNode()
        T1.Nodes.Add(N)
        N.Text = Path
        N.SelectedImageIndex = N.ImageIndex
        N.Nodes.Add("<>").ImageIndex = 2
    End Sub

    Private Sub add_item(ByVal path As String, ByVal File_Name As String)
        AddThumbItem(path & "\" & File_Name)
    End Sub

    ''' <summary>
    ''' Makes a row whose SubItems(4) is the full path, the column GetThumb, Timer2_Tick and
    ''' L2_Click read. The item text is SubItems(0), and splitting "...;...;...;path; ; " on ";"
    ''' adds six more. A path that itself holds ";" splits into more pieces and shifts the path out
    ''' of column 4.
    ''' </summary>
    Private Sub AddThumbItem(ByVal path As String, Optional ByVal ImageIndex As Integer = -1)
        Dim L As New ListViewItem(GetSlash(path))
        Dim A As String() = Split("...;...;...;" & path & ";" & " " & ";" & " ", ";")
        L.SubItems.AddRange(A)
        L2.Items.Add(L)
    End Sub

    ''' <summary>
    ''' Empties the thumbnail list, the preview and L2; ReDim Loaded(1) leaves two cleared flags
    ''' until getFiles sizes it to the new list.
    ''' </summary>
    Public Sub ClearAll()
        im1.Images.Clear()
        Folder_Num = 0
        P1.Image = Nothing
        L2.Items.Clear()
        ReDim Loaded(1)
    End Sub

    ''' <summary>
    ''' Builds the thumbnail of row i. Under On Error Resume Next a file that is not an image leaves
    ''' P1.Image as Nothing and the row keeps no image. Otherwise adjSize draws it into a new B,
    ''' which is added to im1 and becomes the row's ImageIndex.
    ''' </summary>
    Private Sub GetThumb(ByVal i As Integer)
        On Error Resume Next
        Dim fs As System.IO.FileStream
        Dim fn As String
        fn = L2.Items(i).SubItems(4).Text
        P1.Image = Nothing
        fs = New System.IO.FileStream(fn, System.IO.FileMode.Open, System.IO.FileAccess.Read)
        P1.Image = Image.FromStream(fs)
        fs.Close()
        Application.DoEvents()
        If P1.Image Is Nothing Then Exit Sub
        adjSize()
        im1.Images.Add(B)
        L2.Items(i).ImageIndex = im1.Images.Count - 1
        ' Setting Selected away and back makes the list view redraw the row with its new image.
        Dim sel As Boolean = L2.Items.Item(i).Selected
        L2.Items.Item(i).Selected = Not sel
        L2.Items.Item(i).Selected = sel
        ' B now belongs to im1, which may keep it as it is; the next adjSize creates a new B.
    End Sub

    ''' <summary>
    ''' Draws P1's image centred in a new 160x160 bitmap B, scaled so P1's larger side fits 160.
    ''' When stretching, the image is shrunk further by BorderS and placed on a framed background: a
    ''' filled cell, an outer rectangle and dark lines on the right and bottom edges. Otherwise the
    ''' cell is cleared to im1's transparent colour and no frame is drawn.
    ''' </summary>
    Private Sub adjSize(Optional ByVal Strech_Image As Boolean = True)
        Dim AspectRatio As Double = 1 '縦横比
        Dim PicHeight As Integer = 160
        Dim PicWidth As Integer = 160
        Dim pn0 As New Pen(colbl)
        Dim pn1 As New Pen(colts)
        Dim pn2 As New Pen(coltl)
        Dim pn3 As New Pen(colbs)
        B = New Bitmap(PicWidth, PicHeight, System.Drawing.Imaging.PixelFormat.Format32bppPArgb)
        Dim G As System.Drawing.Graphics = Graphics.FromImage(B)
        If Strech_Image Then

            ' Example for a tall P1 of 200x400: AspectRatio 2.5, nW 80 and nH 160, after BorderS
            ' 67 and 133, with offsets 46 and 14, since assigning to Integer rounds halves to
            ' even.
            If P1.Height > P1.Width Then
                AspectRatio = P1.Height / PicHeight
            Else
                AspectRatio = P1.Width / PicWidth
            End If
            G.Clear(SystemColors.Control)
        Else
            G.Clear(im1.TransparentColor)
        End If


        ' nW is the scaled P1.Width and nH the scaled P1.Height. Example: a 320x240 P1 gives
        ' AspectRatio 2, nW 160 and nH 120. After BorderS these become 133 and 100, with offsets
        ' nO2 14 and nO1 30. The image is drawn at (14,30), 133x100, and then inflated 1 pixel
        ' smaller on each side.
        Dim nW As Integer = P1.Width / AspectRatio
        Dim nH As Integer = P1.Height / AspectRatio
        If Strech_Image Then nH = nH / BorderS : nW = nW / BorderS
        Dim nO1 As Integer = ((PicHeight - nH) / 2)
        Dim nO2 As Integer = ((PicWidth - nW) / 2)

        Dim rectA As New Rectangle(nO2, nO1, nW, nH)
        Dim rectC As New Rectangle(0, 0, PicWidth, PicHeight)

        rectA.Inflate(-1, -1)

        pn0.Width = 1.5
        pn1.Width = 1.5
        If Not P1.Image Is Nothing Then
            If Strech_Image Then
                'Define the Outside Pen & draw the Recangle above
                pn2.Brush = GetBrush(PicWidth, PicHeight)

                G.FillRectangle(pn2.Brush, 0, 0, PicWidth, PicHeight)
                G.DrawRectangle(pn0, rectC)
                G.DrawLine(pn3, PicWidth - 1, 0, PicWidth - 1, PicHeight)
                G.DrawLine(pn3, 0, PicHeight - 1, PicWidth, PicHeight - 1)
            End If
            G.SmoothingMode = Drawing2D.SmoothingMode.HighSpeed
            G.DrawImage(P1.Image, rectA)
            G.Dispose()
            ' P1 is cleared so the next GetThumb starts from an empty picture.
            P1.Image = Nothing
            Application.DoEvents()
        End If
        G.Dispose()
        pn0.Dispose() : pn1.Dispose() : pn2.Dispose() : pn3.Dispose()
    End Sub

    ''' <summary>
    ''' Selects the tree node for a path, folder by folder, so T1_AfterSelect lists only the final
    ''' folder. A bare drive such as "C:" is given its separator first. Any failure, such as no
    ''' drive node matching, ends in a beep and a message.
    ''' </summary>
    Public Sub GotoPath(ByVal path As String)
        If Strings.Right(path, 1) = ":" Then path = path & "\"
        Dim i As Integer
        Dim j As Integer
        Dim Spls() As String
        FastGo = True
        Try
            ' Drive text is matched case-insensitively against the start of the path, and a later
            ' matching root replaces an earlier one.
            For i = 0 To T1.GetNodeCount(False) - 1
                If path.ToLower.StartsWith(T1.Nodes.Item(i).Text.ToLower) Then T1.SelectedNode = T1.Nodes.Item(i)
            Next
            Spls = Split(path.Replace("/", "\"), "\")
            For i = 0 To Spls.Length - 1
                ' FastGo drops before the last segment, so only the final folder is listed.
                ' Spls(0) is the drive, e.g. "C:" (or "" for "/"), which matches no child and is
                ' passed over.
                If i = Spls.Length - 1 Then FastGo = False
                ' Folder names are matched case-sensitively. Selecting a node expands it, which
                ' loads its subfolders through T1_AfterExpand before the next segment is looked
                ' up.
                For j = 0 To T1.SelectedNode.GetNodeCount(False) - 1
                    If T1.SelectedNode.Nodes.Item(j).Text = Spls(i) Then
                        T1.SelectedNode = T1.SelectedNode.Nodes.Item(j)
                        Application.DoEvents()
                        Exit For
                    End If
                Next
            Next
        Catch ex As Exception
            Beep()
            MsgBox(Err.Description)
        Finally
            FastGo = False
        End Try
    End Sub
    ''' <summary>
    ''' Loads thumbnails in the background. The timer is switched off while it works, so DoEvents
    ''' cannot start another tick inside this one. The first pass goes from the last row up and
    ''' loads each unloaded row whose icon lies fully inside L2. The second pass then loads the
    ''' first unloaded row from the top, one per tick, and the timer stays off once every row is
    ''' loaded.
    ''' </summary>
    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        Dim done As Boolean
        Timer2.Enabled = False
        If L2.Items.Count < 1 And Not Searching Then Exit Sub
        Dim i As Integer
        Dim rec As Rectangle
        Try
            For i = L2.Items.Count - 1 To 0 Step -1
                If Not Loaded(L2.Items.Item(i).Index) Then
                    rec = L2.Items.Item(i).GetBounds(ItemBoundsPortion.Icon)
                    If rec.Top < L2.Height And rec.Bottom >= 0 And rec.Right < L2.Width And rec.Left >= 0 Then
                        ' A path ending in "\" is a folder entry, which is marked loaded without a
                        ' thumbnail.
                        If Strings.Right(L2.Items.Item(i).SubItems(4).Text, 1) = "\" Then
                            Loaded(L2.Items.Item(i).Index) = True
                        Else
                            GetThumb(L2.Items.Item(i).Index)
                            Loaded(L2.Items.Item(i).Index) = True
                        End If
                        Application.DoEvents()
                    End If
                End If
            Next
        Catch
        End Try


        ' lastpath keeps its value between ticks. index starts at 0 on every tick, so a list made
        ' anew for the same GPath (another category in Temp) is gone through from its start.
        Static lastpath As String
        If Not Searching Then
            ' done is local and starts each tick as False, so the timer stops only when this loop
            ' has gone past the last row.
            Dim index As Integer = 0
            Try
                If Not lastpath = GPath And Not Searching Then
                    index = 0
                    lastpath = GPath
                    done = False
                End If
                If Not done Then

                    ' Stops after loading one row, so a tick loads at most the visible rows plus
                    ' one more.
                    Do
                        If Not Loaded(L2.Items.Item(index).Index) Then
                            If Strings.Right(L2.Items.Item(index).SubItems(4).Text, 1) = "\" Then
                                Loaded(L2.Items.Item(index).Index) = True
                            Else
                                GetThumb(L2.Items.Item(index).Index)
                                Loaded(L2.Items.Item(index).Index) = True
                            End If
                            Exit Do
                        Else
                            index += 1
                            If index >= L2.Items.Count And Not Searching Then done = True
                        End If
                    Loop Until done
                End If
            Catch
            End Try
        End If
        lastpath = GPath
        If Not done Then Timer2.Enabled = True
    End Sub

    ''' <summary>
    ''' Switches the list to the selected folder. The timer is stopped and the old thumbnails
    ''' cleared first, so no tick works on rows of the previous list. Expanding the node loads its
    ''' subfolders. With PathSeparator set to the system separator, GPath for the Temp node under C:
    ''' reads C:\...\Temp. While GotoPath sets FastGo, no files are listed and Timer2 is not
    ''' restarted.
    ''' </summary>
    Private Sub T1_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles T1.AfterSelect
        im1.Images.Clear()
        Timer2.Enabled = False
        e.Node.Expand()

        GPath = e.Node.FullPath
        Searching = False

        ClearAll()
        If FastGo = False Then
            Me.Text = e.Node.Text + " - Image Explorer"
            getFiles(GPath)
            Timer2.Enabled = True
        End If

    End Sub

    Private Sub T1_AfterExpand(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles T1.AfterExpand
        ' getSubFolders appends names directly, so the trailing separator is added here.
        getSubFolders(e.Node.FullPath + T1.PathSeparator, e.Node)
    End Sub
    Private Sub Mente_cmd_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Mente_cmd.MouseLeave

    End Sub

    Private Sub Mente_cmd_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Mente_cmd.MouseMove

    End Sub

    Private Sub Help_cmd_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Help_cmd.MouseLeave

    End Sub


    Private Sub Quit_cmd_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Quit_cmd.MouseLeave

    End Sub

    Private Sub Quit_cmd_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Quit_cmd.MouseMove

    End Sub

    Private Sub VBS_Run_cmd_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VBS_Run_cmd.MouseLeave

    End Sub

    Private Sub VBS_Run_cmd_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles VBS_Run_cmd.MouseMove

    End Sub

    Private Sub VBSAttach_cmd_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VBSAttach_cmd.MouseLeave

    End Sub

    Private Sub VBSAttach_cmd_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles VBSAttach_cmd.MouseMove

    End Sub

    Private Sub LVPic_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Previews the clicked file in frmPreview's default instance and records its path in
    ''' UseLastDir for GetSource. The file is read twice: once to find out whether it is an image at
    ''' all, and again to show a copy of it. Exit Sub inside the Try still runs the Finally block,
    ''' so the stream is closed.
    ''' </summary>
    Private Sub L2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles L2.Click

        With frmPreview.DefInstance()
            Dim fS As System.IO.FileStream

            fS = New System.IO.FileStream(L2.FocusedItem.SubItems.Item(4).Text, System.IO.FileMode.Open, System.IO.FileAccess.Read)
            ' A file that is not an image has no thumbnail (GetThumb passes over it) and no preview.
            Try
                frmPreview.DefInstance.Picture1.Image = Image.FromStream(fS)
            Catch
                Exit Sub
            Finally
                fS.Close()
            End Try

            frmPreview.DefInstance.Picture1.Refresh()
            UseLastDir = L2.FocusedItem.SubItems.Item(4).Text
            .Text = "実際の画面イメージ"

            Me.StatusBar.Panels(1).Text = UseLastDir

            fS = New System.IO.FileStream(L2.FocusedItem.SubItems.Item(4).Text, System.IO.FileMode.Open, System.IO.FileAccess.Read)
            ' A copy of the decoded image: under Mono an AutoSize PictureBox draws nothing of a JPEG
            ' read straight from a stream.
            .Picture1.Image = New Bitmap(Image.FromStream(fS))
            fS.Close()

            .ShowDialog()
        End With
    End Sub


    ''' <summary>
    ''' Theme covers the whole client area after OnStart, so the form's own MouseMove handler gets
    ''' nothing there; this handler does the same window drag for presses on Theme.
    ''' </summary>
    Private Sub Theme_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Theme.MouseMove
        If e.Button <> MouseButtons.Left Then Exit Sub
        ReleaseCapture()
        SendMessage(Me.Handle.ToInt32, WM_NCLBUTTONDOWN, HTCAPTION, 0)
    End Sub

    ''' <summary>
    ''' Chooses a category from the first bar and reloads the list. Text matching no Case leaves
    ''' Get_Type as it was and Msg empty, so LoadList shows the previous category again.
    ''' </summary>
    Private Sub barMain_ItemClick(ByVal sender As Object, ByVal eventArgs As ItemClickEventArgs) Handles barMain.ItemClick
        Dim Msg As String = ""
        Cursor.Current = Cursors.WaitCursor

        Select Case eventArgs.Item.Text
            Case "フォーム枠類"
                Get_Type = "Form"
                Msg = "フォーム枠類"
                ' SubNO is reset only for the form category.
                SubNO = 0

            Case "スタートアップ類"
                Get_Type = "Stat"
                Msg = "スタートアップ類"

        End Select
        Me.StatusBar.Panels(0).Text = Msg & "を選択しました。"
        LoadList()
        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Panel buttons: each one puts the panels up to its own number at the top, 23 pixels plus 24
    ''' per panel, and the rest at the bottom from 544, so the chosen bar's items show beneath its
    ''' header.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Panel2.Top = 544
        Panel3.Top = 568
        Panel4.Top = 592
        Panel5.Top = 616
    End Sub

    ''' <summary>
    ''' Example: Panel2 moves up to 23 while Panels 3 to 5 keep the bottom places 568, 592 and 616.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Panel2.Top = 23
        Panel3.Top = 568
        Panel4.Top = 592
        Panel5.Top = 616
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Panel2.Top = 23
        Panel3.Top = 47
        Panel4.Top = 592
        Panel5.Top = 616
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Panel2.Top = 23
        Panel3.Top = 47
        Panel4.Top = 71
        Panel5.Top = 616
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Panel2.Top = 23
        Panel3.Top = 47
        Panel4.Top = 71
        Panel5.Top = 95
    End Sub

    ''' <summary>
    ''' Same flow as barMain_ItemClick for the second bar: the item text selects the four-letter
    ''' category code and its status text, then LoadList reloads.
    ''' </summary>
    Private Sub ButtonListBar2_ItemClick(ByVal sender As Object, ByVal eventArgs As ItemClickEventArgs) Handles ButtonListBar2.ItemClick
        Dim Msg As String = ""
        Cursor.Current = Cursors.WaitCursor

        Select Case eventArgs.Item.Text
            Case "メニュー類"
                Get_Type = "Menu"
                Msg = "メニュー類"

            Case "コマンドボタン類"
                Get_Type = "Butn"
                Msg = "コマンドボタン類"


            Case "フレーム類"
                Get_Type = "Frme"
                Msg = "フレーム類"


            Case "パネル類"
                Get_Type = "Panl"
                Msg = "パネル類"


            Case "タブコントロール類"
                Get_Type = "Tabc"
                Msg = "タブコントロール類"


            Case "プログレスバー類"
                Get_Type = "Prgb"
                Msg = "プログレスバー類"


            Case "ステータスバー類"
                Get_Type = "Stts"
                Msg = "ステータスバー類"


            Case "ウエイティングバー類"
                Get_Type = "Wait"
                Msg = "ウエイティングバー類"
        End Select
        Me.StatusBar.Panels(0).Text = Msg & "を選択しました。"
        LoadList()
        Cursor.Current = Cursors.Default

    End Sub

    ''' <summary>
    ''' Third bar's categories; a Case whose text is not among the items added in Menu_Set cannot be
    ''' reached from the items added there.
    ''' </summary>
    Private Sub ButtonListBar3_ItemClick(ByVal sender As Object, ByVal eventArgs As ItemClickEventArgs) Handles ButtonListBar3.ItemClick
        Dim Msg As String = ""
        Cursor.Current = Cursors.WaitCursor

        Select Case eventArgs.Item.Text
            Case "ラベル・テキスト類"
                Get_Type = "Labl"
                Msg = "ラベル・テキスト類"

            Case "ツールチップス類"
                Get_Type = "Tips"
                Msg = "ツールチップス類"


            Case "ラインコントロール類"
                Get_Type = "Line"
                Msg = "ラインコントロール類"


            Case "メッセージボックス類"
                Get_Type = "Mesg"
                Msg = "メッセージボックス類"


            Case "ポップアップメッセージ"
                Get_Type = "Popu"
                Msg = "ポップアップメッセージ"


            Case "リストボックス類"
                Get_Type = "List"
                Msg = "リストボックス類"


            Case "チェックボックス類"
                Get_Type = "Chek"
                Msg = "チェックボックス類"


            Case "オプションボタン類"
                Get_Type = "Optn"
                Msg = "オプションボタン類"

        End Select
        Me.StatusBar.Panels(0).Text = Msg & "を選択しました。"
        LoadList()
        Cursor.Current = Cursors.Default

    End Sub

    ''' <summary>
    ''' Fourth bar's categories, handled like the other bars.
    ''' </summary>
    Private Sub ButtonListBar4_ItemClick(ByVal sender As Object, ByVal eventArgs As ItemClickEventArgs) Handles ButtonListBar4.ItemClick
        Dim Msg As String = ""
        Cursor.Current = Cursors.WaitCursor

        Select Case eventArgs.Item.Text
            Case "コンボボックス類"
                Get_Type = "Conb"
                Msg = "コンボボックス類"

            Case "ツリービュー類"
                Get_Type = "Tree"
                Msg = "ツリービュー類"


            Case "スクロールバー類"
                Get_Type = "Scrl"
                Msg = "スクロールバー類"


            Case "グリッド類"
                Get_Type = "Grid"
                Msg = "グリッド類"


            Case "ＵｐＤｏｗｎ類"
                Get_Type = "Updn"
                Msg = "ＵｐＤｏｗｎ類"


            Case "カレンダ類"
                Get_Type = "Clnd"
                Msg = "カレンダ類"


            Case "ＬＥＤ類"
                Get_Type = "Leds"
                Msg = "ＬＥＤ類"


            Case "スライダー類"
                Get_Type = "Srid"
                Msg = "スライダー類"

        End Select
        Me.StatusBar.Panels(0).Text = Msg & "を選択しました。"
        LoadList()
        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Fifth bar's categories, handled like the other bars.
    ''' </summary>
    Private Sub ButtonListBar5_ItemClick(ByVal sender As Object, ByVal eventArgs As ItemClickEventArgs) Handles ButtonListBar5.ItemClick
        Dim Msg As String = ""
        Cursor.Current = Cursors.WaitCursor

        Select Case eventArgs.Item.Text
            Case "特殊効果"
                Get_Type = "Koka"
                Msg = "特殊効果"

            Case "レーザー効果"
                Get_Type = "Leza"
                Msg = "レーザー効果"


            Case "バイオリズム類"
                Get_Type = "Birz"
                Msg = "バイオリズム類"


            Case "オセロ類"
                Get_Type = "Othl"
                Msg = "オセロ類"

            Case "開発用雛型"
                Get_Type = "Exam"
                Msg = "開発用雛型"

        End Select
        Me.StatusBar.Panels(0).Text = Msg & "を選択しました。"
        LoadList()
        Cursor.Current = Cursors.Default
    End Sub

End Class
