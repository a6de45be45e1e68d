Imports System.ComponentModel
Imports System.Windows.Forms
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Drawing.Text
Imports System.Runtime.InteropServices

''' <summary>
''' A button control that paints itself completely in OnPaint: a vertical two-color gradient
''' background, a one-pixel border, an optional image and the caption, each chosen by the current
''' mouse state. The mouse overrides update that state and force an immediate repaint. The color and
''' font properties only store a value and call Invalidate, so their effect appears on the next
''' paint.
''' </summary>
Public Class MyButton

    ''' <summary>
    ''' Selects the paint look. MouseHover and MouseDown use the hover or pressed gradient with the
    ''' focus border, MouseLeave uses the normal gradient with the plain border, and MouseUp depends
    ''' on the state before it.
    ''' </summary>
    Private Enum MouseState
        MouseHover
        MouseDown
        MouseLeave
        MouseUp
    End Enum
    ''' <summary>
    ''' Current state. It starts as MouseUp, and _OldMouseState also starts as MouseUp, so the first
    ''' paint draws the normal look.
    ''' </summary>
    Private _MouseState As MouseState = MouseState.MouseUp
    ''' <summary>
    ''' State before the most recent mouse event; only the MouseUp branch of OnPaint reads it.
    ''' </summary>
    Private _OldMouseState As MouseState = MouseState.MouseUp
    ''' <summary>
    ''' Both normal gradient ends default to the system "Control" color, so an unconfigured button
    ''' shows a flat background.
    ''' </summary>
    Private _FillColor1 As Color = Color.FromName("Control")
    Private _FillColor2 As Color = Color.FromName("Control")
    Private _HoverColor1 As Color = Color.SkyBlue
    Private _HoverColor2 As Color = Color.Azure
    Private _ClickColor1 As Color = Color.Azure
    Private _ClickColor2 As Color = Color.SkyBlue
    Private _BorderColor1 As Color = Color.Black
    Private _BorderColor2 As Color = Color.Blue
    ''' <summary>
    ''' Caption color in the hover and pressed looks; the normal look draws the caption with
    ''' ForeColor instead.
    ''' </summary>
    Private _FontColor2 As Color = Color.Black
    ''' <summary>
    ''' Backing store for the Font override; every measurement and DrawString call in OnPaint uses
    ''' this font.
    ''' </summary>
    Private _Font As Font = New Font("Verdana", 9)

    Public Sub New()
        MyBase.New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Top color of the normal (not hovered, not pressed) gradient. Like every setter here,
    ''' assigning it only queues a repaint through Invalidate.
    ''' </summary>
    Public Property NormalColor1() As Color
        Get
            Return _FillColor1
        End Get
        Set(ByVal Value As Color)
            _FillColor1 = Value
            Invalidate()
        End Set
    End Property
    Public Property NormalColor2() As Color
        Get
            Return _FillColor2
        End Get
        Set(ByVal Value As Color)
            _FillColor2 = Value
            Invalidate()
        End Set
    End Property
    Public Property HoverColor1() As Color
        Get
            Return _HoverColor1
        End Get
        Set(ByVal Value As Color)
            _HoverColor1 = Value
            Invalidate()
        End Set
    End Property
    Public Property HoverColor2() As Color
        Get
            Return _HoverColor2
        End Get
        Set(ByVal Value As Color)
            _HoverColor2 = Value
            Invalidate()
        End Set
    End Property
    ''' <summary>
    ''' Top color of the pressed gradient, stored in _ClickColor1.
    ''' </summary>
    Public Property DownColor1() As Color
        Get
            Return _ClickColor1
        End Get
        Set(ByVal Value As Color)
            _ClickColor1 = Value
            Invalidate()
        End Set
    End Property
    Public Property DownColor2() As Color
        Get
            Return _ClickColor2
        End Get
        Set(ByVal Value As Color)
            _ClickColor2 = Value
            Invalidate()
        End Set
    End Property
    ''' <summary>
    ''' Border drawn in the normal look; BorderFocusColor is used instead while hovered or pressed.
    ''' </summary>
    Public Property BorderColor() As Color
        Get
            Return _BorderColor1
        End Get
        Set(ByVal Value As Color)
            _BorderColor1 = Value
            Invalidate()
        End Set
    End Property
    Public Property BorderFocusColor() As Color
        Get
            Return _BorderColor2
        End Get
        Set(ByVal Value As Color)
            _BorderColor2 = Value
            Invalidate()
        End Set
    End Property
    Public Property FontHoverColor() As Color
        Get
            Return _FontColor2
        End Get
        Set(ByVal Value As Color)
            _FontColor2 = Value
            Invalidate()
        End Set
    End Property
    ''' <summary>
    ''' Overrides the inherited Font so that reads and writes go to _Font and trigger a repaint.
    ''' </summary>
    Public Overrides Property Font() As Font
        Get
            Return _Font
        End Get
        Set(ByVal Value As Font)
            _Font = Value
            Invalidate()
        End Set
    End Property

    ''' <summary>
    ''' Builds all brushes first, then computes the caption position (X, Y) from TextAlign and the
    ''' image position (X2, Y2) from ImageAlign. It then picks one look from _MouseState and draws
    ''' fill, border, image and text in that order, so the caption ends up on top. Visual Basic
    ''' names are case-insensitive, so X and Y below are the same variables as x and y declared
    ''' here.
    ''' </summary>
    Protected Overrides Sub OnPaint(ByVal pevent As System.Windows.Forms.PaintEventArgs)
        Dim x As Integer = 0
        Dim y As Integer = 0
        Dim X2 As Integer = 0
        Dim Y2 As Integer = 0
        Dim gradientBrush As Brush
        Dim downgraphicsBrush As Brush
        Dim upgraphicsBrush As Brush
        Dim leavegraphicsBrush As Brush
        Dim fontBrush As Brush
        Dim stringSize As New SizeF


        Dim stringFormat As New StringFormat(StringFormatFlags.NoWrap)
        ' Every gradient runs vertically from the top edge (0,0) to the bottom (0,Height), so
        ' color 1 is at the top and color 2 at the bottom.
        gradientBrush = New LinearGradientBrush(New Point(0, 0), _
                                            New Point(0, Height), _
                                            _HoverColor1, _
                                            _HoverColor2)

        upgraphicsBrush = New LinearGradientBrush(New Point(0, 0), _
                                         New Point(0, Height), _
                                         _FillColor1, _
                                         _FillColor2)


        ' Both ends are ForeColor, so this acts as a solid brush; it colors the caption in the
        ' normal look.
        leavegraphicsBrush = New LinearGradientBrush(New Point(0, 0), _
                                       New Point(0, Height), _
                                       ForeColor, _
                                       ForeColor)

        fontBrush = New LinearGradientBrush(New Point(0, 0), _
                                      New Point(0, Height), _
                                      _FontColor2, _
                                      _FontColor2)

        downgraphicsBrush = New LinearGradientBrush(New Point(0, 0), _
                                           New Point(0, Height), _
                                           _ClickColor1, _
                                           _ClickColor2)

        ' With HotkeyPrefix.Show an ampersand is not drawn but underlines the next character. The
        ' text is therefore measured without its ampersand so the width matches what is drawn;
        ' only the first ampersand is removed.
        stringFormat.HotkeyPrefix = Drawing.Text.HotkeyPrefix.Show
        If Me.Text.IndexOf("&") <> -1 Then
            Dim temp As String = Me.Text.Remove(Me.Text.IndexOf("&"), 1)
            stringSize = pevent.Graphics.MeasureString(temp, Font)
        Else
            stringSize = pevent.Graphics.MeasureString(Me.Text, Font)
        End If
        ' Centered cases subtract half the text size from half the control size; for Width 100 and
        ' a text width of 40, X = 50 - 20 = 30. Left and top use a 1-pixel inset, bottom uses a
        ' 2-pixel inset, and right places the text flush against the edge. Both conversions round
        ' rather than truncate.
        Select Case Me.TextAlign

            Case Is = ContentAlignment.BottomCenter
                X = Convert.ToInt32(Me.Width / 2) - CType(stringSize.Width / 2, Int32)
                Y = Me.Height - CType(stringSize.Height, Int32) - 2

            Case Is = ContentAlignment.BottomLeft
                X = 1
                Y = Me.Height - CType(stringSize.Height, Int32) - 2

            Case Is = ContentAlignment.BottomRight
                X = Me.Width - CType(stringSize.Width, Int32)
                Y = Me.Height - CType(stringSize.Height, Int32) - 2

            Case Is = ContentAlignment.MiddleCenter
                X = Convert.ToInt32(Me.Width / 2) - CType(stringSize.Width / 2, Int32)
                Y = Convert.ToInt32(Me.Height / 2) - CType(stringSize.Height / 2, Int32)

            Case Is = ContentAlignment.MiddleLeft
                X = 1
                Y = Convert.ToInt32(Me.Height / 2) - CType(stringSize.Height / 2, Int32)

            Case Is = ContentAlignment.MiddleRight
                X = Me.Width - CType(stringSize.Width, Int32)
                Y = Convert.ToInt32(Me.Height / 2) - CType(stringSize.Height / 2, Int32)

            Case Is = ContentAlignment.TopCenter
                X = Convert.ToInt32(Me.Width / 2) - CType(stringSize.Width / 2, Int32)
                Y = 1

            Case Is = ContentAlignment.TopLeft
                X = 1
                Y = 1

            Case Is = ContentAlignment.TopRight
                X = Me.Width - CType(stringSize.Width, Int32)
                Y = 1

        End Select

        ' The image uses a 5-pixel inset from any edge it is aligned to; for Width 100 and a
        ' 16-pixel image aligned right, X2 = 100 - 16 - 5 = 79. When Image is Nothing, X2 and Y2
        ' stay 0 and are not used.
        If Me.Image IsNot Nothing Then
            Select Case Me.ImageAlign
                Case Is = ContentAlignment.BottomCenter
                    X2 = Convert.ToInt32(Me.Width / 2) - CType(Me.Image.Width / 2, Int32)
                    Y2 = Me.Height - Me.Image.Height - 5

                Case Is = ContentAlignment.BottomLeft
                    X2 = 5
                    Y2 = Me.Height - Me.Image.Height - 5

                Case Is = ContentAlignment.BottomRight
                    X2 = Me.Width - Me.Image.Width - 5
                    Y2 = Me.Height - Me.Image.Height - 5

                Case Is = ContentAlignment.MiddleCenter
                    X2 = Convert.ToInt32(Me.Width / 2) - CType(Me.Image.Width / 2, Int32)
                    Y2 = Convert.ToInt32(Me.Height / 2) - CType(Me.Image.Height / 2, Int32)

                Case Is = ContentAlignment.MiddleLeft
                    X2 = 5
                    Y2 = Convert.ToInt32(Me.Height / 2) - CType(Me.Image.Height / 2, Int32)

                Case Is = ContentAlignment.MiddleRight
                    X2 = Me.Width - Me.Image.Width - 5
                    Y2 = Convert.ToInt32(Me.Height / 2) - CType(Me.Image.Height / 2, Int32)

                Case Is = ContentAlignment.TopCenter
                    X2 = Convert.ToInt32(Me.Width / 2) - CType(Me.Image.Width / 2, Int32)
                    Y2 = 5

                Case Is = ContentAlignment.TopLeft
                    X2 = 5
                    Y2 = 5

                Case Is = ContentAlignment.TopRight
                    X2 = Me.Width - Me.Image.Width - 5
                    Y2 = 5

            End Select

        End If

        ' ClientRectangle is filled first and ControlPaint.DrawBorder then draws a single solid
        ' line around it, so the fill does not cover the border.
        Select Case _MouseState

            Case MouseState.MouseDown
                pevent.Graphics.FillRectangle(downgraphicsBrush, Me.ClientRectangle)
                ControlPaint.DrawBorder(pevent.Graphics, Me.ClientRectangle, _BorderColor2, ButtonBorderStyle.Solid)
                If Me.Image IsNot Nothing Then
                    ' The image and caption shift 2 pixels right and down while pressed, which
                    ' gives the pushed-in effect.
                    pevent.Graphics.DrawImage(Me.Image, New Point((X2 + 2), (Y2 + 2)))
                End If
                pevent.Graphics.DrawString(Me.Text, Font, fontBrush, X + 2, Y + 2, stringFormat)

            Case MouseState.MouseHover
                pevent.Graphics.FillRectangle(gradientBrush, Me.ClientRectangle)
                ControlPaint.DrawBorder(pevent.Graphics, Me.ClientRectangle, _BorderColor2, ButtonBorderStyle.Solid)
                If Me.Image IsNot Nothing Then
                    pevent.Graphics.DrawImage(Me.Image, New Point(X2, Y2))
                End If
                pevent.Graphics.DrawString(Me.Text, Font, fontBrush, X, Y, stringFormat)

            Case MouseState.MouseLeave
                pevent.Graphics.FillRectangle(upgraphicsBrush, Me.ClientRectangle)
                ControlPaint.DrawBorder(pevent.Graphics, Me.ClientRectangle, _BorderColor1, ButtonBorderStyle.Solid)
                If Me.Image IsNot Nothing Then
                    pevent.Graphics.DrawImage(Me.Image, New Point(X2, Y2))
                End If
                ' The normal look draws the caption with ForeColor through leavegraphicsBrush, not
                ' with FontHoverColor.
                pevent.Graphics.DrawString(Me.Text, Font, leavegraphicsBrush, X, Y, stringFormat)


            Case MouseState.MouseUp
                ' A release straight after a press means the pointer is still over the button, so
                ' the hover look is redrawn. A MouseUp reached any other way, including the
                ' initial state, draws the normal look.
                If _OldMouseState = MouseState.MouseDown Then
                    pevent.Graphics.FillRectangle(gradientBrush, Me.ClientRectangle)
                    ControlPaint.DrawBorder(pevent.Graphics, Me.ClientRectangle, _BorderColor2, ButtonBorderStyle.Solid)
                    If Me.Image IsNot Nothing Then
                        pevent.Graphics.DrawImage(Me.Image, New Point(X2, Y2))
                    End If
                    pevent.Graphics.DrawString(Me.Text, Font, fontBrush, X, Y, stringFormat)
                Else
                    pevent.Graphics.FillRectangle(upgraphicsBrush, Me.ClientRectangle)
                    ControlPaint.DrawBorder(pevent.Graphics, Me.ClientRectangle, _BorderColor1, ButtonBorderStyle.Solid)
                    If Me.Image IsNot Nothing Then
                        pevent.Graphics.DrawImage(Me.Image, New Point(X2, Y2))
                    End If

                    pevent.Graphics.DrawString(Me.Text, Font, leavegraphicsBrush, X, Y, stringFormat)

                End If

        End Select
        ' The brushes and StringFormat hold GDI+ resources and are created on every paint, so they
        ' are released here before returning.
        gradientBrush.Dispose() : upgraphicsBrush.Dispose() : leavegraphicsBrush.Dispose() : fontBrush.Dispose() : downgraphicsBrush.Dispose() : stringFormat.Dispose()

    End Sub
    ''' <summary>
    ''' Each mouse override records the previous state, sets the new one, and calls Refresh so the
    ''' new look is painted synchronously before the base handler raises the public event.
    ''' </summary>
    Protected Overrides Sub OnMouseEnter(ByVal e As System.EventArgs)
        _OldMouseState = _MouseState
        _MouseState = MouseState.MouseHover
        Refresh()
        MyBase.OnMouseEnter(New System.EventArgs)
    End Sub
    Protected Overrides Sub OnMouseLeave(ByVal e As System.EventArgs)
        _OldMouseState = _MouseState
        _MouseState = MouseState.MouseLeave
        Refresh()
        MyBase.OnMouseLeave(New System.EventArgs)
    End Sub
    Protected Overrides Sub OnMouseDown(ByVal e As System.Windows.Forms.MouseEventArgs)
        _OldMouseState = _MouseState
        _MouseState = MouseState.MouseDown
        Refresh()
        MyBase.OnMouseDown(e)
    End Sub
    ''' <summary>
    ''' After a press, this stores MouseDown in _OldMouseState, which is exactly what the MouseUp
    ''' branch of OnPaint tests to choose the hover look.
    ''' </summary>
    Protected Overrides Sub OnMouseUp(ByVal e As System.Windows.Forms.MouseEventArgs)
        _OldMouseState = _MouseState
        _MouseState = MouseState.MouseUp
        Refresh()
        MyBase.OnMouseUp(e)
    End Sub

End Class
