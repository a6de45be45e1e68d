' Holds shared helpers for INI access, startup, menus, toolbars, form fading and a picture viewer
' that sizes, centers, pans and rubber-band-selects a PictureBox inside a Panel. ReadINI and
' WriteIni wrap the kernel32 profile calls, and Main uses ReadINI through GetPassword to decide
' whether frmDialogs appears before frmMain. MakeMovable stores one Panel in module state that
' Mdown, Mmove, Mup and movePicto all read, so it must run before movePicto, Fit or any mouse
' event. Option Strict Off is what lets Object parameters and senders be used late-bound and lets
' Strings and Singles convert implicitly.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6
Module INI_write
	' flags for SHGetFileInfo()
	Public Enum SHGFI
		''' <summary>
		''' Bit flags combined with Or into uFlags; LARGEICON is zero, so large icons are what you
		''' get whenever SMALLICON is not set.
		''' </summary>
		SMALLICON = &H1
		LARGEICON = &H0
		OPENICON = &H2
		SHELLICONSIZE = &H4
		PIDL = &H8
		USEFILEATTRIBUTES = &H10
		ICON = &H100
		DISPLAYNAME = &H200
		TYPENAME = &H400
		ATTRIBUTES = &H800
		ICONLOCATION = &H1000
		EXETYPE = &H2000
		SYSICONINDEX = &H4000
		LINKOVERLAY = &H8000
		SELECTED = &H10000
	End Enum
	' Package an instance of this UDT and pass it to the SHGetFileInfo() API function
	Public Structure SHFILEINFO
		Dim hIcon As Integer
		Dim iIcon As Integer
		Dim dwAttributes As Integer
		''' <summary>
		''' ByValTStr with SizeConst embeds fixed character arrays inline, so the structure's size
		''' and layout match the buffer SHGetFileInfo fills.
		''' </summary>
		<VBFixedString(MAX_PATH), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, SizeConst:=MAX_PATH)> Public szDisplayName As String
		<VBFixedString(80), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, SizeConst:=80)> Public szTypeName As String
	End Structure
	''' <summary>
	''' GetPassword spells this file name out again rather than using this constant.
	''' </summary>
	Public Const INIfile As String = "SPVB7.ini"
	Public INpwdkey As String
	Public Const PasswordKey As String = "YOUR_PASSWORD_KEY"
	''' <summary>
	''' Main assigns 0 here when the stored value matches PasswordKey; no other value is assigned in
	''' this module.
	''' </summary>
	Public Run_SW As Integer
	Private Const MAX_PATH As Integer = 260
	''' <summary>
	''' Cursor position inside the picture at the start of a drag; Mmove subtracts it to keep the
	''' grabbed point under the cursor.
	''' </summary>
	Private LX, LY As Integer
	''' <summary>
	''' True from a left-button press on an oversized picture until Mup, or until a zoom move clears
	''' it.
	''' </summary>
	Private Down As Boolean
	''' <summary>
	''' Set by MakeMovable and read by movePicto, Mdown and Mup; every movable picture shares this
	''' one panel, so a later call replaces it for all of them.
	''' </summary>
	Private ownerPnl As System.Windows.Forms.Panel
	Private Zooming As Boolean
	''' <summary>
	''' Anchor corner of the zoom frame, in picture coordinates, recorded by Mdown.
	''' </summary>
	Private Zlx, Zly As Integer

	Public Const CSIDL_TEMPLATES As Short = 21
	Public Const LVM_FIRST As Integer = &H1000 ' ListView messages
	Public Const LVM_SETIMAGELIST As Integer = (LVM_FIRST + 3)

	Declare Function GetPrivateProfileString Lib "kernel32"  Alias "GetPrivateProfileStringA"(ByVal lpApplicationName As String,ByVal lpKeyName As String,ByVal lpDefault As String,ByVal lpReturnedString As String,ByVal nSize As Integer,ByVal lpFileName As String) As Integer

	Declare Function WritePrivateProfileString Lib "kernel32"  Alias "WritePrivateProfileStringA"(ByVal lpApplicationName As String,ByVal lpKeyName As String,ByVal lpString As String,ByVal lpFileName As String) As Integer
	Declare Function SHGetSpecialFolderLocation Lib "shell32"  (ByVal hWndOwner As Integer,ByVal nFolder As Integer,ByRef ppidl As Integer) As Integer
	Declare Function SHGetPathFromIDList Lib "shell32"  Alias "SHGetPathFromIDListA"(ByVal pidl As Integer,ByVal pszPath As String) As Integer

	' API function declarations
	Declare Function SHGetFileInfo Lib "shell32.dll"  Alias "SHGetFileInfoA"(ByVal pszPath As String,ByVal dwFileAttributes As Integer,ByRef psfi As SHFILEINFO,ByVal cbFileInfo As Integer,ByVal uFlags As Integer) As Integer
	Declare Function GetKeyState Lib "user32" (ByVal nVirtKey As Integer) As Integer
	Declare Function DestroyIcon Lib "user32.dll" (ByVal hIcon As Integer) As Integer
	Declare Function SendMessage Lib "user32"  Alias "SendMessageA"(ByVal hWnd As IntPtr,ByVal wMsg As Integer,ByVal wParam As Integer,ByVal lParam As Integer) As Integer

	' Reads from the INI file
	Public Function ReadINI(ByRef section As String, ByRef Key As String, ByRef FileName As String) As String
		' The API writes the value and a terminating null into this 1024-character buffer, so at
		' most 1023 characters come back.
		Dim temp As New VB6.FixedLengthString(1024)

		GetPrivateProfileString(section, Key, "", temp.Value, 1024, FileName)
		' Keeps only the text before the first null; for a stored value abc, InStr finds the null
		' at 4 and Left returns 3 characters.
		ReadINI = VB.Left(temp.Value, InStr(temp.Value, Chr(0)) - 1)
	End Function
	' Writes to the INI file
	Public Sub WriteIni(ByRef section As String, ByRef Key As String, ByRef Str_Renamed As String, ByRef FileName As String)

		WritePrivateProfileString((section), (Key), (Str_Renamed), (FileName))

	End Sub
	''' <summary>
	''' Both forms are shown modally, so frmMain opens only after frmDialogs closes, and Main
	''' returns when frmMain closes.
	''' </summary>
	Sub Main()
        If GetPassword = PasswordKey Then
            INpwdkey = PasswordKey
            Run_SW = 0
        Else
            frmDialogs.DefInstance.ShowDialog()
        End If

        frmMain.DefInstance.ShowDialog()
    End Sub
    Public Function GetPassword() As String
        On Error GoTo err
        ' VB6.GetPath is the application's folder, so the INI is read beside the executable; any
        ' error jumps to err.
        GetPassword = ReadINI("Passwd", "Prompt", VB6.GetPath & "\SPVB7.ini")

        Exit Function
