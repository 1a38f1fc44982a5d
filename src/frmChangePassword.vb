''' <summary>
''' Loading the form calls EnableMainKey(False). OK passes control to proPasswordModify with no
''' arguments, and Cancel closes the form through proCloseFrm(Me).
''' </summary>
Public Class frmChangePassword

    Private Sub frmChangePassword_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' proCloseFrm gives the main window back.
        EnableMainKey(False)
    End Sub
    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        proPasswordModify()
    End Sub
    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        proCloseFrm(Me)
    End Sub

End Class
