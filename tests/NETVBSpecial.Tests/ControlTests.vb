Imports System.Drawing.Drawing2D

Public Class ControlTests
    ''' <summary>
    ''' What the control paints now, as its own OnPaint draws it.
    ''' </summary>
    Private Shared Function Painted(ByVal Target As Control) As Bitmap
        ' The bitmap has the control's size and OnPaint gets the whole client area, so pixel
        ' coordinates match the control's own.
        Painted = New Bitmap(Target.Width, Target.Height)
        Using G As Graphics = Graphics.FromImage(Painted)
            Ui.Invoke(Target, "OnPaint", New PaintEventArgs(G, Target.ClientRectangle))
        End Using
    End Function

    ''' <summary>
    ''' A single left click at (5, 5), shared by the button tests for both mouse down and mouse up.
    ''' </summary>
    Private Shared ReadOnly Press As New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0)

    <Fact>
    Public Sub GradiantButton_PaintsHoverLeaveAndPress()
        Ui.Run(Sub()
                   ' Both gradient ends use one colour per state, so the centre pixel must be
                   ' exactly that colour and the states can be told apart.
                   Dim Btn As New GradiantButton With {.Size = New Size(60, 40), .FillColor = Color.Red, .FillColor_Gradiant = Color.Red,
                                                       .FillColorHover = Color.Blue, .FillColorHover_Gradiant = Color.Blue}
                   Ui.Invoke(Btn, "OnMouseEnter", EventArgs.Empty)
                   Assert.Equal(Color.Blue.ToArgb(), Painted(Btn).GetPixel(30, 20).ToArgb())
                   Ui.Invoke(Btn, "OnMouseLeave", EventArgs.Empty)
                   Dim Raised As Bitmap = Painted(Btn)
                   Assert.Equal(Color.Red.ToArgb(), Raised.GetPixel(30, 20).ToArgb())
                   Ui.Invoke(Btn, "OnMouseDown", Press)
                   Dim Pressed As Bitmap = Painted(Btn)
                   ' The pressed look is checked at the left edge, x = 1, not at the centre: the
                   ' press must change the edge pixel, whatever happens to the fill.
                   Assert.NotEqual(Raised.GetPixel(1, 20), Pressed.GetPixel(1, 20))
               End Sub)
    End Sub

    <Fact>
    Public Sub MyButton_PaintsItsOwnColoursInEachMouseState()
        Ui.Run(Sub()
                   Dim Btn As New MyButton With {.Size = New Size(60, 40), .Text = "", .NormalColor1 = Color.Red, .NormalColor2 = Color.Red,
                                                 .HoverColor1 = Color.Blue, .HoverColor2 = Color.Blue, .DownColor1 = Color.Lime, .DownColor2 = Color.Lime}
                   ' This repaints on each call, so each assertion sees the state left by the
                   ' mouse event just sent.
                   Dim Centre = Function() Painted(Btn).GetPixel(30, 20).ToArgb()
                   Ui.Invoke(Btn, "OnMouseEnter", EventArgs.Empty)
                   Assert.Equal(Color.Blue.ToArgb(), Centre())
                   Ui.Invoke(Btn, "OnMouseDown", Press)
                   Assert.Equal(Color.Lime.ToArgb(), Centre())
                   Ui.Invoke(Btn, "OnMouseUp", Press)
                   ' After release the hover colour returns, not the normal one, because no leave
                   ' event has been sent yet.
                   Assert.Equal(Color.Blue.ToArgb(), Centre())
                   Ui.Invoke(Btn, "OnMouseLeave", EventArgs.Empty)
                   Assert.Equal(Color.Red.ToArgb(), Centre())
               End Sub)
    End Sub

    <Fact>
    Public Sub Shapes_CutTheirRegionsAndFillSolidOrGradient()
        Ui.Run(Sub()
                   Dim Shape As New SHAPES With {.Size = New Size(100, 100)}
                   ' This tests membership in the control's Region, so each shape is judged by the
                   ' points it cuts away, not by what it paints.
                   Dim Inside = Function(X As Integer, Y As Integer) Shape.Region.IsVisible(X, Y)
                   ' The default shape cuts the corner (2, 2) but keeps the left-edge midpoint (2,
                   ' 50).
                   Assert.False(Inside(2, 2))
                   Assert.True(Inside(2, 50))
                   Shape.Shape = SHAPES.Shape_Value.Triangle
                   Assert.False(Inside(2, 2) Or Inside(97, 2))
                   Assert.True(Inside(50, 90))
                   Shape.Shape = SHAPES.Shape_Value.Round
                   Assert.False(Inside(2, 2) Or Inside(97, 97))
                   Assert.True(Inside(50, 50))
                   Shape.Shape = SHAPES.Shape_Value.Rectangle
                   ' The rectangle keeps points one pixel in from opposite corners, so its region
                   ' covers nearly all of the 100 by 100 control.
                   Assert.True(Inside(1, 1) And Inside(98, 98))
                   Shape.BackColor = Color.Lime
                   Dim Raised As Boolean
                   ' Shows that calling OnPaint directly, as Painted does, still raises the Paint
                   ' event.
                   AddHandler Shape.Paint, Sub() Raised = True
                   Assert.Equal(Color.Lime.ToArgb(), Painted(Shape).GetPixel(50, 50).ToArgb())
                   Assert.True(Raised)
                   Shape.Gradient_Color_1 = Color.Red
                   Shape.Gradient_Color_2 = Color.Blue
                   Shape.Gradient_Mode = LinearGradientMode.Horizontal
                   Shape.Style = SHAPES.Style_Value.Gradient
                   Dim Fill As Bitmap = Painted(Shape)
                   ' With a horizontal red-to-blue gradient, red dominates at x = 2 and blue at x
                   ' = 97; the 200 threshold leaves room for blending.
                   Assert.True(Fill.GetPixel(2, 50).R > 200 And Fill.GetPixel(97, 50).B > 200)
               End Sub)
    End Sub
End Class
