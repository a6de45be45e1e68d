' Draws a skinned window frame inside a control and drives its close, maximize, restore and
' minimize buttons. SetFramePos lays out the frame images, header and buttons on load and on every
' paint, so the frame follows the client size. SethWndRgn cuts the host form into a rounded
' outline built from one-pixel rows and starts TimerTheme, which polls the cursor and swaps each
' button between its normal and hover images. A press stops the timer and shows a pressed image
' taken from another picture box. The release restarts the timer, waits briefly with Timeout, then
' acts on the form found by FindForm.
Option Strict Off
Option Explicit On 
Public Class Theme

    Public Sub New()
        MyBase.New()

        ' 该调用是 Windows 窗体设计器所必需的。
        InitializeComponent()

    End Sub

    Private Declare Function CreateRectRgn Lib "gdi32" (ByVal X1 As Integer, ByVal Y1 As Integer, ByVal X2 As Integer, ByVal Y2 As Integer) As Integer
    Private Declare Function CombineRgn Lib "gdi32" (ByVal hDestRgn As Integer, ByVal hSrcRgn1 As Integer, ByVal hSrcRgn2 As Integer, ByVal nCombineMode As Integer) As Integer
    Private Declare Function SetWindowRgn Lib "user32" (ByVal hWnd As Integer, ByVal hRgn As Integer, ByVal bRedraw As Boolean) As Integer
    Private Declare Function SendMessage Lib "user32" Alias "SendMessageA" (ByVal hWnd As Integer, ByVal wMsg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As Integer
    Private Declare Function ReleaseCapture Lib "user32" () As Integer
    Private Declare Function WindowFromPoint Lib "user32" (ByVal xPoint As Integer, ByVal yPoint As Integer) As Integer
    ''' <summary>
    ''' GetCursorPos fills the POINTAPI in place with the cursor position in screen coordinates,
    ''' which is the form WindowFromPoint expects.
    ''' </summary>
    Private Declare Function GetCursorPos Lib "user32" (ByRef lpPoint As POINTAPI) As Integer
    Private Declare Function SetWindowPos Lib "user32" (ByVal hWnd As Integer, ByVal hWndInsertAfter As Integer, ByVal x As Integer, ByRef y As Object, ByVal cx As Integer, ByVal cy As Integer, ByVal wFlags As Integer) As Integer
    Private Declare Function DeleteObject Lib "gdi32" (ByVal hObject As Integer) As Integer
    ''' <summary>
    ''' Matches the Win32 POINT layout: two 32-bit integers, x then y.
    ''' </summary>
    Private Structure POINTAPI
        Dim x As Integer
        Dim y As Integer
    End Structure

    ''' <summary>
    ''' Raised from the MaxButton and MinButton setters after the button image has been changed,
    ''' whether or not the value actually differed.
    ''' </summary>
    Public Event MaxButtonChange()
    Public Event MinButtonChange()
    ''' <summary>
    ''' When False, the matching button ignores presses and the hover timer leaves its disabled
    ''' image in place.
    ''' </summary>
    Dim m_MaxButton As Boolean = True
    Dim m_MinButton As Boolean = True

    ''' <summary>
    ''' Bounds of the form saved just before maximizing, put back by the restore button.
    ''' </summary>
    Dim hWidth As Integer
    Dim hTop As Integer
    Dim hLeft As Integer
    Dim hHeight As Integer
    ''' <summary>
    ''' True while the form is maximized by this control; it stops a second maximize from
    ''' overwriting the saved bounds and stops a restore when nothing was saved.
    ''' </summary>
    Dim SetMaxRes As Boolean

    ''' <summary>
    ''' Laying out again on every paint keeps the frame pieces matched to the current client size
    ''' after a resize.
    ''' </summary>
    Private Sub Theme_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        SetFramePos()
    End Sub

    Private Sub Theme_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SetFramePos()
    End Sub

    ''' <summary>
    ''' Places the frame pieces from the client size. Order matters: ImageBox1's width is set before
    ''' ImageBox2 and the header read it.
    ''' </summary>
    Private Sub SetFramePos()

        Dim areaW As Integer
        Dim areaH As Integer
        areaW = Me.ClientRectangle.Width
        areaH = Me.ClientRectangle.Height
        'top left
        ImageBox0.Left = 0
        ImageBox0.Top = 0
        'top center
        ImageBox1.Left = ImageBox0.Width
        ImageBox1.Top = 0
        ' With areaW = 500 and ImageBox2.Width = 20, ImageBox1 is 480 wide and ImageBox2 starts at
        ' 480, flush with the right edge.
        ImageBox1.Width = areaW - ImageBox2.Width
        'top right
        ImageBox2.Left = ImageBox1.Width
        ImageBox2.Top = 0

        'center left
        ImageBox3.Left = 0
        ImageBox3.Top = ImageBox0.Height
        ' Side pieces stretch with the height; for areaH = 400 this one is 337 tall.
        ImageBox3.Height = areaH - 63
        'bottom left
        ImageBox4.Left = 0
        ' Bottom pieces are anchored to the bottom edge by their own heights, so they move when
        ' the control grows.
        ImageBox4.Top = areaH - ImageBox4.Height
        'bottom Center
        ImageBox5.Left = ImageBox4.Width
        ImageBox5.Top = areaH - ImageBox5.Height
        ImageBox5.Width = areaW - 31 + 1
        'bottom right
        ImageBox6.Left = areaW - ImageBox6.Width
        ImageBox6.Top = areaH - ImageBox6.Height
        'center right
        ImageBox7.Left = areaW - ImageBox7.Width
        ImageBox7.Top = ImageBox2.Height
        ImageBox7.Height = areaH - 57 + 1

        'Header
        HeaderControl.Top = 0
        HeaderControl.Left = ImageBox1.Left
        ' The header spans the top strip less 10 pixels and shows the control's Text, refreshed on
        ' each layout.
        HeaderControl.Width = ImageBox1.Width - 10
        HeaderControl.HeadLabel.Width = HeaderControl.Width
        HeaderControl.HeadLabel.Text = Text
        'Max and Min button
        PictureBox0.Left = areaW - 41
        PictureBox0.Top = 8

        PictureBox1.Left = areaW - 70
        PictureBox1.Top = 10

        PictureBox2.Left = areaW - 70
        PictureBox2.Top = 10

        PictureBox3.Left = areaW - 95
        PictureBox3.Top = 10

    End Sub

    ''' <summary>
    ''' Builds the form's outline as a union of one-pixel-high rectangles, row by row from the top,
    ''' using the form's outer Width and Height at the time of the call. Combine mode 2 is RGN_OR.
    ''' Right and bottom edges are exclusive, so CreateRectRgn(x1, y, x2, y + 1) is exactly row y
    ''' from x1 to x2 - 1.
    ''' </summary>
    Public Sub SethWndRgn(ByRef Frm As Form)

        Dim i, leg, rgn2, rgn1 As Integer
        Dim w, h As Integer
        w = Frm.Width
        h = Frm.Height
        ' Rows 0 to 12 cover only a tab at the right end. For w = 400, row 0 runs from x 300 to
        ' 389 and row 12 from 275 to 399; the rest of those rows is cut away.
        rgn1 = CreateRectRgn(w - 100, 0, w - 9, 1)
        rgn2 = CreateRectRgn(w - 104, 1, w - 6, 2)
        CombineRgn(rgn1, rgn1, rgn2, 2)
        ' Each temporary strip is deleted once merged, because CombineRgn has already written its
        ' shape into rgn1.
        DeleteObject(rgn2)

        rgn2 = CreateRectRgn(w - 106, 2, w - 4, 3)
        CombineRgn(rgn1, rgn1, rgn2, 2)
        DeleteObject(rgn2)

        rgn2 = CreateRectRgn(w - 108, 3, w - 3, 4)
        CombineRgn(rgn1, rgn1, rgn2, 2)
        DeleteObject(rgn2)

        rgn2 = CreateRectRgn(w - 109, 4, w - 2, 5)
        CombineRgn(rgn1, rgn1, rgn2, 2)
        DeleteObject(rgn2)

        rgn2 = CreateRectRgn(w - 110, 5, w - 2, 6)
        CombineRgn(rgn1, rgn1, rgn2, 2)
        DeleteObject(rgn2)

        rgn2 = CreateRectRgn(w - 111, 6, w - 1, 7)
        CombineRgn(rgn1, rgn1, rgn2, 2)
        DeleteObject(rgn2)

        rgn2 = CreateRectRgn(w - 112, 7, w - 1, 8)
        CombineRgn(rgn1, rgn1, rgn2, 2)
        DeleteObject(rgn2)

        rgn2 = CreateRectRgn((w - 114), 8, w, 9)
        CombineRgn(rgn1, rgn1, rgn2, 2)
        DeleteObject(rgn2)

        rgn2 = CreateRectRgn(w - 116, 9, w, 10)
        CombineRgn(rgn1, rgn1, rgn2, 2)
        DeleteObject(rgn2)

        rgn2 = CreateRectRgn(w - 118, 10, w, 11)
        CombineRgn(rgn1, rgn1, rgn2, 2)
        DeleteObject(rgn2)

        rgn2 = CreateRectRgn(w - 121, 11, w, 12)
        CombineRgn(rgn1, rgn1, rgn2, 2)
        DeleteObject(rgn2)

        rgn2 = CreateRectRgn(w - 125, 12, w, 13)
        CombineRgn(rgn1, rgn1, rgn2, 2)
        DeleteObject(rgn2)

        ' From row 13 the body spans nearly the full width; the shrinking left offsets 7, 5, 3, 2,
        ' 1 round the upper-left corner.
        rgn2 = CreateRectRgn(7, 13, w, 14)
        CombineRgn(rgn1, rgn1, rgn2, 2)
        DeleteObject(rgn2)

        rgn2 = CreateRectRgn(5, 14, w, 15)
        CombineRgn(rgn1, rgn1, rgn2, 2)
        DeleteObject(rgn2)

        rgn2 = CreateRectRgn(3, 15, w, 16)
        CombineRgn(rgn1, rgn1, rgn2, 2)
        DeleteObject(rgn2)

        rgn2 = CreateRectRgn(2, 16, w, 17)
        CombineRgn(rgn1, rgn1, rgn2, 2)
        DeleteObject(rgn2)

        rgn2 = CreateRectRgn(1, 17, w, 18)
        CombineRgn(rgn1, rgn1, rgn2, 2)
        DeleteObject(rgn2)

        rgn2 = CreateRectRgn(1, 18, w, 19)
        CombineRgn(rgn1, rgn1, rgn2, 2)
        ' Row 18's strip is not deleted here; the first pass of the loop frees it.
        leg = 19

        ' Middle rows from 19 to h - 18 are full width. If h is below 37 the loop does not run,
        ' and the DeleteObject after it frees row 18's strip instead.
        For i = leg To h - 18
            DeleteObject(rgn2)
            rgn2 = CreateRectRgn(0, i, w, i + 1)
            CombineRgn(rgn1, rgn1, rgn2, 2)
        Next i

        DeleteObject(rgn2)

        ' Bottom rows step in from both sides to round the lower corners; the last row, h - 1,
        ' runs from x 12 to w - 10.
        rgn2 = CreateRectRgn(1, h - 17, w, h - 16)
        CombineRgn(rgn1, rgn1, rgn2, 2)
        DeleteObject(rgn2)

        rgn2 = CreateRectRgn(2, h - 16, w, h - 15)
        CombineRgn(rgn1, rgn1, rgn2, 2)
        DeleteObject(rgn2)

        rgn2 = CreateRectRgn(3, h - 15, w, h - 14)
        CombineRgn(rgn1, rgn1, rgn2, 2)
        DeleteObject(rgn2)

        rgn2 = CreateRectRgn(4, h - 14, w, h - 13)
        CombineRgn(rgn1, rgn1, rgn2, 2)
        DeleteObject(rgn2)

        rgn2 = CreateRectRgn(5, h - 13, w, h - 12)
        CombineRgn(rgn1, rgn1, rgn2, 2)
        DeleteObject(rgn2)

        rgn2 = CreateRectRgn(6, h - 12, w, h - 11)
        CombineRgn(rgn1, rgn1, rgn2, 2)
        DeleteObject(rgn2)

        rgn2 = CreateRectRgn(7, h - 11, w, h - 10)
        CombineRgn(rgn1, rgn1, rgn2, 2)
        DeleteObject(rgn2)

        rgn2 = CreateRectRgn(7, h - 10, w, h - 9)
        CombineRgn(rgn1, rgn1, rgn2, 2)
        DeleteObject(rgn2)

        rgn2 = CreateRectRgn(7, h - 9, w, h - 8)
        CombineRgn(rgn1, rgn1, rgn2, 2)
        DeleteObject(rgn2)

        rgn2 = CreateRectRgn(7, h - 8, w - 1, h - 7)
        CombineRgn(rgn1, rgn1, rgn2, 2)
        DeleteObject(rgn2)

        rgn2 = CreateRectRgn(7, h - 7, w - 1, h - 6)
        CombineRgn(rgn1, rgn1, rgn2, 2)
        DeleteObject(rgn2)

        rgn2 = CreateRectRgn(7, h - 6, w - 2, h - 5)
        CombineRgn(rgn1, rgn1, rgn2, 2)
        DeleteObject(rgn2)

        rgn2 = CreateRectRgn(8, h - 5, w - 2, h - 4)
        CombineRgn(rgn1, rgn1, rgn2, 2)
        DeleteObject(rgn2)

        rgn2 = CreateRectRgn(9, h - 4, w - 3, h - 3)
        CombineRgn(rgn1, rgn1, rgn2, 2)
        DeleteObject(rgn2)

        rgn2 = CreateRectRgn(10, h - 3, w - 4, h - 2)
        CombineRgn(rgn1, rgn1, rgn2, 2)
        DeleteObject(rgn2)

        rgn2 = CreateRectRgn(11, h - 2, w - 6, h - 1)
        CombineRgn(rgn1, rgn1, rgn2, 2)
        DeleteObject(rgn2)

        rgn2 = CreateRectRgn(12, h - 1, w - 9, h - 0)
        CombineRgn(rgn1, rgn1, rgn2, 2)
        DeleteObject(rgn2)

        rgn2 = CreateRectRgn(0, h - 0, w, h)
        CombineRgn(rgn1, rgn1, rgn2, 2)
        DeleteObject(rgn2)

        ' The shape goes to the form it was measured from. Once set, the region belongs to the
        ' system, so it is freed here only when SetWindowRgn fails. Turns the hover timer on;
        ' until this call or a button release, no hover images are shown.
        If SetWindowRgn(Frm.Handle.ToInt32, rgn1, True) = 0 Then DeleteObject(rgn1)
        TimerTheme.Enabled = True
    End Sub


    ''' <summary>
    ''' The setter applies the image at once, because the hover timer stops updating PictureBox1
    ''' while the button is off.
    ''' </summary>
    Public Property MaxButton() As Boolean
        Get
            MaxButton = m_MaxButton
        End Get
        Set(ByVal Value As Boolean)
            m_MaxButton = Value
            If m_MaxButton = False Then
                PictureBox1.Image = PictureBox54.Image
            Else
                PictureBox1.Image = PictureBox51.Image
            End If
            RaiseEvent MaxButtonChange()
        End Set
    End Property
    ''' <summary>
    ''' Same scheme as MaxButton, for PictureBox3; the timer leaves PictureBox3 alone while this is
    ''' False.
    ''' </summary>
    Public Property MinButton() As Boolean
        Get
            MinButton = m_MinButton
        End Get
        Set(ByVal Value As Boolean)
            m_MinButton = Value
            If m_MinButton = False Then
                PictureBox3.Image = PictureBox74.Image
            Else
                PictureBox3.Image = PictureBox71.Image
            End If
            RaiseEvent MinButtonChange()
        End Set
    End Property
    '****************Button function********************

    Private Sub PictureBox0_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox0.MouseDown
        ' Stopping the timer keeps the next tick from replacing the pressed image with a hover or
        ' normal image.
        TimerTheme.Enabled = False
        PictureBox0.Image = PictureBox42.Image
    End Sub
    Private Sub PictureBox1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseDown
        ' A disabled maximize button ignores the press and keeps its disabled image.
        If m_MaxButton = True Then
            TimerTheme.Enabled = False
            PictureBox1.Image = PictureBox52.Image
        End If
    End Sub
    Private Sub PictureBox2_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox2.MouseDown
        TimerTheme.Enabled = False
        PictureBox2.Image = PictureBox62.Image
    End Sub
    Private Sub PictureBox3_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox3.MouseDown
        If m_MinButton = True Then
            TimerTheme.Enabled = False
            PictureBox3.Image = PictureBox72.Image
        End If
    End Sub

    ''' <summary>
    ''' Restarts hover tracking and lets messages run for about 0.1 seconds so the button redraws
    ''' before the hosting form closes.
    ''' </summary>
    Private Sub PictureBox0_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox0.MouseUp
        TimerTheme.Enabled = True
        Timeout(0.1)
        Me.FindForm().Close()
    End Sub

    Private Sub PictureBox1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseUp
        ' A disabled button also ignores the release, so the timer stays as it was.
        If m_MaxButton = True Then
            TimerTheme.Enabled = True
            Timeout(0.1)
            Dim Frm As Form
            Frm = Me.FindForm
            ' Saves the current bounds once, swaps in the restore button and fills the primary
            ' screen's full bounds; a further release while maximized does nothing.
            If SetMaxRes = False Then
                SetMaxRes = True
                hTop = Frm.Top
                hLeft = Frm.Left
                hWidth = Frm.Width
                hHeight = Frm.Height
                PictureBox1.Visible = False
                PictureBox2.Visible = True
                Frm.SetBounds(0, 0, System.Windows.Forms.Screen.PrimaryScreen.Bounds.Width, System.Windows.Forms.Screen.PrimaryScreen.Bounds.Height)
            End If
            Frm = Nothing
        End If
    End Sub
    Private Sub PictureBox2_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox2.MouseUp
        TimerTheme.Enabled = True
        Timeout(0.1)
        Dim Frm As Form
        Frm = Me.FindForm
        ' Restores only after a maximize has saved bounds; otherwise nothing happens apart from
        ' the timer restart and wait.
        If SetMaxRes = True Then
            SetMaxRes = False
            PictureBox1.Visible = True
            PictureBox2.Visible = False
            Frm.SetBounds(hLeft, hTop, hWidth, hHeight)
        End If
        Frm = Nothing

    End Sub

    Private Sub PictureBox3_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox3.MouseUp
        ' The minimize release waits like the other buttons, then minimizes the hosting form only
        ' while the button is enabled.
        If m_MinButton = True Then
            TimerTheme.Enabled = True
            Timeout(0.1)
            Me.FindForm().WindowState = FormWindowState.Minimized
        End If
    End Sub

    ''' <summary>
    ''' Waits Interval seconds while messages (and the hover timer) go on.
    ''' </summary>
    Public Sub Timeout(ByRef Interval As Single)
        ' Busy-waits on the clock, pumping messages on each pass so timer ticks, paints and input
        ' keep running. An Interval of 0.1 waits about 100 ms, and zero or a negative value
        ' returns at once.
        Dim Until As Date = Now.AddSeconds(Interval)
        Do While Now < Until
            Application.DoEvents()
        Loop
    End Sub

    ''' <summary>
    ''' Polls instead of relying on mouse-enter events. WindowFromPoint returns the child window
    ''' under the cursor, so a button shows its hover image only while the cursor is directly over
    ''' it, and its normal image otherwise.
    ''' </summary>
    Private Sub TimerTheme_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TimerTheme.Tick
        Dim MousePosition As POINTAPI
        GetCursorPos(MousePosition)
        If WindowFromPoint(MousePosition.x, MousePosition.y) = PictureBox0.Handle.ToInt32 Then
            PictureBox0.Image = PictureBox43.Image
        Else
            PictureBox0.Image = PictureBox41.Image
        End If

        ' Disabled buttons are skipped so their disabled image stays.
        If m_MaxButton = True Then
            If WindowFromPoint(MousePosition.x, MousePosition.y) = PictureBox1.Handle.ToInt32 Then
                PictureBox1.Image = PictureBox53.Image
            Else
                PictureBox1.Image = PictureBox51.Image
            End If
        End If

        ' The restore button is updated on every tick, even while it is hidden.
        If WindowFromPoint(MousePosition.x, MousePosition.y) = PictureBox2.Handle.ToInt32 Then
            PictureBox2.Image = PictureBox63.Image
        Else
            PictureBox2.Image = PictureBox61.Image
        End If

        If m_MinButton = True Then
            If WindowFromPoint(MousePosition.x, MousePosition.y) = PictureBox3.Handle.ToInt32 Then
                PictureBox3.Image = PictureBox73.Image
            Else
                PictureBox3.Image = PictureBox71.Image
            End If
        End If
    End Sub


End Class
