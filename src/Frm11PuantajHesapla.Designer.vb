Partial Class Frm11PuantajHesapla
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.CBoxTümü = New System.Windows.Forms.CheckBox()
        Me.DTbaşTarih0 = New System.Windows.Forms.DateTimePicker()
        Me.DTSonTarih0 = New System.Windows.Forms.DateTimePicker()
        Me.DTbaşTarih = New System.Windows.Forms.DateTimePicker()
        Me.DTsonTarih = New System.Windows.Forms.DateTimePicker()
        Me.GridPersonel = New System.Windows.Forms.DataGridView()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.LBLpersonelSayısı = New System.Windows.Forms.Label()
        Me.LBLPersonelSeçilen = New System.Windows.Forms.Label()
        Me.BtnHesapla = New System.Windows.Forms.Button()
        Me.BtnDur = New System.Windows.Forms.Button()
        Me.BarHesapla = New System.Windows.Forms.ProgressBar()
        Me.BtnKapat = New System.Windows.Forms.Button()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.GridPuantaj = New System.Windows.Forms.DataGridView()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.BtnYazdirPuantaj = New System.Windows.Forms.Button()
        Me.BtnYazdirİcmal = New System.Windows.Forms.Button()
        Me.BtnPDFögretmen = New System.Windows.Forms.Button()
        Me.BtnKBSaktar = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TxtStrYük = New System.Windows.Forms.TextBox()
        Me.BtnPuantajKaydet = New System.Windows.Forms.Button()
        Me.BtnKayıtlıPuantajAl = New System.Windows.Forms.Button()
        Me.BarKayıtlıPuantaj = New System.Windows.Forms.ProgressBar()
        Me.BtnPuantajKapat = New System.Windows.Forms.Button()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.GridHesaplama = New System.Windows.Forms.DataGridView()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.GridKayit = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column11 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column12 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GridKodlar = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GridKBS = New System.Windows.Forms.DataGridView()
        Me.Column9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.GridDefter = New System.Windows.Forms.DataGridView()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.BtnDefterOlustur = New System.Windows.Forms.Button()
        Me.BtnDefterPDFaktar = New System.Windows.Forms.Button()
        Me.BtnDefterExcelAktar = New System.Windows.Forms.Button()
        Me.BarDef = New System.Windows.Forms.ProgressBar()
        Me.BtnDefterKapat = New System.Windows.Forms.Button()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.SATIREKLEToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SATIRSİLToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        CType(Me.GridPersonel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox4.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.GridPuantaj, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox6.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.GridHesaplama, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.GridKayit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridKodlar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridKBS, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage4.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        CType(Me.GridDefter, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox7.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(1264, 761)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.GroupBox5)
        Me.TabPage1.Controls.Add(Me.GroupBox4)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(1256, 735)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "PERSONEL SEÇİMİ"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.CBoxTümü)
        Me.GroupBox5.Controls.Add(Me.DTbaşTarih0)
        Me.GroupBox5.Controls.Add(Me.DTSonTarih0)
        Me.GroupBox5.Controls.Add(Me.DTbaşTarih)
        Me.GroupBox5.Controls.Add(Me.DTsonTarih)
        Me.GroupBox5.Controls.Add(Me.GridPersonel)
        Me.GroupBox5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox5.Location = New System.Drawing.Point(3, 63)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(1250, 669)
        Me.GroupBox5.TabIndex = 1
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "PERSONEL"
        '
        'CBoxTümü
        '
        Me.CBoxTümü.BackColor = System.Drawing.SystemColors.Control
        Me.CBoxTümü.CheckAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CBoxTümü.Location = New System.Drawing.Point(40, 16)
        Me.CBoxTümü.Name = "CBoxTümü"
        Me.CBoxTümü.Size = New System.Drawing.Size(40, 56)
        Me.CBoxTümü.TabIndex = 1
        Me.CBoxTümü.UseVisualStyleBackColor = False
        '
        'DTbaşTarih0
        '
        Me.DTbaşTarih0.CustomFormat = "dd.MM.yyyy"
        Me.DTbaşTarih0.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DTbaşTarih0.Location = New System.Drawing.Point(700, 16)
        Me.DTbaşTarih0.Name = "DTbaşTarih0"
        Me.DTbaşTarih0.Size = New System.Drawing.Size(100, 20)
        Me.DTbaşTarih0.TabIndex = 2
        '
        'DTSonTarih0
        '
        Me.DTSonTarih0.CustomFormat = "dd.MM.yyyy"
        Me.DTSonTarih0.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DTSonTarih0.Location = New System.Drawing.Point(800, 16)
        Me.DTSonTarih0.Name = "DTSonTarih0"
        Me.DTSonTarih0.Size = New System.Drawing.Size(100, 20)
        Me.DTSonTarih0.TabIndex = 3
        '
        'DTbaşTarih
        '
        Me.DTbaşTarih.CustomFormat = "dd.MM.yyyy"
        Me.DTbaşTarih.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DTbaşTarih.Location = New System.Drawing.Point(700, 76)
        Me.DTbaşTarih.Name = "DTbaşTarih"
        Me.DTbaşTarih.Size = New System.Drawing.Size(100, 20)
        Me.DTbaşTarih.TabIndex = 4
        '
        'DTsonTarih
        '
        Me.DTsonTarih.CustomFormat = "dd.MM.yyyy"
        Me.DTsonTarih.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DTsonTarih.Location = New System.Drawing.Point(800, 76)
        Me.DTsonTarih.Name = "DTsonTarih"
        Me.DTsonTarih.Size = New System.Drawing.Size(100, 20)
        Me.DTsonTarih.TabIndex = 5
        '
        'GridPersonel
        '
        Me.GridPersonel.AllowUserToAddRows = False
        Me.GridPersonel.AllowUserToDeleteRows = False
        Me.GridPersonel.AllowUserToResizeRows = False
        Me.GridPersonel.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.GridPersonel.BackgroundColor = System.Drawing.SystemColors.Window
        Me.GridPersonel.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.GridPersonel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridPersonel.Location = New System.Drawing.Point(3, 16)
        Me.GridPersonel.MultiSelect = False
        Me.GridPersonel.Name = "GridPersonel"
        Me.GridPersonel.ReadOnly = True
        Me.GridPersonel.RowHeadersVisible = False
        Me.GridPersonel.Size = New System.Drawing.Size(1244, 650)
        Me.GridPersonel.TabIndex = 0
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.LBLpersonelSayısı)
        Me.GroupBox4.Controls.Add(Me.LBLPersonelSeçilen)
        Me.GroupBox4.Controls.Add(Me.BtnHesapla)
        Me.GroupBox4.Controls.Add(Me.BtnDur)
        Me.GroupBox4.Controls.Add(Me.BarHesapla)
        Me.GroupBox4.Controls.Add(Me.BtnKapat)
        Me.GroupBox4.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBox4.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(1250, 60)
        Me.GroupBox4.TabIndex = 0
        Me.GroupBox4.TabStop = False
        '
        'LBLpersonelSayısı
        '
        Me.LBLpersonelSayısı.Location = New System.Drawing.Point(8, 16)
        Me.LBLpersonelSayısı.Name = "LBLpersonelSayısı"
        Me.LBLpersonelSayısı.Size = New System.Drawing.Size(150, 16)
        Me.LBLpersonelSayısı.TabIndex = 0
        Me.LBLpersonelSayısı.Text = "Personel Sayısı: 0"
        '
        'LBLPersonelSeçilen
        '
        Me.LBLPersonelSeçilen.Location = New System.Drawing.Point(8, 36)
        Me.LBLPersonelSeçilen.Name = "LBLPersonelSeçilen"
        Me.LBLPersonelSeçilen.Size = New System.Drawing.Size(150, 16)
        Me.LBLPersonelSeçilen.TabIndex = 1
        Me.LBLPersonelSeçilen.Text = "Seçilen: 0"
        '
        'BtnHesapla
        '
        Me.BtnHesapla.Enabled = False
        Me.BtnHesapla.Location = New System.Drawing.Point(170, 14)
        Me.BtnHesapla.Name = "BtnHesapla"
        Me.BtnHesapla.Size = New System.Drawing.Size(160, 38)
        Me.BtnHesapla.TabIndex = 2
        Me.BtnHesapla.Text = "PUANTAJ HESAPLA"
        Me.BtnHesapla.UseVisualStyleBackColor = True
        '
        'BtnDur
        '
        Me.BtnDur.Location = New System.Drawing.Point(336, 14)
        Me.BtnDur.Name = "BtnDur"
        Me.BtnDur.Size = New System.Drawing.Size(80, 38)
        Me.BtnDur.TabIndex = 3
        Me.BtnDur.Text = "DUR"
        Me.BtnDur.UseVisualStyleBackColor = True
        '
        'BarHesapla
        '
        Me.BarHesapla.Location = New System.Drawing.Point(422, 22)
        Me.BarHesapla.Name = "BarHesapla"
        Me.BarHesapla.Size = New System.Drawing.Size(300, 22)
        Me.BarHesapla.TabIndex = 4
        '
        'BtnKapat
        '
        Me.BtnKapat.Location = New System.Drawing.Point(728, 14)
        Me.BtnKapat.Name = "BtnKapat"
        Me.BtnKapat.Size = New System.Drawing.Size(80, 38)
        Me.BtnKapat.TabIndex = 5
        Me.BtnKapat.Text = "KAPAT"
        Me.BtnKapat.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.GroupBox3)
        Me.TabPage2.Controls.Add(Me.GroupBox6)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(1256, 735)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "EK DERS PUANTAJI"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.GridPuantaj)
        Me.GroupBox3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox3.Location = New System.Drawing.Point(3, 63)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(1250, 669)
        Me.GroupBox3.TabIndex = 1
        Me.GroupBox3.TabStop = False
        '
        'GridPuantaj
        '
        Me.GridPuantaj.AllowUserToAddRows = False
        Me.GridPuantaj.AllowUserToDeleteRows = False
        Me.GridPuantaj.AllowUserToResizeRows = False
        Me.GridPuantaj.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.GridPuantaj.BackgroundColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.BottomCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.GridPuantaj.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.GridPuantaj.ColumnHeadersHeight = 70
        Me.GridPuantaj.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.GridPuantaj.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridPuantaj.Location = New System.Drawing.Point(3, 16)
        Me.GridPuantaj.Name = "GridPuantaj"
        Me.GridPuantaj.RowHeadersVisible = False
        Me.GridPuantaj.Size = New System.Drawing.Size(1244, 650)
        Me.GridPuantaj.TabIndex = 0
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.BtnYazdirPuantaj)
        Me.GroupBox6.Controls.Add(Me.BtnYazdirİcmal)
        Me.GroupBox6.Controls.Add(Me.BtnPDFögretmen)
        Me.GroupBox6.Controls.Add(Me.BtnKBSaktar)
        Me.GroupBox6.Controls.Add(Me.Label1)
        Me.GroupBox6.Controls.Add(Me.TxtStrYük)
        Me.GroupBox6.Controls.Add(Me.BtnPuantajKaydet)
        Me.GroupBox6.Controls.Add(Me.BtnKayıtlıPuantajAl)
        Me.GroupBox6.Controls.Add(Me.BarKayıtlıPuantaj)
        Me.GroupBox6.Controls.Add(Me.BtnPuantajKapat)
        Me.GroupBox6.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBox6.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(1250, 60)
        Me.GroupBox6.TabIndex = 0
        Me.GroupBox6.TabStop = False
        '
        'BtnYazdirPuantaj
        '
        Me.BtnYazdirPuantaj.Enabled = False
        Me.BtnYazdirPuantaj.Location = New System.Drawing.Point(8, 14)
        Me.BtnYazdirPuantaj.Name = "BtnYazdirPuantaj"
        Me.BtnYazdirPuantaj.Size = New System.Drawing.Size(110, 38)
        Me.BtnYazdirPuantaj.TabIndex = 0
        Me.BtnYazdirPuantaj.Text = "PUANTAJ YAZDIR"
        Me.BtnYazdirPuantaj.UseVisualStyleBackColor = True
        '
        'BtnYazdirİcmal
        '
        Me.BtnYazdirİcmal.Enabled = False
        Me.BtnYazdirİcmal.Location = New System.Drawing.Point(124, 14)
        Me.BtnYazdirİcmal.Name = "BtnYazdirİcmal"
        Me.BtnYazdirİcmal.Size = New System.Drawing.Size(110, 38)
        Me.BtnYazdirİcmal.TabIndex = 1
        Me.BtnYazdirİcmal.Text = "İCMAL YAZDIR"
        Me.BtnYazdirİcmal.UseVisualStyleBackColor = True
        '
        'BtnPDFögretmen
        '
        Me.BtnPDFögretmen.Enabled = False
        Me.BtnPDFögretmen.Location = New System.Drawing.Point(240, 14)
        Me.BtnPDFögretmen.Name = "BtnPDFögretmen"
        Me.BtnPDFögretmen.Size = New System.Drawing.Size(110, 38)
        Me.BtnPDFögretmen.TabIndex = 2
        Me.BtnPDFögretmen.Text = "ÖĞRETMEN PDF"
        Me.BtnPDFögretmen.UseVisualStyleBackColor = True
        '
        'BtnKBSaktar
        '
        Me.BtnKBSaktar.Enabled = False
        Me.BtnKBSaktar.Location = New System.Drawing.Point(356, 14)
        Me.BtnKBSaktar.Name = "BtnKBSaktar"
        Me.BtnKBSaktar.Size = New System.Drawing.Size(110, 38)
        Me.BtnKBSaktar.TabIndex = 3
        Me.BtnKBSaktar.Text = "KBS AKTAR"
        Me.BtnKBSaktar.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(472, 18)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(90, 30)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "PDF SATIR YÜKSEKLİĞİ"
        '
        'TxtStrYük
        '
        Me.TxtStrYük.Location = New System.Drawing.Point(566, 24)
        Me.TxtStrYük.Name = "TxtStrYük"
        Me.TxtStrYük.Size = New System.Drawing.Size(40, 20)
        Me.TxtStrYük.TabIndex = 5
        '
        'BtnPuantajKaydet
        '
        Me.BtnPuantajKaydet.Enabled = False
        Me.BtnPuantajKaydet.Location = New System.Drawing.Point(620, 14)
        Me.BtnPuantajKaydet.Name = "BtnPuantajKaydet"
        Me.BtnPuantajKaydet.Size = New System.Drawing.Size(110, 38)
        Me.BtnPuantajKaydet.TabIndex = 6
        Me.BtnPuantajKaydet.Text = "PUANTAJI KAYDET"
        Me.BtnPuantajKaydet.UseVisualStyleBackColor = True
        '
        'BtnKayıtlıPuantajAl
        '
        Me.BtnKayıtlıPuantajAl.Location = New System.Drawing.Point(736, 14)
        Me.BtnKayıtlıPuantajAl.Name = "BtnKayıtlıPuantajAl"
        Me.BtnKayıtlıPuantajAl.Size = New System.Drawing.Size(110, 38)
        Me.BtnKayıtlıPuantajAl.TabIndex = 7
        Me.BtnKayıtlıPuantajAl.Text = "KAYITLI PUANTAJI AL"
        Me.BtnKayıtlıPuantajAl.UseVisualStyleBackColor = True
        '
        'BarKayıtlıPuantaj
        '
        Me.BarKayıtlıPuantaj.Location = New System.Drawing.Point(852, 22)
        Me.BarKayıtlıPuantaj.Name = "BarKayıtlıPuantaj"
        Me.BarKayıtlıPuantaj.Size = New System.Drawing.Size(200, 22)
        Me.BarKayıtlıPuantaj.TabIndex = 8
        Me.BarKayıtlıPuantaj.Visible = False
        '
        'BtnPuantajKapat
        '
        Me.BtnPuantajKapat.Location = New System.Drawing.Point(1058, 14)
        Me.BtnPuantajKapat.Name = "BtnPuantajKapat"
        Me.BtnPuantajKapat.Size = New System.Drawing.Size(80, 38)
        Me.BtnPuantajKapat.TabIndex = 9
        Me.BtnPuantajKapat.Text = "KAPAT"
        Me.BtnPuantajKapat.UseVisualStyleBackColor = True
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.GroupBox1)
        Me.TabPage3.Controls.Add(Me.GroupBox2)
        Me.TabPage3.Controls.Add(Me.GridKodlar)
        Me.TabPage3.Controls.Add(Me.GridKBS)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(1256, 735)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "HESAPLAMA"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.GridHesaplama)
        Me.GroupBox2.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(600, 400)
        Me.GroupBox2.TabIndex = 0
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "HAFTALIK HESAPLAMA"
        '
        'GridHesaplama
        '
        Me.GridHesaplama.AllowUserToAddRows = False
        Me.GridHesaplama.AllowUserToDeleteRows = False
        Me.GridHesaplama.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.GridHesaplama.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column2, Me.Column3, Me.Column4, Me.Column5, Me.Column6, Me.Column7, Me.Column8})
        Me.GridHesaplama.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridHesaplama.Location = New System.Drawing.Point(3, 16)
        Me.GridHesaplama.Name = "GridHesaplama"
        Me.GridHesaplama.RowHeadersVisible = False
        Me.GridHesaplama.Size = New System.Drawing.Size(594, 381)
        Me.GridHesaplama.TabIndex = 0
        '
        'Column1
        '
        Me.Column1.HeaderText = "KOD"
        Me.Column1.Name = "Column1"
        Me.Column1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Column2
        '
        Me.Column2.HeaderText = "1"
        Me.Column2.Name = "Column2"
        Me.Column2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Column3
        '
        Me.Column3.HeaderText = "2"
        Me.Column3.Name = "Column3"
        Me.Column3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Column4
        '
        Me.Column4.HeaderText = "3"
        Me.Column4.Name = "Column4"
        Me.Column4.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Column5
        '
        Me.Column5.HeaderText = "4"
        Me.Column5.Name = "Column5"
        Me.Column5.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Column6
        '
        Me.Column6.HeaderText = "5"
        Me.Column6.Name = "Column6"
        Me.Column6.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Column7
        '
        Me.Column7.HeaderText = "6"
        Me.Column7.Name = "Column7"
        Me.Column7.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Column8
        '
        Me.Column8.HeaderText = "7"
        Me.Column8.Name = "Column8"
        Me.Column8.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.GridKayit)
        Me.GroupBox1.Location = New System.Drawing.Point(612, 6)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(400, 200)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "KAYITLI PERSONEL"
        '
        'GridKayit
        '
        Me.GridKayit.AllowUserToAddRows = False
        Me.GridKayit.AllowUserToDeleteRows = False
        Me.GridKayit.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.GridKayit.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1, Me.Column10, Me.Column11, Me.Column12})
        Me.GridKayit.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridKayit.Location = New System.Drawing.Point(3, 16)
        Me.GridKayit.Name = "GridKayit"
        Me.GridKayit.RowHeadersVisible = False
        Me.GridKayit.Size = New System.Drawing.Size(394, 181)
        Me.GridKayit.TabIndex = 0
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.HeaderText = "SIRA"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        '
        'Column10
        '
        Me.Column10.HeaderText = "TCNO"
        Me.Column10.Name = "Column10"
        '
        'Column11
        '
        Me.Column11.HeaderText = "AD SOYAD"
        Me.Column11.Name = "Column11"
        '
        'Column12
        '
        Me.Column12.HeaderText = "GÖREVİ"
        Me.Column12.Name = "Column12"
        '
        'GridKodlar
        '
        Me.GridKodlar.AllowUserToAddRows = False
        Me.GridKodlar.AllowUserToDeleteRows = False
        Me.GridKodlar.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.GridKodlar.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn6, Me.DataGridViewTextBoxColumn7})
        Me.GridKodlar.Location = New System.Drawing.Point(612, 212)
        Me.GridKodlar.Name = "GridKodlar"
        Me.GridKodlar.RowHeadersVisible = False
        Me.GridKodlar.Size = New System.Drawing.Size(400, 194)
        Me.GridKodlar.TabIndex = 2
        '
        'DataGridViewTextBoxColumn6
        '
        Me.DataGridViewTextBoxColumn6.HeaderText = "KOD"
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        '
        'DataGridViewTextBoxColumn7
        '
        Me.DataGridViewTextBoxColumn7.HeaderText = "EKDERS TÜRÜ"
        Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        '
        'GridKBS
        '
        Me.GridKBS.AllowUserToAddRows = False
        Me.GridKBS.AllowUserToDeleteRows = False
        Me.GridKBS.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.GridKBS.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column9})
        Me.GridKBS.Location = New System.Drawing.Point(6, 412)
        Me.GridKBS.Name = "GridKBS"
        Me.GridKBS.RowHeadersVisible = False
        Me.GridKBS.Size = New System.Drawing.Size(1006, 300)
        Me.GridKBS.TabIndex = 3
        '
        'Column9
        '
        Me.Column9.HeaderText = "TCKN"
        Me.Column9.Name = "Column9"
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.GroupBox8)
        Me.TabPage4.Controls.Add(Me.GroupBox7)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(1256, 735)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "DEVAM DEFTERİ"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.GridDefter)
        Me.GroupBox8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox8.Location = New System.Drawing.Point(3, 63)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(1250, 669)
        Me.GroupBox8.TabIndex = 1
        Me.GroupBox8.TabStop = False
        '
        'GridDefter
        '
        Me.GridDefter.AllowUserToAddRows = False
        Me.GridDefter.AllowUserToDeleteRows = False
        Me.GridDefter.AllowUserToResizeRows = False
        Me.GridDefter.BackgroundColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.GridDefter.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.GridDefter.ColumnHeadersHeight = 90
        Me.GridDefter.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.GridDefter.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridDefter.Location = New System.Drawing.Point(3, 16)
        Me.GridDefter.Name = "GridDefter"
        Me.GridDefter.RowHeadersVisible = False
        Me.GridDefter.Size = New System.Drawing.Size(1244, 650)
        Me.GridDefter.TabIndex = 0
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.BtnDefterOlustur)
        Me.GroupBox7.Controls.Add(Me.BtnDefterPDFaktar)
        Me.GroupBox7.Controls.Add(Me.BtnDefterExcelAktar)
        Me.GroupBox7.Controls.Add(Me.BarDef)
        Me.GroupBox7.Controls.Add(Me.BtnDefterKapat)
        Me.GroupBox7.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBox7.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(1250, 60)
        Me.GroupBox7.TabIndex = 0
        Me.GroupBox7.TabStop = False
        '
        'BtnDefterOlustur
        '
        Me.BtnDefterOlustur.Location = New System.Drawing.Point(8, 14)
        Me.BtnDefterOlustur.Name = "BtnDefterOlustur"
        Me.BtnDefterOlustur.Size = New System.Drawing.Size(120, 38)
        Me.BtnDefterOlustur.TabIndex = 0
        Me.BtnDefterOlustur.Text = "DEFTER OLUŞTUR"
        Me.BtnDefterOlustur.UseVisualStyleBackColor = True
        '
        'BtnDefterPDFaktar
        '
        Me.BtnDefterPDFaktar.Enabled = False
        Me.BtnDefterPDFaktar.Location = New System.Drawing.Point(134, 14)
        Me.BtnDefterPDFaktar.Name = "BtnDefterPDFaktar"
        Me.BtnDefterPDFaktar.Size = New System.Drawing.Size(120, 38)
        Me.BtnDefterPDFaktar.TabIndex = 1
        Me.BtnDefterPDFaktar.Text = "PDF AKTAR"
        Me.BtnDefterPDFaktar.UseVisualStyleBackColor = True
        '
        'BtnDefterExcelAktar
        '
        Me.BtnDefterExcelAktar.Enabled = False
        Me.BtnDefterExcelAktar.Location = New System.Drawing.Point(260, 14)
        Me.BtnDefterExcelAktar.Name = "BtnDefterExcelAktar"
        Me.BtnDefterExcelAktar.Size = New System.Drawing.Size(120, 38)
        Me.BtnDefterExcelAktar.TabIndex = 2
        Me.BtnDefterExcelAktar.Text = "EXCEL AKTAR"
        Me.BtnDefterExcelAktar.UseVisualStyleBackColor = True
        '
        'BarDef
        '
        Me.BarDef.Location = New System.Drawing.Point(386, 22)
        Me.BarDef.Name = "BarDef"
        Me.BarDef.Size = New System.Drawing.Size(300, 22)
        Me.BarDef.TabIndex = 3
        Me.BarDef.Visible = False
        '
        'BtnDefterKapat
        '
        Me.BtnDefterKapat.Location = New System.Drawing.Point(692, 14)
        Me.BtnDefterKapat.Name = "BtnDefterKapat"
        Me.BtnDefterKapat.Size = New System.Drawing.Size(80, 38)
        Me.BtnDefterKapat.TabIndex = 4
        Me.BtnDefterKapat.Text = "KAPAT"
        Me.BtnDefterKapat.UseVisualStyleBackColor = True
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SATIREKLEToolStripMenuItem, Me.SATIRSİLToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(133, 48)
        '
        'SATIREKLEToolStripMenuItem
        '
        Me.SATIREKLEToolStripMenuItem.Name = "SATIREKLEToolStripMenuItem"
        Me.SATIREKLEToolStripMenuItem.Size = New System.Drawing.Size(132, 22)
        Me.SATIREKLEToolStripMenuItem.Text = "SATIR EKLE"
        '
        'SATIRSİLToolStripMenuItem
        '
        Me.SATIRSİLToolStripMenuItem.Name = "SATIRSİLToolStripMenuItem"
        Me.SATIRSİLToolStripMenuItem.Size = New System.Drawing.Size(132, 22)
        Me.SATIRSİLToolStripMenuItem.Text = "SATIR SİL"
        '
        'ImageList1
        '
        Me.ImageList1.ColorDepth = System.Windows.Forms.ColorDepth.Depth8Bit
        Me.ImageList1.ImageSize = New System.Drawing.Size(16, 16)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        '
        'Frm11PuantajHesapla
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1264, 761)
        Me.Controls.Add(Me.TabControl1)
        Me.Name = "Frm11PuantajHesapla"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "EK DERS PUANTAJ HESAPLAMA"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        CType(Me.GridPersonel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox4.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        CType(Me.GridPuantaj, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.GridHesaplama, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.GridKayit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridKodlar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridKBS, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage4.ResumeLayout(False)
        Me.GroupBox8.ResumeLayout(False)
        CType(Me.GridDefter, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox7.ResumeLayout(False)
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub


    Friend WithEvents BtnYazdirPuantaj As System.Windows.Forms.Button
    Friend WithEvents BtnHesapla As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GridHesaplama As System.Windows.Forms.DataGridView
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents GridPuantaj As System.Windows.Forms.DataGridView
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents LBLPersonelSeçilen As System.Windows.Forms.Label
    Friend WithEvents LBLpersonelSayısı As System.Windows.Forms.Label
    Friend WithEvents CBoxTümü As System.Windows.Forms.CheckBox
    Friend WithEvents BarHesapla As System.Windows.Forms.ProgressBar
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents BtnYazdirİcmal As System.Windows.Forms.Button
    Friend WithEvents BtnKayıtlıPuantajAl As System.Windows.Forms.Button
    Friend WithEvents BtnPuantajKaydet As System.Windows.Forms.Button
    Friend WithEvents BtnKBSaktar As System.Windows.Forms.Button
    Friend WithEvents BtnDur As System.Windows.Forms.Button
    Friend WithEvents GridKBS As System.Windows.Forms.DataGridView
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Public WithEvents TabPage1 As System.Windows.Forms.TabPage
    Public WithEvents TabPage2 As System.Windows.Forms.TabPage
    Public WithEvents TabPage3 As System.Windows.Forms.TabPage
    Public WithEvents DTSonTarih0 As System.Windows.Forms.DateTimePicker
    Public WithEvents DTbaşTarih0 As System.Windows.Forms.DateTimePicker
    Public WithEvents DTsonTarih As System.Windows.Forms.DateTimePicker
    Public WithEvents DTbaşTarih As System.Windows.Forms.DateTimePicker
    Public WithEvents GridPersonel As System.Windows.Forms.DataGridView
    Friend WithEvents BtnKapat As System.Windows.Forms.Button
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents GridDefter As System.Windows.Forms.DataGridView
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents BtnDefterExcelAktar As System.Windows.Forms.Button
    Friend WithEvents BtnDefterKapat As System.Windows.Forms.Button
    Friend WithEvents BtnDefterOlustur As System.Windows.Forms.Button
    Friend WithEvents BtnDefterPDFaktar As System.Windows.Forms.Button
    Friend WithEvents BarDef As System.Windows.Forms.ProgressBar
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents SATIREKLEToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SATIRSİLToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BtnPuantajKapat As System.Windows.Forms.Button
    Friend WithEvents Column9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GridKayit As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column10 As DataGridViewTextBoxColumn
End Class
