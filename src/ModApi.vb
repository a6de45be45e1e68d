''' <summary>
''' Bundles the program's shared globals, path-string helpers and Win32 declarations with a thin
''' layer over the ZIP32J and UNZIP32 libraries. Public entry points such as Image_Data_ZIP and
''' Source_Data_UNZIP store paths built from ApriPath, TmpDir, UseDir and GetDir in private module
''' fields. They then hand those paths to private workers that quote them into a command line.
''' Compression always goes through Zipcmp and extraction through ZipExtract; both pass the main
''' form's window handle and report a nonzero result in a message box. ApriPath must be set before
''' any archive call, and SubNO carries state between successive Source_Data_UNZIP calls.
''' </summary>
Module ModApi
    Public Ok As Boolean
    'UPGRADE_WARNING: Arrays in structure kbArray may need to be initialized before they can be used. Click for more: 'ms-help://MS.VSCC.v91/dv_commoner/local/redirect.htm?keyword="814DF224-76BD-4BB4-BFFB-EB79D4E71453"'
    Public kbArray As KeyboardBytes
    Public Pt As POINTAPI
    ''' <summary>
    ''' Field order and widths follow the GDI BITMAP structure.
    ''' </summary>
    Private Structure Bitmap
        Dim bmType As Integer
        Dim bmWidth As Integer
        Dim bmHeight As Integer
        Dim bmWidthBytes As Integer
        Dim bmPlanes As Short
        Dim bmBitsPixel As Short
        Dim bmBits As Integer
    End Structure
    Private Structure BROWSEINFO
        Dim hwndOwner As Integer
        Dim pidlRoot As Integer
        Dim pszDisplayName As Integer
        Dim lpszTitle As Integer
        Dim ulFlags As Integer
        Dim lpfnCallback As Integer
        Dim lParam As Integer
        Dim iImage As Integer
    End Structure
    ''' <summary>
    ''' GetCursorPos writes the cursor's screen position into the POINTAPI passed by reference, such
    ''' as the shared Pt.
    ''' </summary>
    Private Declare Function GetCursorPos Lib "user32" (ByRef lpPoint As POINTAPI) As Integer
    Private Const MAX_PATH As Short = 260
    Private Const BIF_BROWSEFORCOMPUTER As Short = &H1000 '  Browsing for Computers.
    Private Const BIF_BROWSEFORPRINTER As Short = &H2000 '  Printers, PrintQueues,etc. 
    Private Const BIF_BROWSEINCLUDEFILES As Short = &H4000 '  B ユーザーがディレクトリとファイル両方の名前を入力できるようになりました。こ　　の機能を認識するコールバックには BFFM_VALIDATEFAILED メッセージが送られてきます。
    Private Const BIF_DONTGOBELOWDOMAIN As Short = 2 '  Don't include network folders below domain level in tree view control
    Private Const BIF_RETURNFSANCESTORS As Short = &H8 '  Only returns file system ancestors.
    Private Const BIF_RETURNONLYFSDIRS As Short = 1 '  Only returns file system directories.
    Private Const BIF_STATUSTEXT As Short = &H4 '  Top of the dialog has 2 lines of text for BROWSEINFO.lpszTitle and one line if if BROWSEINFO.lpszTitle not used.
    Private Declare Sub CoTaskMemFree Lib "ole32.dll" (ByVal hMem As Integer)
    Public Const SW_SHOWNORMAL As Short = 1
    Private Declare Function lstrcat Lib "kernel32" Alias "lstrcatA" (ByVal lpString1 As String, ByVal lpString2 As String) As Integer
    Private Declare Function GetActiveWindow Lib "user32" () As Integer
    Private Declare Function SHGetPathFromIDList Lib "shell32" (ByVal pidList As Integer, ByVal lpBuffer As String) As Integer
    Private Declare Function SHBrowseForFolder Lib "shell32" (ByRef lpBI As BROWSEINFO) As Integer

    ''' <summary>
    ''' Returns the directory part, ending in its backslash, and sets the two ByRef outputs:
    ''' MakeFile to the full file name and MakeDir to that name without its extension. Both outputs
    ''' are cleared first, so earlier values never carry through.
    ''' </summary>
    Public Function GetDirectoryMemberSplit(ByRef FileName As String, ByRef MakeDir As String, ByRef MakeFile As String) As String
        Dim Ssp As Short
        Dim i As Short
        Dim TmpPass As String
        Dim oDirectory As String
        'ファイル名のスプリット
        MakeDir = ""
        MakeFile = ""

        TmpPass = ""
        oDirectory = ""
        i = 0
        Ssp = 0
        ' Scans back from the last character to the last backslash. The dot test runs after each
        ' step, so the first dot found is the last dot in the name, and Ssp becomes the extension
        ' length with its dot. Example: "C:\Temp\TempFig.jpg" stops at i = 11 with Ssp = 4, giving
        ' "C:\Temp\", "TempFig.jpg" and "TempFig". A name with no backslash is scanned to its first
        ' character, giving "" and the whole name.
        Do While Len(FileName) > i AndAlso Mid(FileName, Len(FileName) - i, 1) <> "\"
            i = i + 1
            If Len(FileName) > i AndAlso Mid(FileName, Len(FileName) - i, 1) = "." And Ssp = 0 Then
                Ssp = i + 1
            End If
        Loop
        oDirectory = Left(FileName, Len(FileName) - i)
        TmpPass = Right(FileName, i)
        '((((((((((処理)))))))))));
        MakeFile = TmpPass
        ' When the name has no dot, Ssp stays 0 and MakeDir equals the whole file name:
        ' "C:\Temp\README" gives "README" for both outputs.
        MakeDir = Left(TmpPass, Len(TmpPass) - Ssp)
        GetDirectoryMemberSplit = oDirectory
    End Function

    ''' <summary>
    ''' Walks InStr forward through each backslash, keeping the position of the last one, and
    ''' returns the text after it. For "C:\Temp\a.txt", san goes 3, 8, then 0, so i = 8 and the
    ''' result is "a.txt". Without a backslash, t comes back unchanged; with a trailing backslash,
    ''' the result is "".
    ''' </summary>
    Public Function Get_FileName(ByRef t As String) As String
        Dim i As Integer
        Dim san As Integer

        Get_FileName = t

        san = InStr(t, "\")
        Do While san
            i = san
            san = InStr(i + 1, t, "\")
        Loop
        If i > 0 Then Get_FileName = Mid(t, i + 1)

    End Function



    '外部GET
    Public GetVBP_Name, GetVBP As String
    Public GetDir As String
    Public UseDir, UseFile As String
    Public Get_Type As String


    Public DB_Path As String
    Public TmpDir As String

    ''' <summary>
    ''' GetShortPathName fills lpszShortPath with the short form of a path, up to cchBuffer
    ''' characters.
    ''' </summary>
    Declare Function GetShortPathName Lib "kernel32"  Alias "GetShortPathNameA"(ByVal lpszLongPath As String, ByVal lpszShortPath As String, ByVal cchBuffer As Integer) As Integer

    Declare Function SearchPath Lib "kernel32"  Alias "SearchPathA"(ByVal lpPath As String, ByVal lpFileName As String, ByVal lpExtension As String, ByVal nBufferLength As Integer, ByVal lpBuffer As String, ByVal lpFilePart As String) As Integer

    ''' <summary>
    ''' Both archive libraries take a window handle, a command line, an output buffer and its size;
    ''' the callers here treat any nonzero return as failure.
    ''' </summary>
    Declare Function Unzip Lib "UNZIP32" Alias "UnZip"(ByVal hwnd As Integer, ByVal szCmdLine As String, ByVal SzOutput As String, ByVal dwSize As Integer) As Integer

    Declare Function Zip Lib "ZIP32J" (ByVal hwnd As Integer, ByVal szCmdLine As String, ByVal SzOutput As String, ByVal dwSize As Integer) As Integer

    'Shell関数の代わりに使用するAPIのShellExecute関数を宣言
    Declare Function ShellExecute Lib "shell32.dll" Alias "ShellExecuteA" (ByVal hwnd As Integer, ByVal lpOperation As String, ByVal lpFile As String, ByVal lpParameters As String, ByVal lpDirectory As String, ByVal nShowCmd As Integer) As Integer
    ''' <summary>
    ''' Base folder whose Temp subfolder holds the image, the image archive and the source archive
    ''' used below.
    ''' </summary>
    Public ApriPath As String
    Public SubPath As String
    ''' <summary>
    ''' Counts Source_Data_UNZIP calls; zero marks the first extraction.
    ''' </summary>
    Public SubNO As Integer

    Public Sub Image_Data_ZIP()
        ' Packs ApriPath\Temp\TempFig.jpg into ImageVB6.zip beside it, replacing any earlier
        ' archive of that name.
        File_ZIP_Path = ApriPath & "\Temp\ImageVB6.zip"
        File_Path = ApriPath & "\Temp\TempFig.jpg"
        File_ZIP(File_Path, File_ZIP_Path)
    End Sub

    Public Sub Image_Data_UNZIP()
        ' Differs from the name in Image_Data_ZIP only in case, which Windows file names ignore,
        ' so this opens that same archive and extracts into the Temp folder.
        File_ZIP_Path = ApriPath & "\Temp\ImageVB6.ZIP"
        File_UNZIP_Path = ApriPath & "\Temp\"
        File_UNZIP(File_ZIP_Path, File_UNZIP_Path)
    End Sub

    Public Sub Source_Data_ZIP()
        Dir_ZIP_Path = ApriPath & "\Temp\VB6.zip"
        Dir_Path = TmpDir
        Dir_ZIP(Dir_Path, Dir_ZIP_Path)
    End Sub

    Public Sub Source_Data_UNZIP()
        ' The first call extracts into UseDir\GetDir and makes that the new UseDir; later calls
        ' use numbered SUB folders inside it. With UseDir "D:\Work", GetDir "Proj" and SubNO 0,
        ' the first call yields "D:\Work\Proj" and the second "D:\Work\Proj\SUB001".
        If SubNO = 0 Then
            SubPath = UseDir & "\" & GetDir
            UseDir = UseDir & "\" & GetDir
        Else
            SubPath = UseDir & "\SUB" & Format(SubNO, "000")
        End If
        SubNO += 1
        Dir_ZIP_Path = ApriPath & "\Temp\VB6.ZIP"
        Dir_UNZIP_Path = SubPath & "\"
        Dir_UNZIP(Dir_ZIP_Path, Dir_UNZIP_Path)
    End Sub


    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Private File_ZIP_Path, File_Path, File_UNZIP_Path As String

    ''' <summary>
    ''' These private path fields carry values from the public subs to the workers; VB.NET gives
    ''' every name in each list the trailing As String.
    ''' </summary>
    Private Dir_ZIP_Path, Dir_Path, Dir_UNZIP_Path As String

    Private Sub File_ZIP(ByRef File_Path As String, ByRef File_ZIP_Path As String)
        Dim cmdlin As String
        Dim FileName As String
        Dim MakeFile As String
        Dim MakeDir As String
        Dim ChkPath As String

        MakeDir = ""
        MakeFile = ""
        ChkPath = File_Path

        ' Splits the source so the command names the archive, then the folder, then the bare file
        ' name, each quoted.
        FileName = GetDirectoryMemberSplit(ChkPath, MakeDir, MakeFile)
        cmdlin = "-r -1 -q " & ControlChars.Quote & File_ZIP_Path & ControlChars.Quote & " " & ControlChars.Quote & FileName & ControlChars.Quote & " " & ControlChars.Quote & MakeFile & ControlChars.Quote

        Call Zipcmp(cmdlin, File_ZIP_Path)
    End Sub

    Private Sub Dir_ZIP(ByRef Dir_Path As String, ByRef Dir_ZIP_Path As String)
        Dim cmdlin As String

        ' Only the folder is quoted, with its trailing backslash inside the quotes, so the
        ' unquoted *.* wildcard follows as a separate argument.
        cmdlin = "-r -1 -q " & ControlChars.Quote & Dir_ZIP_Path & ControlChars.Quote & " " & ControlChars.Quote & Dir_Path & "\" & ControlChars.Quote & " *.*"

        Call Zipcmp(cmdlin, Dir_ZIP_Path)
    End Sub


    Private Sub Zipcmp(ByRef cmdlin As String, ByRef FileName As String)
        Dim ErrCode, hwnd As Integer

        ' Removing an existing archive first makes each run start empty instead of adding to the
        ' old contents.
        If Dir(FileName) <> "" Then Kill(FileName)

        hwnd = frmMain.DefInstance.Handle.ToInt32
        ErrCode = Zip(hwnd, cmdlin, Nothing, 0)

        ' Failure is reported only through the message box, which shows the code in hex; callers
        ' get no result and carry on.
        If ErrCode <> 0 Then
            MsgBox("圧縮に失敗しました。Error Code:0x" & Hex(ErrCode), MsgBoxStyle.Critical, "Failed")
            Exit Sub
        End If
    End Sub

    '''''''''''''''''''''''''''''''''''''''''''
    Private Sub File_UNZIP(ByRef FileName As String, ByRef File_UNZIP_Path As String)
        Call ZipExtract(FileName, File_UNZIP_Path)
    End Sub

    Private Sub Dir_UNZIP(ByRef FileName As String, ByRef Dir_UNZIP_Path As String)
        Call ZipExtract(FileName, Dir_UNZIP_Path)
    End Sub

    'Zipファイル展開
    Private Sub ZipExtract(ByRef FileName As String, ByRef UNZIP_Path As String)
        Dim Cmdlin As String
        Dim ErrCode As Integer

        ' Names the archive, then the destination folder, both quoted, then the *.* pattern for
        ' the entries to extract.
        Cmdlin = "-x -o -q --i " & ControlChars.Quote & FileName & ControlChars.Quote & " " & ControlChars.Quote & UNZIP_Path & ControlChars.Quote & " *.*"

        ' No output is asked for (size 0); an empty buffer rather than Nothing, which Mono's
        ' marshalling of a Declare's ByVal String cannot copy back.
        ErrCode = Unzip(frmMain.DefInstance.Handle.ToInt32, Cmdlin, "", 0)

        ' Same reporting as Zipcmp: the hex code goes to a message box and the caller is not told.
        If ErrCode <> 0 Then
            MsgBox("解凍に失敗しました。Error Code:0x" & Hex(ErrCode), MsgBoxStyle.Critical, "Failed")
            Exit Sub
        End If
    End Sub

    'UPGRADE_ISSUE: 標準モジュールでの変数の宣言が Private から Public に変更されました。 'ms-help://MS.VSCC.v91/dv_commoner/local/redirect.htm?keyword="032E3CBC-1432-47E2-9C18-5B339EA5E25F"' をクリックしてください。
    Public Const WM_NCLBUTTONDOWN As Short = &HA1
    'UPGRADE_ISSUE: 標準モジュールでの変数の宣言が Private から Public に変更されました。 'ms-help://MS.VSCC.v91/dv_commoner/local/redirect.htm?keyword="032E3CBC-1432-47E2-9C18-5B339EA5E25F"' をクリックしてください。
    Public Const HTCAPTION As Short = 2
    Private Const SWP_HIDEWINDOW As Short = &H80
    Private Const SWP_SHOWWINDOW As Short = &H40
    Private Const SC_SCREENSAVE As Integer = &HF140

    ''' <summary>
    ''' Calling ReleaseCapture and then SendMessage with WM_NCLBUTTONDOWN and HTCAPTION makes
    ''' Windows treat a mouse press as one on the title bar, which lets a window be dragged.
    ''' </summary>
    Public Declare Function ReleaseCapture Lib "user32" Alias "ReleaseCapture" () As Integer

    Public Declare Function SendMessage Lib "user32" Alias "SendMessageA" (ByVal hwnd As Integer, ByVal wMsg As Integer, ByVal wParam As Short, ByVal lParam As Integer) As Integer

    ' パスのみを取り出す
    Public Function GetFilePath(ByVal strString As String, Optional ByVal AddSlash As Boolean = True) As String
        Dim z As Integer

        ' Cuts at the last backslash: "C:\Temp\a.txt" gives z = 8, so the result is "C:\Temp\"
        ' with AddSlash or "C:\Temp" without it. Input with no backslash is returned whole.
        z = InStrRev(strString, "\")

        If z > 0 Then
            If AddSlash = True Then
                GetFilePath = Mid(strString, 1, z)     ' スラッシュ付き
            Else
                GetFilePath = Mid(strString, 1, z - 1)
            End If
        Else
            GetFilePath = strString
        End If

    End Function
    ''' <summary>
    ''' Two 32-bit integers in the Win32 POINT layout, so it can be passed straight to GetCursorPos
    ''' and PlgBlt.
    ''' </summary>
    Public Structure POINTAPI
        Dim x As Integer
        Dim Y As Integer
    End Structure
    Declare Function BitBlt Lib "gdi32" (ByVal hDestDC As Integer, ByVal x As Integer, ByVal Y As Integer, ByVal nWidth As Integer, ByVal nHeight As Integer, ByVal hSrcDC As Integer, ByVal xSrc As Integer, ByVal ySrc As Integer, ByVal dwRop As Integer) As Integer
    Declare Function PlgBlt Lib "gdi32" (ByVal hdcDest As Integer, ByRef lpPoint As POINTAPI, ByVal hdcSrc As Integer, ByVal nXSrc As Integer, ByVal nYSrc As Integer, ByVal nWidth As Integer, ByVal nHeight As Integer, ByVal hbmMask As Integer, ByVal xMask As Integer, ByVal yMask As Integer) As Integer

    ''' <summary>
    ''' Keeps only the text before the first Chr(0), as left in fixed-size buffers filled by API
    ''' calls: "abc" &amp; Chr(0) &amp; "xx" becomes "abc". Input without a null is returned
    ''' unchanged.
    ''' </summary>
    Public Function DelNullChr(ByVal strBuffer As String) As String
        If InStr(strBuffer, Chr(0)) > 0 Then
            DelNullChr = Left(strBuffer, InStr(strBuffer, Chr(0)) - 1)
        Else
            DelNullChr = strBuffer
        End If
    End Function
    Public UseLastDir As String

    '指定したファイル名のファイルが検索パス上に存在する
    '場合、戻り値に True を返します

    Public Function IsFileExist(ByVal strFileName As String) As Boolean
        Dim lngRet As Integer
        Dim strCurrent As String
        Dim strExt As String

        strCurrent = ""
        strExt = ""

        ' With a buffer size of 0 nothing is copied; SearchPath returns the buffer size it would
        ' need when the file is found and 0 when it is not, so any nonzero value means found.
        lngRet = SearchPath(strCurrent, strFileName, strExt, 0, Nothing, Nothing)

        If lngRet Then
            IsFileExist = True
        Else
            IsFileExist = False
        End If

    End Function
    ''' <summary>
    ''' VBFixedArray(255) records the bounds 0 to 255 for fixed-length file and marshalling use. The
    ''' array itself stays Nothing until Initialize runs, so kbArray needs that call before kbByte
    ''' is touched.
    ''' </summary>
    Public Structure KeyboardBytes
        'UPGRADE_WARNING: Arrays in structure kbByte may need to be initialized before they can be used. Click for more: 'ms-help://MS.VSCC.v91/dv_commoner/local/redirect.htm?keyword="814DF224-76BD-4BB4-BFFB-EB79D4E71453"'
        <VBFixedArray(255)> Public kbByte() As Byte
        Public Sub Initialize()
            ' An upper bound of 255 gives 256 bytes, indices 0 through 255.
            ReDim kbByte(255)
        End Sub
    End Structure
End Module
