''' <summary>
''' Fills frmMensaje's text, title and header labels, then shows it modally; On Error Resume Next
''' skips any failing step and continues.
''' </summary>
Module ModuloMsgBox
Public Sub ShowMsg(ByRef Text As String, ByRef Buttons As Short, ByRef Btn1Text As String, ByRef Btn2Text As String, ByRef Btn3Text As String, ByRef Title As String, ByRef Header As String, ByVal Icon As Short, ByRef SecondsToKillme As Short, ByVal ButtonSkin As Short)
On Error Resume Next
    frmMensaje.DefInstance.lblText.Text = Text
    frmMensaje.DefInstance.lblTitle.Text = Title
    frmMensaje.DefInstance.lblHeader.Text = Header
    frmMensaje.DefInstance.ShowDialog()
End Sub
End Module
