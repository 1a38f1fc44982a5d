''' <summary>
''' Loading the form calls EnableMainKey(False). OK hands control to frmLoginEnter with no
''' arguments, and Cancel closes the form through proCloseFrm(Me).
''' </summary>
Public Class frmLogin

    Private Sub frmLogin_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' frmLoginEnter and proCloseFrm give the main window back.
        EnableMainKey(False)
    End Sub
    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        frmLoginEnter()
    End Sub
    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        proCloseFrm(Me)
    End Sub

End Class
