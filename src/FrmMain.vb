''' <summary>
''' The main window's events: thin handlers that call the module routines.
''' </summary>
Public Class FrmMain

    Private Sub FrmMain_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Call Reset_FrmMain()
        iiiiiiiii = True
        Call proChangeSize()
        Call proToolStrip2(SwObjFun, SwObjNumber)
    End Sub

    Private Sub FrmMain_Resize(sender As Object, e As EventArgs) Handles MyBase.Resize
        Call proChangeSize()
    End Sub

    Private Sub FrmMain_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        Call PositiveCloseUart()
    End Sub

End Class
