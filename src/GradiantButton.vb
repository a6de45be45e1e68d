' Draws a clickable panel with a vertical two-color gradient background and gradient text. It
' switches to a separate hover gradient while the pointer is over it, and from an etched to a
' bumped 3D border while a mouse button is held. Every public property stores into a backing field
' and invalidates the control, so OnPaint always redraws from current values. The mouse overrides
' only flip the SwapMouse and DownMouse flags and repaint at once; OnPaint reads those flags to
' pick the fill brush and border style.
Option Strict On
Option Explicit On
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Windows.Forms

Public Class GradiantButton
    Inherits System.Windows.Forms.UserControl

    Private _OutlineColor As Color = Color.White
    Private _FillColor As Color = Color.Gray
    Private _FillColor_Gradiant As Color = Color.SteelBlue
    Private _FillColorHover As Color = Color.Beige
    ''' <summary>
    ''' Defaults to the same color as the hover start color, so hovering shows a flat fill until one
    ''' of the two is changed.
    ''' </summary>
    Private _FillColorHover_Gradiant As Color = Color.Beige
    Private _TextColor As Color = Color.Black
    Private _TextColor_Gradiant As Color = Color.Black
    Private _Text As String = ""
    ''' <summary>
    ''' True between MouseEnter and MouseLeave; OnPaint then fills with the hover gradient.
    ''' </summary>
    Private SwapMouse As Boolean = False
    ''' <summary>
    ''' True between MouseDown and MouseUp; OnPaint then draws the Bump border instead of Etched.
    ''' </summary>
    Private DownMouse As Boolean = False
    Private textFont As New Drawing.Font("MS UI Gothic", 10)

#Region " FillColor "
    Public Property FillColor() As Color
        Get
            Return Me._FillColor
        End Get
        Set(ByVal Value As Color)
            Me._FillColor = Value
            Me.Invalidate()
        End Set
    End Property
#End Region

#Region " FillColor_Gradiant "
    Public Property FillColor_Gradiant() As Color
        Get
            Return Me._FillColor_Gradiant
        End Get
        Set(ByVal Value As Color)
            Me._FillColor_Gradiant = Value
            Me.Invalidate()
        End Set
    End Property
#End Region

#Region " FillColorHover "
    Public Property FillColorHover() As Color
        Get
            Return Me._FillColorHover
        End Get
        Set(ByVal Value As Color)
            Me._FillColorHover = Value
            Me.Invalidate()
        End Set
    End Property
#End Region

#Region " FillColorHover_Gradiant "
    Public Property FillColorHover_Gradiant() As Color
        Get
            Return Me._FillColorHover_Gradiant
        End Get
        Set(ByVal Value As Color)
            Me._FillColorHover_Gradiant = Value
            Me.Invalidate()
        End Set
    End Property
#End Region

#Region " TextColor "
    Public Property TextColor() As Color
        Get
            TextColor = _TextColor
        End Get
        Set(ByVal Value As Color)
            _TextColor = Value
            Me.Invalidate()
        End Set
    End Property
#End Region

#Region " TextColor_Gradiant "
    Public Property TextColor_Gradiant() As Color
        Get
            TextColor_Gradiant = _TextColor_Gradiant
        End Get
        Set(ByVal Value As Color)
            _TextColor_Gradiant = Value
            Me.Invalidate()
        End Set
    End Property
#End Region

#Region " ButtonText "
    Public Property ButtonText() As String
        Get
            ButtonText = Me._Text
        End Get
        Set(ByVal Value As String)
            _Text = Value
            Me.Invalidate()
        End Set
    End Property
#End Region

#Region " ButtonFont "
    Public Property ButtonFont() As Drawing.Font
        Get
            Return Me.textFont
        End Get
        Set(ByVal Value As Drawing.Font)
            Me.textFont = Value
            Me.Invalidate()
        End Set
    End Property
#End Region

    Public Sub New()

        InitializeComponent()

        ' Double buffering with all painting in WM_PAINT avoids flicker from a separate background
        ' erase. ResizeRedraw matters because every gradient spans the full Height, so a resize
        ' must repaint the whole surface, not just the newly exposed strip.
        Me.SetStyle(ControlStyles.AllPaintingInWmPaint, True)
        Me.SetStyle(ControlStyles.DoubleBuffer, True)
        Me.SetStyle(ControlStyles.ResizeRedraw, True)

    End Sub

    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)

        Dim brsFill_Hover As Brush
        Dim brsFill As Brush
        Dim brsText As Brush
        Dim TextSize As SizeF = New SizeF

        ' All three brushes run from the top edge to the bottom edge of the control, so the text
        ' gradient is laid out against the whole control, not the text's own bounds.
        brsFill_Hover = New LinearGradientBrush(New Point(0, 0), New Point(0, Me.Height), FillColorHover, FillColorHover_Gradiant)
        brsFill = New LinearGradientBrush(New Point(0, 0), New Point(0, Me.Height), _FillColor, _FillColor_Gradiant)
        brsText = New LinearGradientBrush(New Point(0, 0), New Point(0, Me.Height), _TextColor, _TextColor_Gradiant)

        If SwapMouse Then
            e.Graphics.FillRectangle(brsFill_Hover, Me.ClientRectangle)
        Else
            e.Graphics.FillRectangle(brsFill, Me.ClientRectangle)
        End If


        If DownMouse Then
            ControlPaint.DrawBorder3D(e.Graphics, Me.ClientRectangle, Border3DStyle.Bump)
        Else
            ControlPaint.DrawBorder3D(e.Graphics, Me.ClientRectangle, Border3DStyle.Etched)
        End If

        ' Centering example: Width 100, Height 30 and text measuring 40 by 13 give x = 50 - 20 =
        ' 30 and y = 15 - Convert.ToInt32(6.5). Convert.ToInt32 rounds halves to even, so y = 15 -
        ' 6 = 9.
        TextSize = e.Graphics.MeasureString(_Text, textFont)
        e.Graphics.DrawString( _
          _Text, textFont, brsText, _
          Convert.ToInt32(Me.Width / 2) - Convert.ToInt32(TextSize.Width / 2), _
          Convert.ToInt32(Me.Height / 2) - Convert.ToInt32(TextSize.Height / 2))
        ' The brushes are built anew on each paint, so they are released here rather than kept in
        ' fields.
        brsFill_Hover.Dispose() : brsFill.Dispose() : brsText.Dispose()

    End Sub

    Protected Overrides Sub OnMouseLeave(ByVal e As System.EventArgs)
        SwapMouse = False
        ' Refresh repaints synchronously, so the fill changes immediately. The base call still
        ' raises MouseLeave for subscribers, passing a fresh EventArgs.
        Me.Refresh()
        MyBase.OnMouseLeave(New EventArgs)
    End Sub

    Protected Overrides Sub OnMouseEnter(ByVal e As System.EventArgs)
        SwapMouse = True
        Me.Refresh()
        MyBase.OnMouseEnter(New EventArgs)
    End Sub

    Protected Overrides Sub OnMouseDown(ByVal e As System.Windows.Forms.MouseEventArgs)
        DownMouse = True
        Me.Refresh()
        MyBase.OnMouseDown(e)
    End Sub

    Protected Overrides Sub OnMouseUp(ByVal e As System.Windows.Forms.MouseEventArgs)
        DownMouse = False
        Me.Refresh()
        MyBase.OnMouseUp(e)
    End Sub

End Class
