''' <summary>
''' The wait window of open, save and code export, shown by proFrmFileIfShow(True, ...).
''' </summary>
Public Class frmFile
    Private nTick As Integer

    Private Sub frmFile_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        nTick = 0
        tmrFile.Enabled = True
    End Sub

    Private Sub tmrFile_Tick(sender As Object, e As EventArgs) Handles tmrFile.Tick
        ' Waits for proFrmFileIfShow(False, ...) to set bFileExit, then shows the result of
        ' WaitMode and closes timeFile ticks (100 ms each) later.
        If bFileExit = False Then
            nTick = 0
            Exit Sub
        End If
        If nTick = 0 Then
            Select Case WaitMode
                Case "OPEN" : PictureBox1.Image = My.Resources.Resources.OpenOK
                Case "SAVE" : PictureBox1.Image = My.Resources.Resources.SaveOK
                Case "CODE" : PictureBox1.Image = My.Resources.Resources.CodeOK
            End Select
        End If
        nTick = nTick + 1
        If nTick >= timeFile Then
            tmrFile.Enabled = False
            EnableMainKey(True)
            Me.Close()
        End If
    End Sub
End Class
