<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm553NakitParametre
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
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.GridVeriler = New System.Windows.Forms.DataGridView()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.GridKodlar = New System.Windows.Forms.DataGridView()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column11 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column12 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column13 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column14 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column15 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column16 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column17 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column18 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BtnKaydet = New System.Windows.Forms.Button()
        Me.BtnKapat = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        CType(Me.GridVeriler, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        CType(Me.GridKodlar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.GridVeriler)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 6)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(420, 300)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "ÖDEME EMRİ BİLGİLERİ"
        '
        'GridVeriler
        '
        Me.GridVeriler.AllowUserToAddRows = False
        Me.GridVeriler.AllowUserToDeleteRows = False
        Me.GridVeriler.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.GridVeriler.BackgroundColor = System.Drawing.Color.White
        Me.GridVeriler.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column2})
        Me.GridVeriler.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridVeriler.Location = New System.Drawing.Point(3, 16)
        Me.GridVeriler.Name = "GridVeriler"
        Me.GridVeriler.RowHeadersVisible = False
        Me.GridVeriler.Size = New System.Drawing.Size(414, 281)
        Me.GridVeriler.TabIndex = 0
        '
        'Column1
        '
        Me.Column1.FillWeight = 45.0!
        Me.Column1.HeaderText = "BİLGİ"
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        '
        'Column2
        '
        Me.Column2.FillWeight = 55.0!
        Me.Column2.HeaderText = "DEĞER"
        Me.Column2.Name = "Column2"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.GridKodlar)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 312)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(860, 330)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "EKONOMİK VE FONKSİYONEL KODLAR"
        '
        'GridKodlar
        '
        Me.GridKodlar.AllowUserToAddRows = False
        Me.GridKodlar.AllowUserToDeleteRows = False
        Me.GridKodlar.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.GridKodlar.BackgroundColor = System.Drawing.Color.White
        Me.GridKodlar.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column3, Me.Column4, Me.Column5, Me.Column6, Me.Column7, Me.Column8, Me.Column9, Me.Column10, Me.Column11, Me.Column12, Me.Column13, Me.Column14, Me.Column15, Me.Column16, Me.Column17, Me.Column18})
        Me.GridKodlar.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridKodlar.Location = New System.Drawing.Point(3, 16)
        Me.GridKodlar.Name = "GridKodlar"
        Me.GridKodlar.RowHeadersVisible = False
        Me.GridKodlar.Size = New System.Drawing.Size(854, 311)
        Me.GridKodlar.TabIndex = 0
        '
        'Column3
        '
        Me.Column3.FillWeight = 220.0!
        Me.Column3.HeaderText = "HESAP AYRINTI ADI"
        Me.Column3.Name = "ayrıntı"
        Me.Column3.ReadOnly = True
        '
        'Column4
        '
        Me.Column4.FillWeight = 60.0!
        Me.Column4.HeaderText = "HESAP NO"
        Me.Column4.Name = "hesap"
        '
        'Column5
        '
        Me.Column5.FillWeight = 30.0!
        Me.Column5.HeaderText = "K1"
        Me.Column5.Name = "K1"
        '
        'Column6
        '
        Me.Column6.FillWeight = 30.0!
        Me.Column6.HeaderText = "K2"
        Me.Column6.Name = "K2"
        '
        'Column7
        '
        Me.Column7.FillWeight = 30.0!
        Me.Column7.HeaderText = "K3"
        Me.Column7.Name = "K3"
        '
        'Column8
        '
        Me.Column8.FillWeight = 30.0!
        Me.Column8.HeaderText = "K4"
        Me.Column8.Name = "K4"
        '
        'Column9
        '
        Me.Column9.FillWeight = 30.0!
        Me.Column9.HeaderText = "K5"
        Me.Column9.Name = "K5"
        '
        'Column10
        '
        Me.Column10.FillWeight = 30.0!
        Me.Column10.HeaderText = "F1"
        Me.Column10.Name = "F1"
        '
        'Column11
        '
        Me.Column11.FillWeight = 30.0!
        Me.Column11.HeaderText = "F2"
        Me.Column11.Name = "F2"
        '
        'Column12
        '
        Me.Column12.FillWeight = 30.0!
        Me.Column12.HeaderText = "F3"
        Me.Column12.Name = "F3"
        '
        'Column13
        '
        Me.Column13.FillWeight = 30.0!
        Me.Column13.HeaderText = "F4"
        Me.Column13.Name = "F4"
        '
        'Column14
        '
        Me.Column14.FillWeight = 40.0!
        Me.Column14.HeaderText = "FİNANS"
        Me.Column14.Name = "FNKOD"
        '
        'Column15
        '
        Me.Column15.FillWeight = 30.0!
        Me.Column15.HeaderText = "E1"
        Me.Column15.Name = "E1"
        '
        'Column16
        '
        Me.Column16.FillWeight = 30.0!
        Me.Column16.HeaderText = "E2"
        Me.Column16.Name = "E2"
        '
        'Column17
        '
        Me.Column17.FillWeight = 30.0!
        Me.Column17.HeaderText = "E3"
        Me.Column17.Name = "E3"
        '
        'Column18
        '
        Me.Column18.FillWeight = 30.0!
        Me.Column18.HeaderText = "E4"
        Me.Column18.Name = "E4"
        '
        'BtnKaydet
        '
        Me.BtnKaydet.Location = New System.Drawing.Point(448, 22)
        Me.BtnKaydet.Name = "BtnKaydet"
        Me.BtnKaydet.Size = New System.Drawing.Size(200, 40)
        Me.BtnKaydet.TabIndex = 2
        Me.BtnKaydet.Text = "KAYDET"
        Me.BtnKaydet.UseVisualStyleBackColor = True
        '
        'BtnKapat
        '
        Me.BtnKapat.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BtnKapat.Location = New System.Drawing.Point(448, 68)
        Me.BtnKapat.Name = "BtnKapat"
        Me.BtnKapat.Size = New System.Drawing.Size(200, 40)
        Me.BtnKapat.TabIndex = 3
        Me.BtnKapat.Text = "KAPAT"
        Me.BtnKapat.UseVisualStyleBackColor = True
        '
        'Frm553NakitParametre
        '
        Me.AcceptButton = Me.BtnKaydet
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.CancelButton = Me.BtnKapat
        Me.ClientSize = New System.Drawing.Size(884, 654)
        Me.Controls.Add(Me.BtnKapat)
        Me.Controls.Add(Me.BtnKaydet)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Frm553NakitParametre"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ÖDEME EMRİ VERİLERİ"
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.GridVeriler, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.GridKodlar, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents GridVeriler As DataGridView
    Friend WithEvents Column1 As DataGridViewTextBoxColumn
    Friend WithEvents Column2 As DataGridViewTextBoxColumn
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents GridKodlar As DataGridView
    Friend WithEvents Column3 As DataGridViewTextBoxColumn
    Friend WithEvents Column4 As DataGridViewTextBoxColumn
    Friend WithEvents Column5 As DataGridViewTextBoxColumn
    Friend WithEvents Column6 As DataGridViewTextBoxColumn
    Friend WithEvents Column7 As DataGridViewTextBoxColumn
    Friend WithEvents Column8 As DataGridViewTextBoxColumn
    Friend WithEvents Column9 As DataGridViewTextBoxColumn
    Friend WithEvents Column10 As DataGridViewTextBoxColumn
    Friend WithEvents Column11 As DataGridViewTextBoxColumn
    Friend WithEvents Column12 As DataGridViewTextBoxColumn
    Friend WithEvents Column13 As DataGridViewTextBoxColumn
    Friend WithEvents Column14 As DataGridViewTextBoxColumn
    Friend WithEvents Column15 As DataGridViewTextBoxColumn
    Friend WithEvents Column16 As DataGridViewTextBoxColumn
    Friend WithEvents Column17 As DataGridViewTextBoxColumn
    Friend WithEvents Column18 As DataGridViewTextBoxColumn
    Friend WithEvents BtnKaydet As Button
    Friend WithEvents BtnKapat As Button
End Class
