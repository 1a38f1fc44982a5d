<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmCOM
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.pgbGuage = New System.Windows.Forms.ProgressBar()
        Me.tmrCom = New System.Windows.Forms.Timer(Me.components)
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(20, 80)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(440, 40)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "ECU ..."
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pgbGuage
        '
        Me.pgbGuage.Location = New System.Drawing.Point(40, 150)
        Me.pgbGuage.Maximum = 19
        Me.pgbGuage.Name = "pgbGuage"
        Me.pgbGuage.Size = New System.Drawing.Size(400, 24)
        Me.pgbGuage.TabIndex = 1
        '
        'tmrCom
        '
        '
        'frmCOM
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackgroundImage = My.Resources.Resources.comBack
        Me.ClientSize = New System.Drawing.Size(480, 300)
        Me.ControlBox = False
        Me.Controls.Add(Me.pgbGuage)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmCOM"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "ECU"
        Me.TopMost = True
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Label1 As Label
    Friend WithEvents pgbGuage As ProgressBar
    Friend WithEvents tmrCom As Timer

End Class
