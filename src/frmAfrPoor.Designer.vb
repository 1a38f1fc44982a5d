<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmAfrPoor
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
        Me.Tsp = New System.Windows.Forms.ToolStrip()
        Me.Dgv_AFR_Poor = New System.Windows.Forms.DataGridView()
        Me.tspBtnRun = New System.Windows.Forms.ToolStripButton()
        Me.SuspendLayout()
        '
        'Tsp
        '
        Me.Tsp.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tspBtnRun})
        Me.Tsp.Name = "Tsp"
        '
        'tspBtnRun
        '
        Me.tspBtnRun.Image = Global.norteRen.My.Resources.Resources.AFR_RUN
        Me.tspBtnRun.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tspBtnRun.Name = "tspBtnRun"
        Me.tspBtnRun.Text = "AFR Run"
        '
        'Dgv_AFR_Poor
        '
        Me.Dgv_AFR_Poor.Name = "Dgv_AFR_Poor"
        '
        'frmAfrPoor
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(800, 400)
        Me.Controls.Add(Me.Dgv_AFR_Poor)
        Me.Controls.Add(Me.Tsp)
        Me.KeyPreview = True
        Me.Name = "frmAfrPoor"
        Me.Text = "AFR Adjust"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Tsp As ToolStrip
    Friend WithEvents Dgv_AFR_Poor As DataGridView
    Friend WithEvents tspBtnRun As ToolStripButton
End Class
