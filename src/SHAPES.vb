Imports System.ComponentModel
Imports System.Windows.Forms
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Drawing.Text
Imports System.Runtime.InteropServices
Imports System.Drawing.Font


<System.Drawing.ToolboxBitmap(GetType(System.Windows.Forms.UserControl))> <DefaultEvent("Click"), DefaultProperty("Shape")> Public Class SHAPES

    Public Enum Shape_Value
        Hexagon
        Rectangle
        Triangle
        Round
    End Enum

    Public Enum Style_Value
        Solid
        Gradient
    End Enum

    ''' <summary>
    ''' Private events raised by the Shape and Style setters; the constructor subscribes
    ''' onshapeChange and onstylechange to them.
    ''' </summary>
    Private Delegate Sub Shape_ChangedEventHandler()
    Private Event Shape_Changed As Shape_ChangedEventHandler

    Private Delegate Sub Style_ChangedEventHandler()
    Private Event Style_Changed As Style_ChangedEventHandler

    Private m_shape As Shape_Value = Shape_Value.Hexagon
    Private m_style As Style_Value = Style_Value.Solid

    Private m_gColor1 As Color = Color.White
    Private m_gcolor2 As Color = Color.Black
    ''' <summary>
    ''' Not initialized, so it starts at the enum's zero value, LinearGradientMode.Horizontal.
    ''' </summary>
    Private m_gmode As LinearGradientMode

    Sub New()
        MyBase.New()

        InitializeComponent()

        ' Shape still holds its default Hexagon at this point, so the hexagon region is built for
        ' the size set by InitializeComponent. The change handlers are attached only afterward.
        Select Case Shape
            Case Is = Shape_Value.Hexagon
                drawhex()
            Case Is = Shape_Value.Rectangle
                drawRectangle()
            Case Is = Shape_Value.Triangle
                drawTriangle()
            Case Is = Shape_Value.Round
                drawround()
        End Select

        AddHandler Shape_Changed, AddressOf onshapeChange
        AddHandler Style_Changed, AddressOf onstylechange
    End Sub

    <Description("The shape of the control"), _
    Category("Appearance"), _
    DefaultValue(Shape_Value.Hexagon)> _
    Public Property Shape() As Shape_Value
        Get
            Return m_shape
        End Get
        Set(ByVal Value As Shape_Value)
            m_shape = Value
            ' Raising Shape_Changed runs onshapeChange, which rebuilds the Region and repaints.
            RaiseEvent Shape_Changed()
        End Set
    End Property

    <Description("The fill style"), _
    Category("Appearance"), _
    DefaultValue(Style_Value.Solid)> _
    Public Property Style() As Style_Value
        Get
            Return m_style
        End Get
        Set(ByVal Value As Style_Value)
            m_style = Value
            RaiseEvent Style_Changed()
        End Set
    End Property

    <Description("Gradient color 1"), _
    Category("Appearance")> _
    Public Property Gradient_Color_1() As Color
        Get
            Return m_gColor1
        End Get
        Set(ByVal Value As Color)
            m_gColor1 = Value
            checkStyle()
        End Set
    End Property

    <Description("Gradient color 2"), _
    Category("Appearance")> _
    Public Property Gradient_Color_2() As Color
        Get
            Return m_gcolor2
        End Get
        Set(ByVal Value As Color)
            m_gcolor2 = Value
            checkStyle()
        End Set
    End Property

    <Description("Gradient mode"), _
    Category("Appearance")> _
    Public Property Gradient_Mode() As LinearGradientMode
        Get
            Return m_gmode
        End Get
        Set(ByVal Value As LinearGradientMode)
            m_gmode = Value
            checkStyle()
        End Set

    End Property


    ''' <summary>
    ''' Builds a hexagon with vertices at the top and bottom center; h is half the width and w is
    ''' the vertical drop of each slanted edge. For Width 100 and Height 120, center = 50 and w =
    ''' (120 - 50) / 2 = 35, giving (50,0), (100,35), (100,85), (50,120), (0,85), (0,35). The Double
    ''' values are rounded to Integer when the points are built.
    ''' </summary>
    Private Sub drawhex()
        Try

            Dim g As GraphicsPath = New GraphicsPath
            Dim center As Integer = Me.Width / 2    'x
            Dim w As Double = (Me.Height - (center)) / 2
            Dim h As Double = center

            Dim pt1 As New Point(center, 0)
            Dim pt2 As New Point(center + h, w)
            Dim pt3 As New Point(center + h, w + center)
            Dim pt4 As New Point(center, center + w + w)
            Dim pt5 As New Point(center - h, w + center)
            Dim pt6 As New Point(center - h, w)

            Dim mypoint() As Point = {pt1, pt2, pt3, pt4, pt5, pt6}
            g.AddPolygon(mypoint)
            ' Setting Region clips the control to the polygon for both drawing and mouse input. If
            ' anything in the Try throws, the exception is discarded and the previous Region
            ' stays.
            Me.Region = New Region(g)
            g.Dispose()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub drawround()
        Try

            Dim g As GraphicsPath = New GraphicsPath
            Dim bounds As Rectangle = New Rectangle(0, 0, Width, Height)

            ' Builds an ellipse inscribed in the full control bounds; equal Width and Height give
            ' a circle.
            g.AddEllipse(bounds)
            Me.Region = New Region(g)
            g.Dispose()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub drawTriangle()
        Try

            Dim g As GraphicsPath = New GraphicsPath

            ' Builds an isosceles triangle with its apex at the top center and its base along the
            ' bottom edge.
            Dim pt1 As New Point(CInt(Me.Width / 2), 0)
            Dim pt2 As New Point(Me.Width, Me.Height)
            Dim pt3 As New Point(0, Me.Height)

            Dim mypoint() As Point = {pt1, pt2, pt3}
            g.AddPolygon(mypoint)
            Me.Region = New Region(g)
            g.Dispose()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub drawRectangle()
        Try

            Dim g As GraphicsPath = New GraphicsPath
            Dim bounds As Rectangle = New Rectangle(0, 0, Width, Height)
            g.AddRectangle(bounds)

            Me.Region = New Region(g)
            g.Dispose()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Fills only the current Region, either with a BackColor solid brush or with a gradient across
    ''' the full control rectangle in Gradient_Mode. Errors during the fill are discarded and the
    ''' base OnPaint still runs.
    ''' </summary>
    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        Try

            Select Case Style
                Case Is = Style_Value.Solid
                    Dim b As SolidBrush = New SolidBrush(BackColor)
                    e.Graphics.FillRegion(b, Region)
                    b.Dispose()
                Case Is = Style_Value.Gradient
                    Dim g As Rectangle = New Rectangle(0, 0, Width, Height)
                    Dim b As LinearGradientBrush = New LinearGradientBrush(g, m_gColor1, m_gcolor2, m_gmode)
                    e.Graphics.FillRegion(b, Region)
                    b.Dispose()
            End Select
        Catch ex As Exception

        End Try
        ' Raises Paint for the control's users.
        MyBase.OnPaint(e)
    End Sub

    ''' <summary>
    ''' Dispatches on Style and paints immediately instead of waiting for OnPaint.
    ''' </summary>
    Private Sub checkStyle()
        Select Case Style
            Case Is = Style_Value.Solid
                paintsolid()
            Case Is = Style_Value.Gradient
                paintgradient()
        End Select
    End Sub

    Private Sub checkShape()
        Select Case Shape
            Case Is = Shape_Value.Hexagon
                drawhex()
            Case Is = Shape_Value.Rectangle
                drawRectangle()
            Case Is = Shape_Value.Triangle
                drawTriangle()
            Case Is = Shape_Value.Round
                drawround()
        End Select
    End Sub

    Private Sub onstylechange()
        checkStyle()
    End Sub
    ''' <summary>
    ''' A new size makes the old Region the wrong size, so the shape is rebuilt before repainting.
    ''' </summary>
    Private Sub SHAPES_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        checkShape()
        checkStyle()
    End Sub
    Private Sub onshapeChange()
        checkShape()
        checkStyle()
    End Sub
    Private Sub paintgradient()
        Try

            Dim g As Rectangle = New Rectangle(0, 0, Width, Height)
            Dim b As LinearGradientBrush = New LinearGradientBrush(g, m_gColor1, m_gcolor2, m_gmode)
            ' CreateGraphics draws outside the paint cycle, so whatever is drawn here is replaced
            ' by the next OnPaint.
            Dim myg As Graphics = Me.CreateGraphics
            myg.FillRegion(b, Region)
            myg.Dispose() : b.Dispose()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub paintsolid()
        Try

            Dim b As SolidBrush = New SolidBrush(BackColor)
            Dim myg As Graphics = CreateGraphics

            myg.FillRegion(b, Region)
            myg.Dispose() : b.Dispose()
        Catch ex As Exception

        End Try
    End Sub
End Class
