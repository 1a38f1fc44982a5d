<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmColorSetup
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
        Me.DgvColor = New System.Windows.Forms.DataGridView()
        Me.colName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colHeadersBack = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colHeadersFore = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colDgvBack = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colDgvFore = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnReset = New System.Windows.Forms.Button()
        Me.dlgColor = New System.Windows.Forms.ColorDialog()
        CType(Me.DgvColor, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DgvColor
        '
        Me.DgvColor.AllowUserToAddRows = False
        Me.DgvColor.AllowUserToDeleteRows = False
        Me.DgvColor.AllowUserToResizeRows = False
        Me.DgvColor.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DgvColor.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DgvColor.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colName, Me.colHeadersBack, Me.colHeadersFore, Me.colDgvBack, Me.colDgvFore})
        Me.DgvColor.Location = New System.Drawing.Point(8, 8)
        Me.DgvColor.MultiSelect = False
        Me.DgvColor.Name = "DgvColor"
        Me.DgvColor.ReadOnly = True
        Me.DgvColor.RowHeadersVisible = False
        Me.DgvColor.RowTemplate.Height = 24
        Me.DgvColor.Size = New System.Drawing.Size(464, 336)
        Me.DgvColor.TabIndex = 0
        '
        'colName
        '
        Me.colName.HeaderText = "Page"
        Me.colName.Name = "colName"
        Me.colName.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colName.FillWeight = 180.0!
        '
        'colHeadersBack
        '
        Me.colHeadersBack.HeaderText = "Headers Back"
        Me.colHeadersBack.Name = "colHeadersBack"
        Me.colHeadersBack.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'colHeadersFore
        '
        Me.colHeadersFore.HeaderText = "Headers Fore"
        Me.colHeadersFore.Name = "colHeadersFore"
        Me.colHeadersFore.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'colDgvBack
        '
        Me.colDgvBack.HeaderText = "Cells Back"
        Me.colDgvBack.Name = "colDgvBack"
        Me.colDgvBack.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'colDgvFore
        '
        Me.colDgvFore.HeaderText = "Cells Fore"
        Me.colDgvFore.Name = "colDgvFore"
        Me.colDgvFore.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(296, 356)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(80, 30)
        Me.btnOK.TabIndex = 1
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnReset
        '
        Me.btnReset.Location = New System.Drawing.Point(392, 356)
        Me.btnReset.Name = "btnReset"
        Me.btnReset.Size = New System.Drawing.Size(80, 30)
        Me.btnReset.TabIndex = 2
        Me.btnReset.Text = "Reset"
        Me.btnReset.UseVisualStyleBackColor = True
        '
        'dlgColor
        '
        Me.dlgColor.FullOpen = True
        '
        'frmColorSetup
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(480, 400)
        Me.Controls.Add(Me.DgvColor)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnReset)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmColorSetup"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Color Setup"
        CType(Me.DgvColor, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents DgvColor As DataGridView
    Friend WithEvents colName As DataGridViewTextBoxColumn
    Friend WithEvents colHeadersBack As DataGridViewTextBoxColumn
    Friend WithEvents colHeadersFore As DataGridViewTextBoxColumn
    Friend WithEvents colDgvBack As DataGridViewTextBoxColumn
    Friend WithEvents colDgvFore As DataGridViewTextBoxColumn
    Friend WithEvents btnOK As Button
    Friend WithEvents btnReset As Button
    Friend WithEvents dlgColor As ColorDialog
End Class
