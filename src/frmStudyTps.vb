''' <summary>
''' Shows a borderless 420 by 200 prompt centered on the primary screen. The label sits 30 pixels
''' above the form's vertical middle and the picture 30 pixels below it, both centered horizontally.
''' Clicking the picture calls EnableMainKey(True), closes the form and then calls proIntoRT.
''' </summary>
Public Class frmStudyTps

    Private Sub frmStudyTps_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.FormBorderStyle = FormBorderStyle.None
        Me.Height = 200
        Me.Width = 420
        Me.Left = (Screen.PrimaryScreen.Bounds.Width - Me.Width) \ 2
        Me.Top = (Screen.PrimaryScreen.Bounds.Height - Me.Height) \ 2
        Me.MinimizeBox = False
        Me.MaximizeBox = False
        Const Margin_Graphic As Integer = 30
        Dim Central As Integer = Me.Height / 2
        Label1.Text = "Max to minimum, more than three times."
        Label1.Left = (Me.Width - Label1.Width) / 2
        Label1.Top = Central - Margin_Graphic - Label1.Height / 2
        PictureBox1.Top = Central + Margin_Graphic - PictureBox1.Height / 2
        PictureBox1.Left = (Me.Width / 2) - (PictureBox1.Width / 2)
        Me.Opacity = 1
    End Sub
    Private Sub PictureBox1_Click(sender As Object, e As EventArgs) Handles PictureBox1.Click
        EnableMainKey(True)
        Me.Close()
        proIntoRT()
    End Sub

End Class