err:
        GetPassword = True
    End Function

    ''' <summary>
    ''' With R True each item's OwnerDraw is flipped; with R False the top level is forced on, but
    ''' submenus are always recursed with R True and so are flipped instead.
    ''' </summary>
    Public Sub AddMenuH(ByVal MenuItems As System.Windows.Forms.Menu.MenuItemCollection, Optional ByVal R As Boolean = True)
        For Each item As System.Windows.Forms.MenuItem In MenuItems
            If R = True Then item.OwnerDraw = Not item.OwnerDraw Else item.OwnerDraw = True
            If item.MenuItems.Count > 0 Then AddMenuH(item.MenuItems, True)
        Next
    End Sub

    ''' <summary>
    ''' Show True steps Opacity upward from 1 to the entered number, Show False steps downward from
    ''' it to 1; a non-numeric entry fails the implicit conversion to Integer.
    ''' </summary>
    Public Sub ShowForm(ByVal frm As Form, ByVal Show As Boolean)
        If frm Is Nothing Then Exit Sub
        Dim a, c, d, t As Integer

        If Show = True Then
            c = 1
            a = InputBox("Enter value")
            d = 1
        Else
            c = InputBox("Enter value")
            a = 1
            d = -1
        End If

        frm.Enabled = False
        frm.Opacity = c
        frm.Refresh()
        For t = c To a Step d
            ' Pumps messages so each opacity step can paint before the next one.
            Application.DoEvents()
            frm.Opacity = t
            frm.Refresh()

            frm.Text = frm.Opacity
        Next t
        frm.Enabled = True
        frm.Opacity = 100
        frm.Visible = Show
    End Sub

    ''' <summary>
    ''' Scales the picture to the panel width less 20 (or height less 20) with the image's
    ''' proportions: an 800x600 image in a 420-wide panel gives ratio 2 and a 400x300 picture.
    ''' movePicto then centers or clamps it against ownerPnl, not against Pnl.
    ''' </summary>
    Public Sub Fit(ByVal Pic As PictureBox, ByVal Pnl As Panel, Optional ByVal FitW As Boolean = True)
        Dim AspectRatio As Double

        Pic.SizeMode = PictureBoxSizeMode.StretchImage

        If FitW = True Then
            AspectRatio = Pic.Image.Width / (Pnl.Width - 20)

            Pic.Width = Pic.Image.Width / AspectRatio
            Pic.Height = Pic.Image.Height / AspectRatio
            movePicto(Pic, (Pnl.Width - Pic.Width) / 2, 0)
        Else
            AspectRatio = Pic.Image.Height / (Pnl.Height - 20)

            Pic.Width = Pic.Image.Width / AspectRatio
            Pic.Height = Pic.Image.Height / AspectRatio
            movePicto(Pic, 0, (Pnl.Height - Pic.Height) / 2)
        End If

    End Sub
    ''' <summary>
    ''' Non-empty captions are first copied to tooltips, so hiding clears Text while the tooltip
    ''' keeps it, and a later call with hide_Text False restores Text from the tooltip.
    ''' </summary>
    Public Sub SetButtonTips(ByVal T As ToolBar, Optional ByVal hide_Text As Boolean = True)
        Dim Tb As ToolBarButton
        For Each Tb In T.Buttons
            If Tb.Text <> "" Then Tb.ToolTipText = Tb.Text
            If hide_Text = True Then Tb.Text = "" Else Tb.Text = Tb.ToolTipText
        Next
    End Sub
    ''' <summary>
    ''' The branch is chosen by the image's own size against the panel: a larger image follows
    ''' FitBig, a smaller one FitSmall. Not fitting means natural size via AutoSize, centered.
    ''' Border_Size above 1 divides both sides, so 2 turns 400x300 into 200x150 before recentering.
    ''' </summary>
    Public Sub Pic2Pic(ByVal Pic As PictureBox, ByVal Pnl As Panel, Optional ByVal FitSmall As Boolean = True, Optional ByVal FitBig As Boolean = True, Optional ByVal Border_Size As Double = 0)
        If Pic.Image Is Nothing Then Exit Sub
        Dim iMP As New imageposition

        If isBigger(Pic, Pnl, True) Then
            If FitBig = True Then
                iMP.SetPosition(Pnl, Pic)
            Else
                Pic.SizeMode = PictureBoxSizeMode.AutoSize
                Move2Center(Pic, Pnl)
            End If
        Else
            If FitSmall = True Then
                iMP.SetPosition(Pnl, Pic)
            Else
                Pic.SizeMode = PictureBoxSizeMode.AutoSize
                Move2Center(Pic, Pnl)
            End If
        End If

        If Border_Size > 1 Then
            Pic.Width /= Border_Size
            Pic.Height /= Border_Size
            Move2Center(Pic, Pnl)
        End If

    End Sub
    ''' <summary>
    ''' The gradient runs diagonally from the top-left to (W, H), light to dark; the Single
    ''' arguments are rounded to Integer for Point.
    ''' </summary>
    Public Function GetBrush(ByVal W As Single, ByVal H As Single) As System.Drawing.Brush
        Return New Drawing2D.LinearGradientBrush(New Point(0, 0), New Point(W, H), SystemColors.ControlLight, SystemColors.ControlDark)
    End Function
    ''' <summary>
    ''' True when either dimension exceeds the panel; compare_Image True measures the image's pixel
    ''' size, otherwise the control's current size.
    ''' </summary>
    Public Function isBigger(ByVal pic As PictureBox, ByVal pnl As Panel, ByVal compare_Image As Boolean) As Boolean
        If compare_Image = True Then
            If pic.Image.Width > pnl.Width Or pic.Image.Height > pnl.Height Then Return True Else Return False
        Else
            If pic.Width > pnl.Width Or pic.Height > pnl.Height Then Return True Else Return False
        End If
    End Function

    ''' <summary>
    ''' Arguments are late-bound and need Width, Height, Left and Top, but SetCur then requires a
    ''' PictureBox and a Panel. Inborder pins oversized content at the top-left: a 500-wide picture
    ''' in a 300-wide panel gives X = -100, clamped to 0.
    ''' </summary>
    Public Sub Move2Center(ByVal Pic1 As Object, ByVal Pic2 As Object, Optional ByVal Inborder As Boolean = True)
        ' Assigning the Double quotient to Integer rounds half to even, so (300 - 101) / 2 = 99.5
        ' becomes 100.
        Dim X As Integer = (Pic2.Width - Pic1.Width) / 2
        Dim Y As Integer = (Pic2.Height - Pic1.Height) / 2

        If Inborder = True Then
            If X < 0 Then X = 0
            If Y < 0 Then Y = 0
        End If

        Pic1.Left = X
        Pic1.Top = Y

        SetCur(Pic1, Pic2)

    End Sub
    ''' <summary>
    ''' The h.cur cursor marks a picture larger than its panel, which Mdown lets the user drag.
    ''' </summary>
    Public Sub SetCur(ByVal pic As PictureBox, ByVal pnl As Panel)
        If Not isBigger(pic, pnl, False) Then pic.Cursor = Cursors.Default Else Set_Cur(pic, "h.cur")
    End Sub
    ''' <summary>
    ''' A trailing backslash is dropped first, so both C:\a\b and C:\a\b\ give b; any error returns
    ''' an empty result.
    ''' </summary>
    Public Function GetSlash(ByVal Txt As String) As String
        Dim T As String
        Try
            If Microsoft.VisualBasic.Right(Txt, 1) = "\" Then Txt = Microsoft.VisualBasic.Left(Txt, Len(Txt) - 1)
            Dim Parts() As String = Split(Txt, "\", -1, CompareMethod.Text)
            T = Parts(Parts.Length - 1)
        Catch
            GetSlash = ""
            Exit Function
        End Try
        Return T
    End Function
    ''' <summary>
    ''' C:\a\b\ becomes C:\a\b, the loop rebuilds C:\a\ and Left drops the last backslash, giving
    ''' C:\a. Input without a backslash makes Left's length -1, which throws and is caught.
    ''' </summary>
    Public Function GetBeforeSlash(ByVal Txt As String) As String
        Dim T() As String, X As Integer
        Dim Tt As String = ""
        Try
            If Microsoft.VisualBasic.Right(Txt, 1) = "\" Then Txt = Microsoft.VisualBasic.Left(Txt, Len(Txt) - 1)
            T = Split(Txt, "\", -1, CompareMethod.Text)
            For X = 0 To T.Length - 2
                Tt &= T(X) & "\"
            Next
            Return Microsoft.VisualBasic.Left(Tt, Len(Tt) - 1)
        Catch
            Return ""
        End Try
    End Function

    Public Sub MakeMovable(ByVal pic As PictureBox, ByVal pnl As Panel)
        ownerPnl = pnl
        AddHandler pic.MouseDown, AddressOf Mdown
        AddHandler pic.MouseMove, AddressOf Mmove
        AddHandler pic.MouseUp, AddressOf Mup
    End Sub
    Private Sub Mdown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        ' Shift's state is negative (high bit set) while it is down. A picture that fits, or Shift
        ' held down, starts a zoom frame instead of a drag.
        If Not isBigger(sender, ownerPnl, False) Or GetKeyState(Keys.ShiftKey) < 0 Then
            Zooming = True
            Set_Cur(sender, "Zoom.cur")
            Zlx = e.X
            Zly = e.Y
        Else
            ' Only the left button starts a drag.
            If e.Button <> System.Windows.Forms.MouseButtons.Left Or Not isBigger(sender, ownerPnl, False) Then Exit Sub
            Set_Cur(sender, "h2.cur")
            Down = True
            LX = e.X
            LY = e.Y
        End If

    End Sub
    Private Sub Mup(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        If Zooming = True Then

            Dim R As New Rectangle
            R = GetR(e)
            ' The zoom frame ends with the button, so the next press can drag again.
            Zooming = False
        Else
            ' Restores the hand cursor only if the picture can still be panned.
            If isBigger(sender, ownerPnl, False) Then Set_Cur(sender, "h.cur") Else sender.Cursor = Cursors.Default
            Down = False
        End If
    End Sub
    ''' <summary>
    ''' Normalizes the frame so width and height are never negative: anchor (50,40) with the cursor
    ''' at (20,90) gives X 20, W 30, Y 40, H 50.
    ''' </summary>
    Private Function GetR(ByVal e As System.Windows.Forms.MouseEventArgs) As Rectangle
        Dim X, Y, W, H As Single

        If e.X >= Zlx Then
            X = Zlx
            W = e.X - Zlx
        Else
            X = e.X
            W = Zlx - e.X
        End If

        If e.Y >= Zly Then
            Y = Zly
            H = e.Y - Zly
        Else
            Y = e.Y
            H = Zly - e.Y
        End If

        Return New Rectangle(X, Y, W, H)
    End Function
    Private Sub Mmove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        If Zooming = True Then
            Down = False
            Dim Graphics As Drawing.Graphics = sender.CreateGraphics()
            Dim P As New Pen(Color.Black, 1)
            Dim R As Rectangle = GetR(e)
            ' Repainting erases the previous frame before the new one is drawn.
            sender.Refresh()
            Graphics.DrawRectangle(P, R)
            ' A white dash-dot pass over the black line keeps the frame visible on both light and
            ' dark images.
            P.Color = Color.White
            P.Width = 1.2
            P.DashStyle = Drawing2D.DashStyle.DashDot
            Graphics.DrawRectangle(P, R)
            Graphics.Dispose()
            P.Dispose()
        Else
            If Down = True Then
                ' e.X is relative to the picture, so the offset is new Left: Left -100, LX 30, e.X
                ' 50 gives -80.
                Dim Dx As Integer = sender.left + e.X - LX
                Dim Dy As Integer = sender.top + e.Y - LY
                movePicto(sender, Dx, Dy)
            End If
        End If
    End Sub

    ''' <summary>
    ''' On each axis an oversized picture accepts a position only if it still covers the panel edge
    ''' to edge, otherwise it is pinned; a smaller one is centered. Panel 300, picture 500: NewX
    ''' -100 is kept, -250 becomes -200, and 20 becomes 0.
    ''' </summary>
    Public Sub movePicto(ByVal pic As PictureBox, ByVal NewX As Single, ByVal NewY As Single)
        'Move picture
        If pic.Width > ownerPnl.Width Then
            If NewX + pic.Width > ownerPnl.Width And NewX < 0 Then
                pic.Left = NewX
            ElseIf NewX < 0 Then
                pic.Left = ownerPnl.Width - pic.Width
            Else
                pic.Left = 0
            End If
        Else
            pic.Left = (ownerPnl.Width - pic.Width) / 2
        End If

        If pic.Height > ownerPnl.Height Then
            If NewY + pic.Height > ownerPnl.Height And NewY < 0 Then
                pic.Top = NewY
            ElseIf NewY < 0 Then
                pic.Top = ownerPnl.Height - pic.Height
            Else
                pic.Top = 0
            End If
        Else
            pic.Top = (ownerPnl.Height - pic.Height) / 2
        End If
    End Sub

    Public Sub Set_Cur(ByVal obj As Object, ByVal Res As String)
        ' Cursor files are looked up in the assembly manifest under the DirF. prefix.
        Dim cur As New Cursor(GetEmbeddedResource("DirF." & Res))
        obj.Cursor = cur
    End Sub
    ''' <summary>
    ''' GetManifestResourceStream matches the full case-sensitive manifest name and returns Nothing
    ''' when it is absent.
    ''' </summary>
    Public Function GetEmbeddedResource(ByVal strname As String) As System.IO.Stream
        Return System.Reflection.Assembly.GetExecutingAssembly.GetManifestResourceStream(strname)
    End Function

End Module
