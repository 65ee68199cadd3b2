<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm11PuantajSatırekle
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.GridTürler = New System.Windows.Forms.DataGridView()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BtnOK = New System.Windows.Forms.Button()
        Me.BtnKapat = New System.Windows.Forms.Button()
        CType(Me.GridTürler, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GridTürler
        '
        Me.GridTürler.AllowUserToAddRows = False
        Me.GridTürler.AllowUserToDeleteRows = False
        Me.GridTürler.AllowUserToResizeRows = False
        Me.GridTürler.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.GridTürler.BackgroundColor = System.Drawing.SystemColors.Window
        Me.GridTürler.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.GridTürler.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column2})
        Me.GridTürler.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridTürler.Location = New System.Drawing.Point(0, 0)
        Me.GridTürler.MultiSelect = False
        Me.GridTürler.Name = "GridTürler"
        Me.GridTürler.ReadOnly = True
        Me.GridTürler.RowHeadersVisible = False
        Me.GridTürler.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.GridTürler.Size = New System.Drawing.Size(344, 303)
        Me.GridTürler.TabIndex = 0
        '
        'Column1
        '
        Me.Column1.FillWeight = 25.0!
        Me.Column1.HeaderText = "KOD"
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        '
        'Column2
        '
        Me.Column2.FillWeight = 75.0!
        Me.Column2.HeaderText = "EKDERS TÜRÜ"
        Me.Column2.Name = "Column2"
        Me.Column2.ReadOnly = True
        '
        'BtnOK
        '
        Me.BtnOK.BackColor = System.Drawing.Color.White
        Me.BtnOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.BtnOK.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.BtnOK.Location = New System.Drawing.Point(0, 303)
        Me.BtnOK.Name = "BtnOK"
        Me.BtnOK.Size = New System.Drawing.Size(344, 29)
        Me.BtnOK.TabIndex = 1
        Me.BtnOK.Text = "TAMAM"
        Me.BtnOK.UseVisualStyleBackColor = False
        '
        'BtnKapat
        '
        Me.BtnKapat.BackColor = System.Drawing.Color.White
        Me.BtnKapat.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BtnKapat.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.BtnKapat.Location = New System.Drawing.Point(0, 332)
        Me.BtnKapat.Name = "BtnKapat"
        Me.BtnKapat.Size = New System.Drawing.Size(344, 29)
        Me.BtnKapat.TabIndex = 2
        Me.BtnKapat.Text = "İPTAL"
        Me.BtnKapat.UseVisualStyleBackColor = False
        '
        'Frm11PuantajSatırekle
        '
        Me.AcceptButton = Me.BtnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.PowderBlue
        Me.CancelButton = Me.BtnKapat
        Me.ClientSize = New System.Drawing.Size(344, 361)
        Me.ControlBox = False
        Me.Controls.Add(Me.GridTürler)
        Me.Controls.Add(Me.BtnOK)
        Me.Controls.Add(Me.BtnKapat)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "Frm11PuantajSatırekle"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "EKDERS TÜRÜ SEÇİN"
        CType(Me.GridTürler, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents GridTürler As System.Windows.Forms.DataGridView
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents BtnOK As System.Windows.Forms.Button
    Friend WithEvents BtnKapat As System.Windows.Forms.Button
End Class
