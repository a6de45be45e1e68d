' Resizes a PictureBox to fit inside a panel while keeping its image's width-to-height ratio, then
' centers it in the panel and makes it visible.
Option Strict Off
Option Explicit On

Imports Microsoft.VisualBasic
Imports VB = Microsoft.VisualBasic

Public Class imageposition
    Public Sub SetPosition(ByVal picPanel As System.Windows.Forms.Panel, ByVal picResim As PictureBox)
        Try

            Dim x As Integer
            Dim y As Integer
            Dim resimOrani As Double
            resimOrani = picResim.Image.Width / picResim.Image.Height
            Dim asil1 As Double
            Dim asil2 As Double
            Dim newResimW As Integer
            Dim newResimH As Integer
            Dim picPnlW As Integer = picPanel.Width
            Dim picPnlH As Integer = picPanel.Height

            ' Landscape or square images first fill the panel width and drop to the panel height
            ' if too tall; portrait images do the reverse. Example: panel 200 by 100 and image 400
            ' by 300 give ratio 1.333. Width 200 gives height 150, which exceeds 100, so height
            ' becomes 100 and width CInt(133.33) = 133.
            If (picResim.Image.Width >= picResim.Image.Height) Then

                picResim.Width = picPnlW
                picResim.Height = CInt(picResim.Width / resimOrani)
                asil1 = picResim.Height
                asil2 = picPnlH

                If (asil1 > asil2) Then
                    picResim.Height = picPnlH
                    picResim.Width = CInt(picResim.Height * resimOrani)
                End If

            Else

                picResim.Height = picPnlH
                picResim.Width = CInt(picResim.Height * resimOrani)
                asil1 = picResim.Width
                asil2 = picPnlW
                If (asil1 > asil2) Then
                    picResim.Width = picPnlW
                    picResim.Height = CInt(picResim.Width / resimOrani)
                End If

            End If

            picResim.SizeMode = Windows.Forms.PictureBoxSizeMode.StretchImage
            newResimW = picResim.Width
            newResimH = picResim.Height

            ' Continuing the example, x = CInt(67 / 2) = CInt(33.5), which rounds to the even
            ' value 34, and y = 0.
            x = CInt((picPnlW - newResimW) / 2)
            y = CInt((picPnlH - newResimH) / 2)
            picResim.Left = x
            picResim.Top = y

            picResim.Visible = True

        Catch

        End Try

    End Sub

End Class
