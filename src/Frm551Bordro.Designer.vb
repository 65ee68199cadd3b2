Partial Class Frm551Bordro
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.GridÖgretmenler = New System.Windows.Forms.DataGridView()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.GridEkders = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.GridHakedisler = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.GridKesintiler = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.TxtNET = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.BtnYazdırBordro = New System.Windows.Forms.Button()
        Me.BtnBankaList = New System.Windows.Forms.Button()
        Me.BtnSGK = New System.Windows.Forms.Button()
        Me.BtnNakit = New System.Windows.Forms.Button()
        Me.BtnNakitBilgiler = New System.Windows.Forms.Button()
        Me.BtnKapat = New System.Windows.Forms.Button()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.ComboStatü = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.GroupBox1.SuspendLayout()
        CType(Me.GridÖgretmenler, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        CType(Me.GridEkders, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        CType(Me.GridHakedisler, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox4.SuspendLayout()
        CType(Me.GridKesintiler, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.GridÖgretmenler)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 62)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(330, 560)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "ÖĞRETMENLER"
        '
        'GridÖgretmenler
        '
        Me.GridÖgretmenler.AllowUserToAddRows = False
        Me.GridÖgretmenler.AllowUserToDeleteRows = False
        Me.GridÖgretmenler.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.GridÖgretmenler.BackgroundColor = System.Drawing.Color.White
        Me.GridÖgretmenler.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column3, Me.Column2, Me.Column7})
        Me.GridÖgretmenler.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridÖgretmenler.Location = New System.Drawing.Point(3, 16)
        Me.GridÖgretmenler.MultiSelect = False
        Me.GridÖgretmenler.Name = "GridÖgretmenler"
        Me.GridÖgretmenler.ReadOnly = True
        Me.GridÖgretmenler.RowHeadersVisible = False
        Me.GridÖgretmenler.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.GridÖgretmenler.Size = New System.Drawing.Size(324, 541)
        Me.GridÖgretmenler.TabIndex = 0
        '
        'Column1
        '
        Me.Column1.FillWeight = 15.0!
        Me.Column1.HeaderText = "S.NO"
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        '
        'Column3
        '
        Me.Column3.FillWeight = 40.0!
        Me.Column3.HeaderText = "TCNO"
        Me.Column3.Name = "Column3"
        Me.Column3.ReadOnly = True
        '
        'Column2
        '
        Me.Column2.FillWeight = 55.0!
        Me.Column2.HeaderText = "ADI SOYADI"
        Me.Column2.Name = "Column2"
        Me.Column2.ReadOnly = True
        '
        'Column7
        '
        Me.Column7.FillWeight = 50.0!
        Me.Column7.HeaderText = "GÖREVİ"
        Me.Column7.Name = "Column7"
        Me.Column7.ReadOnly = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.GridEkders)
        Me.GroupBox2.Location = New System.Drawing.Point(350, 6)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(350, 150)
        Me.GroupBox2.TabIndex = 2
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "EK DERS SAATLERİ"
        '
        'GridEkders
        '
        Me.GridEkders.AllowUserToAddRows = False
        Me.GridEkders.AllowUserToDeleteRows = False
        Me.GridEkders.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.GridEkders.BackgroundColor = System.Drawing.Color.White
        Me.GridEkders.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1, Me.Column4, Me.Column5, Me.Column6})
        Me.GridEkders.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridEkders.Location = New System.Drawing.Point(3, 16)
        Me.GridEkders.Name = "GridEkders"
        Me.GridEkders.ReadOnly = True
        Me.GridEkders.RowHeadersVisible = False
        Me.GridEkders.Size = New System.Drawing.Size(344, 131)
        Me.GridEkders.TabIndex = 0
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.FillWeight = 70.0!
        Me.DataGridViewTextBoxColumn1.HeaderText = "EK DERS TÜRÜ"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        '
        'Column4
        '
        Me.Column4.FillWeight = 25.0!
        Me.Column4.HeaderText = "SAAT"
        Me.Column4.Name = "Column4"
        Me.Column4.ReadOnly = True
        '
        'Column5
        '
        Me.Column5.FillWeight = 30.0!
        Me.Column5.HeaderText = "BİRİM ÜCRET"
        Me.Column5.Name = "Column5"
        Me.Column5.ReadOnly = True
        '
        'Column6
        '
        Me.Column6.FillWeight = 35.0!
        Me.Column6.HeaderText = "TUTAR"
        Me.Column6.Name = "Column6"
        Me.Column6.ReadOnly = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.GridHakedisler)
        Me.GroupBox3.Location = New System.Drawing.Point(350, 162)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(350, 460)
        Me.GroupBox3.TabIndex = 3
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "HAKEDİŞLER"
        '
        'GridHakedisler
        '
        Me.GridHakedisler.AllowUserToAddRows = False
        Me.GridHakedisler.AllowUserToDeleteRows = False
        Me.GridHakedisler.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.GridHakedisler.BackgroundColor = System.Drawing.Color.White
        Me.GridHakedisler.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn2, Me.DataGridViewTextBoxColumn5})
        Me.GridHakedisler.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridHakedisler.Location = New System.Drawing.Point(3, 16)
        Me.GridHakedisler.Name = "GridHakedisler"
        Me.GridHakedisler.ReadOnly = True
        Me.GridHakedisler.RowHeadersVisible = False
        Me.GridHakedisler.Size = New System.Drawing.Size(344, 441)
        Me.GridHakedisler.TabIndex = 0
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.FillWeight = 70.0!
        Me.DataGridViewTextBoxColumn2.HeaderText = "HAKEDİŞLER"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        '
        'DataGridViewTextBoxColumn5
        '
        Me.DataGridViewTextBoxColumn5.FillWeight = 30.0!
        Me.DataGridViewTextBoxColumn5.HeaderText = "TUTAR"
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.ReadOnly = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.GridKesintiler)
        Me.GroupBox4.Location = New System.Drawing.Point(708, 6)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(350, 290)
        Me.GroupBox4.TabIndex = 4
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "KESİNTİLER"
        '
        'GridKesintiler
        '
        Me.GridKesintiler.AllowUserToAddRows = False
        Me.GridKesintiler.AllowUserToDeleteRows = False
        Me.GridKesintiler.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.GridKesintiler.BackgroundColor = System.Drawing.Color.White
        Me.GridKesintiler.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn3, Me.DataGridViewTextBoxColumn4})
        Me.GridKesintiler.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridKesintiler.Location = New System.Drawing.Point(3, 16)
        Me.GridKesintiler.Name = "GridKesintiler"
        Me.GridKesintiler.ReadOnly = True
        Me.GridKesintiler.RowHeadersVisible = False
        Me.GridKesintiler.Size = New System.Drawing.Size(344, 271)
        Me.GridKesintiler.TabIndex = 0
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.FillWeight = 70.0!
        Me.DataGridViewTextBoxColumn3.HeaderText = "KESİNTİLER"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.ReadOnly = True
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.FillWeight = 30.0!
        Me.DataGridViewTextBoxColumn4.HeaderText = "TUTAR"
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.ReadOnly = True
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.TxtNET)
        Me.GroupBox5.Controls.Add(Me.Label1)
        Me.GroupBox5.Location = New System.Drawing.Point(708, 302)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(350, 60)
        Me.GroupBox5.TabIndex = 5
        Me.GroupBox5.TabStop = False
        '
        'TxtNET
        '
        Me.TxtNET.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.TxtNET.Location = New System.Drawing.Point(170, 20)
        Me.TxtNET.Name = "TxtNET"
        Me.TxtNET.ReadOnly = True
        Me.TxtNET.Size = New System.Drawing.Size(170, 26)
        Me.TxtNET.TabIndex = 1
        Me.TxtNET.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label1.Location = New System.Drawing.Point(10, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(150, 26)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "NET ÖDENEN"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.BtnYazdırBordro)
        Me.GroupBox6.Controls.Add(Me.BtnBankaList)
        Me.GroupBox6.Controls.Add(Me.BtnSGK)
        Me.GroupBox6.Controls.Add(Me.BtnNakit)
        Me.GroupBox6.Controls.Add(Me.BtnNakitBilgiler)
        Me.GroupBox6.Controls.Add(Me.BtnKapat)
        Me.GroupBox6.Location = New System.Drawing.Point(708, 368)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(350, 254)
        Me.GroupBox6.TabIndex = 6
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "RAPORLAR"
        '
        'BtnYazdırBordro
        '
        Me.BtnYazdırBordro.Location = New System.Drawing.Point(10, 19)
        Me.BtnYazdırBordro.Name = "BtnYazdırBordro"
        Me.BtnYazdırBordro.Size = New System.Drawing.Size(330, 33)
        Me.BtnYazdırBordro.TabIndex = 0
        Me.BtnYazdırBordro.Text = "BORDRO YAZDIR"
        Me.BtnYazdırBordro.UseVisualStyleBackColor = True
        '
        'BtnBankaList
        '
        Me.BtnBankaList.Location = New System.Drawing.Point(10, 57)
        Me.BtnBankaList.Name = "BtnBankaList"
        Me.BtnBankaList.Size = New System.Drawing.Size(330, 33)
        Me.BtnBankaList.TabIndex = 1
        Me.BtnBankaList.Text = "BANKA LİSTESİ"
        Me.BtnBankaList.UseVisualStyleBackColor = True
        '
        'BtnSGK
        '
        Me.BtnSGK.Location = New System.Drawing.Point(10, 95)
        Me.BtnSGK.Name = "BtnSGK"
        Me.BtnSGK.Size = New System.Drawing.Size(330, 33)
        Me.BtnSGK.TabIndex = 2
        Me.BtnSGK.Text = "SGK LİSTESİ"
        Me.BtnSGK.UseVisualStyleBackColor = True
        '
        'BtnNakit
        '
        Me.BtnNakit.Location = New System.Drawing.Point(10, 133)
        Me.BtnNakit.Name = "BtnNakit"
        Me.BtnNakit.Size = New System.Drawing.Size(330, 33)
        Me.BtnNakit.TabIndex = 3
        Me.BtnNakit.Text = "ÖDEME EMRİ BELGESİ"
        Me.BtnNakit.UseVisualStyleBackColor = True
        '
        'BtnNakitBilgiler
        '
        Me.BtnNakitBilgiler.Location = New System.Drawing.Point(10, 171)
        Me.BtnNakitBilgiler.Name = "BtnNakitBilgiler"
        Me.BtnNakitBilgiler.Size = New System.Drawing.Size(330, 33)
        Me.BtnNakitBilgiler.TabIndex = 4
        Me.BtnNakitBilgiler.Text = "ÖDEME EMRİ VERİLERİ"
        Me.BtnNakitBilgiler.UseVisualStyleBackColor = True
        '
        'BtnKapat
        '
        Me.BtnKapat.Location = New System.Drawing.Point(10, 212)
        Me.BtnKapat.Name = "BtnKapat"
        Me.BtnKapat.Size = New System.Drawing.Size(330, 33)
        Me.BtnKapat.TabIndex = 5
        Me.BtnKapat.Text = "KAPAT"
        Me.BtnKapat.UseVisualStyleBackColor = True
        '
        'ImageList1
        '
        Me.ImageList1.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.ImageList1.ImageSize = New System.Drawing.Size(16, 16)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.ComboStatü)
        Me.GroupBox7.Controls.Add(Me.Label2)
        Me.GroupBox7.Location = New System.Drawing.Point(12, 6)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(330, 50)
        Me.GroupBox7.TabIndex = 0
        Me.GroupBox7.TabStop = False
        '
        'ComboStatü
        '
        Me.ComboStatü.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboStatü.FormattingEnabled = True
        Me.ComboStatü.Location = New System.Drawing.Point(76, 18)
        Me.ComboStatü.Name = "ComboStatü"
        Me.ComboStatü.Size = New System.Drawing.Size(244, 21)
        Me.ComboStatü.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(6, 18)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(64, 21)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "STATÜ :"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Frm551Bordro
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1070, 634)
        Me.Controls.Add(Me.GroupBox7)
        Me.Controls.Add(Me.GroupBox6)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "Frm551Bordro"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ÜCRETLİ BORDROSU"
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.GridÖgretmenler, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.GridEkders, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        CType(Me.GridHakedisler, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox4.ResumeLayout(False)
        CType(Me.GridKesintiler, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox7.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
