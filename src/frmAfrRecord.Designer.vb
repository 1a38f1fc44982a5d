<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmAfrRecord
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
        Me.Dgv_AFR_Record = New System.Windows.Forms.DataGridView()
        Me.PicRT = New System.Windows.Forms.PictureBox()
        Me.tspBtnRecond = New System.Windows.Forms.ToolStripButton()
        Me.tspBtnReadAfrRecord = New System.Windows.Forms.ToolStripButton()
        Me.SuspendLayout()
        '
        'Tsp
        '
        Me.Tsp.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tspBtnRecond, Me.tspBtnReadAfrRecord})
        Me.Tsp.Name = "Tsp"
        '
        'tspBtnRecond
        '
        Me.tspBtnRecond.Image = Global.norteRen.My.Resources.Resources.AFR_Record
        Me.tspBtnRecond.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tspBtnRecond.Name = "tspBtnRecond"
        Me.tspBtnRecond.Text = "AFR Record"
        '
        'tspBtnReadAfrRecord
        '
        Me.tspBtnReadAfrRecord.Image = Global.norteRen.My.Resources.Resources.ReadAfrDat
        Me.tspBtnReadAfrRecord.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tspBtnReadAfrRecord.Name = "tspBtnReadAfrRecord"
        Me.tspBtnReadAfrRecord.Text = "Read AFR Record"
        '
        'Dgv_AFR_Record
        '
        Me.Dgv_AFR_Record.Name = "Dgv_AFR_Record"
        '
        'PicRT
        '
        Me.PicRT.Name = "PicRT"
        Me.PicRT.Visible = False
        '
        'frmAfrRecord
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(800, 400)
        Me.Controls.Add(Me.PicRT)
        Me.Controls.Add(Me.Dgv_AFR_Record)
        Me.Controls.Add(Me.Tsp)
        Me.KeyPreview = True
        Me.Name = "frmAfrRecord"
        Me.Text = "AFR Record"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Tsp As ToolStrip
    Friend WithEvents Dgv_AFR_Record As DataGridView
    Friend WithEvents PicRT As PictureBox
    Friend WithEvents tspBtnRecond As ToolStripButton
    Friend WithEvents tspBtnReadAfrRecord As ToolStripButton
End Class
