<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm44NöbetYeriBelirleme2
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
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.GBoxÖgrt = New System.Windows.Forms.GroupBox()
        Me.GridÖgretmenler = New System.Windows.Forms.DataGridView()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column11 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column12 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column14 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.BtnAsagiPZT = New System.Windows.Forms.Button()
        Me.BtnYukariPZT = New System.Windows.Forms.Button()
        Me.BtnAsagiSAL = New System.Windows.Forms.Button()
        Me.BtnYukariSAL = New System.Windows.Forms.Button()
        Me.BtnAsagiCAR = New System.Windows.Forms.Button()
        Me.BtnYukariCAR = New System.Windows.Forms.Button()
        Me.BtnAsagiPER = New System.Windows.Forms.Button()
        Me.BtnYukariPER = New System.Windows.Forms.Button()
        Me.BtnAsagiCUM = New System.Windows.Forms.Button()
        Me.BtnYukariCUM = New System.Windows.Forms.Button()
        Me.BtnAsagiCMT = New System.Windows.Forms.Button()
        Me.BtnYukariCMT = New System.Windows.Forms.Button()
        Me.BtnAsagiPAZ = New System.Windows.Forms.Button()
        Me.BtnYukariPAZ = New System.Windows.Forms.Button()
        Me.GridNöbetYerleri = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column13 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column15 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column16 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.BtnKapat = New System.Windows.Forms.Button()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.BtnYazdirTekTablo = New System.Windows.Forms.Button()
        Me.BtnYazdırTümHaftalar = New System.Windows.Forms.Button()
        Me.BtnYazdirNöbetDefteri = New System.Windows.Forms.Button()
        Me.BtnYazİmzaSirküsü = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.BtnKaydet = New System.Windows.Forms.Button()
        Me.BtnSilÖgrt = New System.Windows.Forms.Button()
        Me.BtnDigerHaftaAktar = New System.Windows.Forms.Button()
        Me.BtnEkdersAktar = New System.Windows.Forms.Button()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.BtnNöbetYerlestir = New System.Windows.Forms.Button()
        Me.BtnTemizle = New System.Windows.Forms.Button()
        Me.BtnYukari = New System.Windows.Forms.Button()
        Me.BtnAsagi = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.RBTNhafta1 = New System.Windows.Forms.RadioButton()
        Me.LBLhafta1 = New System.Windows.Forms.Label()
        Me.RBTNhafta2 = New System.Windows.Forms.RadioButton()
        Me.LBLhafta2 = New System.Windows.Forms.Label()
        Me.RBTNhafta3 = New System.Windows.Forms.RadioButton()
        Me.LBLhafta3 = New System.Windows.Forms.Label()
        Me.RBTNhafta4 = New System.Windows.Forms.RadioButton()
        Me.LBLhafta4 = New System.Windows.Forms.Label()
        Me.RBTNhafta5 = New System.Windows.Forms.RadioButton()
        Me.LBLhafta5 = New System.Windows.Forms.Label()
        Me.RBTNhafta6 = New System.Windows.Forms.RadioButton()
        Me.LBLhafta6 = New System.Windows.Forms.Label()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.DTbaşTarih = New System.Windows.Forms.DateTimePicker()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.DTsonTarih = New System.Windows.Forms.DateTimePicker()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.LBLgünsay = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.LBLhaftaSayısı = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.GroupBox10 = New System.Windows.Forms.GroupBox()
        Me.GridNöbetciMüdYrd = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn15 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn16 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn17 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn18 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GroupBox9 = New System.Windows.Forms.GroupBox()
        Me.BtnMüdYrdYerleştir = New System.Windows.Forms.Button()
        Me.BtnSilMüdYrd = New System.Windows.Forms.Button()
        Me.GBoxMüdYrd = New System.Windows.Forms.GroupBox()
        Me.GridMüdYrd = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn11 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn12 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn13 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn14 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column17 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GridNöbetTablosu = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GridTarihler = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn19 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn20 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn21 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GridNöbetSirkü = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn22 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn23 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn24 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn26 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn27 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MenuÖgrt = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.SabitleToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SabitiKaldirToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuMüdYrd = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.MenuDegistir = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuSil = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.GBoxÖgrt.SuspendLayout()
        CType(Me.GridÖgretmenler, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.GridNöbetYerleri, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox7.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.GroupBox10.SuspendLayout()
        CType(Me.GridNöbetciMüdYrd, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox9.SuspendLayout()
        Me.GBoxMüdYrd.SuspendLayout()
        CType(Me.GridMüdYrd, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridNöbetTablosu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridTarihler, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridNöbetSirkü, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MenuÖgrt.SuspendLayout()
        Me.MenuMüdYrd.SuspendLayout()
        Me.SuspendLayout()
        '
        'GBoxÖgrt
        '
        Me.GBoxÖgrt.Controls.Add(Me.GridÖgretmenler)
        Me.GBoxÖgrt.Dock = System.Windows.Forms.DockStyle.Left
        Me.GBoxÖgrt.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.GBoxÖgrt.Location = New System.Drawing.Point(0, 0)
        Me.GBoxÖgrt.Name = "GBoxÖgrt"
        Me.GBoxÖgrt.Size = New System.Drawing.Size(449, 681)
        Me.GBoxÖgrt.TabIndex = 0
        Me.GBoxÖgrt.TabStop = False
        Me.GBoxÖgrt.Text = "ÖĞRETMENLER"
        '
        'GridÖgretmenler
        '
        Me.GridÖgretmenler.AllowUserToAddRows = False
        Me.GridÖgretmenler.AllowUserToDeleteRows = False
        Me.GridÖgretmenler.AllowUserToResizeRows = False
        Me.GridÖgretmenler.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.GridÖgretmenler.BackgroundColor = System.Drawing.Color.White
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.GridÖgretmenler.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.GridÖgretmenler.ColumnHeadersHeight = 44
        Me.GridÖgretmenler.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.GridÖgretmenler.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column2, Me.Column8, Me.Column1, Me.Column3, Me.Column11, Me.Column12, Me.Column14})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.GridÖgretmenler.DefaultCellStyle = DataGridViewCellStyle2
        Me.GridÖgretmenler.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridÖgretmenler.Location = New System.Drawing.Point(3, 16)
        Me.GridÖgretmenler.Name = "GridÖgretmenler"
        Me.GridÖgretmenler.ReadOnly = True
        Me.GridÖgretmenler.RowHeadersVisible = False
        Me.GridÖgretmenler.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.GridÖgretmenler.Size = New System.Drawing.Size(443, 662)
        Me.GridÖgretmenler.TabIndex = 0
        '
        'Column2
        '
        Me.Column2.FillWeight = 22.0!
        Me.Column2.HeaderText = "SIRA"
        Me.Column2.Name = "Column2"
        Me.Column2.ReadOnly = True
        '
        'Column8
        '
        Me.Column8.FillWeight = 45.0!
        Me.Column8.HeaderText = "TCNO"
        Me.Column8.Name = "Column8"
        Me.Column8.ReadOnly = True
        Me.Column8.Visible = False
        '
        'Column1
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.Column1.DefaultCellStyle = DataGridViewCellStyle3
        Me.Column1.FillWeight = 111.0!
        Me.Column1.HeaderText = "ADI SOYADI"
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        '
        'Column3
        '
        Me.Column3.FillWeight = 55.0!
        Me.Column3.HeaderText = "NÖBET GÜNÜ"
        Me.Column3.Name = "Column3"
        Me.Column3.ReadOnly = True
        '
        'Column11
        '
        Me.Column11.FillWeight = 66.0!
        Me.Column11.HeaderText = "NÖBET YERİ"
        Me.Column11.Name = "Column11"
        Me.Column11.ReadOnly = True
        '
        'Column12
        '
        Me.Column12.FillWeight = 66.0!
        Me.Column12.HeaderText = "NÖBET DURUMU"
        Me.Column12.Name = "Column12"
        Me.Column12.ReadOnly = True
        '
        'Column14
        '
        Me.Column14.FillWeight = 33.0!
        Me.Column14.HeaderText = "YER KODU"
        Me.Column14.Name = "Column14"
        Me.Column14.ReadOnly = True
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.TabControl1.Location = New System.Drawing.Point(449, 0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(815, 681)
        Me.TabControl1.TabIndex = 1
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.GroupBox3)
        Me.TabPage1.Controls.Add(Me.GroupBox7)
        Me.TabPage1.Controls.Add(Me.GroupBox2)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(807, 655)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "NÖBETÇİ ÖĞRETMENLER"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.BtnAsagiPZT)
        Me.GroupBox3.Controls.Add(Me.BtnYukariPZT)
        Me.GroupBox3.Controls.Add(Me.BtnAsagiSAL)
        Me.GroupBox3.Controls.Add(Me.BtnYukariSAL)
        Me.GroupBox3.Controls.Add(Me.BtnAsagiCAR)
        Me.GroupBox3.Controls.Add(Me.BtnYukariCAR)
        Me.GroupBox3.Controls.Add(Me.BtnAsagiPER)
        Me.GroupBox3.Controls.Add(Me.BtnYukariPER)
        Me.GroupBox3.Controls.Add(Me.BtnAsagiCUM)
        Me.GroupBox3.Controls.Add(Me.BtnYukariCUM)
        Me.GroupBox3.Controls.Add(Me.BtnAsagiCMT)
        Me.GroupBox3.Controls.Add(Me.BtnYukariCMT)
        Me.GroupBox3.Controls.Add(Me.BtnAsagiPAZ)
        Me.GroupBox3.Controls.Add(Me.BtnYukariPAZ)
        Me.GroupBox3.Controls.Add(Me.GridNöbetYerleri)
        Me.GroupBox3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.GroupBox3.Location = New System.Drawing.Point(3, 163)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(801, 389)
        Me.GroupBox3.TabIndex = 2
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "NÖBET TABLOSU"
        '
        'BtnAsagiPZT
        '
        Me.BtnAsagiPZT.BackColor = System.Drawing.Color.LightSteelBlue
        Me.BtnAsagiPZT.Location = New System.Drawing.Point(0, 0)
        Me.BtnAsagiPZT.Name = "BtnAsagiPZT"
        Me.BtnAsagiPZT.Size = New System.Drawing.Size(40, 22)
        Me.BtnAsagiPZT.TabIndex = 0
        Me.BtnAsagiPZT.Text = "▼"
        Me.BtnAsagiPZT.UseVisualStyleBackColor = True
        Me.ToolTip1.SetToolTip(Me.BtnAsagiPZT, "Bu günün nöbetçilerini bir aşağı döndür")
        '
        'BtnYukariPZT
        '
        Me.BtnYukariPZT.BackColor = System.Drawing.Color.LightSteelBlue
        Me.BtnYukariPZT.Location = New System.Drawing.Point(0, 0)
        Me.BtnYukariPZT.Name = "BtnYukariPZT"
        Me.BtnYukariPZT.Size = New System.Drawing.Size(40, 22)
        Me.BtnYukariPZT.TabIndex = 1
        Me.BtnYukariPZT.Text = "▲"
        Me.BtnYukariPZT.UseVisualStyleBackColor = True
        Me.ToolTip1.SetToolTip(Me.BtnYukariPZT, "Bu günün nöbetçilerini bir yukarı döndür")
        '
        'BtnAsagiSAL
        '
        Me.BtnAsagiSAL.BackColor = System.Drawing.Color.LightSteelBlue
        Me.BtnAsagiSAL.Location = New System.Drawing.Point(0, 0)
        Me.BtnAsagiSAL.Name = "BtnAsagiSAL"
        Me.BtnAsagiSAL.Size = New System.Drawing.Size(40, 22)
        Me.BtnAsagiSAL.TabIndex = 2
        Me.BtnAsagiSAL.Text = "▼"
        Me.BtnAsagiSAL.UseVisualStyleBackColor = True
        Me.ToolTip1.SetToolTip(Me.BtnAsagiSAL, "Bu günün nöbetçilerini bir aşağı döndür")
        '
        'BtnYukariSAL
        '
        Me.BtnYukariSAL.BackColor = System.Drawing.Color.LightSteelBlue
        Me.BtnYukariSAL.Location = New System.Drawing.Point(0, 0)
        Me.BtnYukariSAL.Name = "BtnYukariSAL"
        Me.BtnYukariSAL.Size = New System.Drawing.Size(40, 22)
        Me.BtnYukariSAL.TabIndex = 3
        Me.BtnYukariSAL.Text = "▲"
        Me.BtnYukariSAL.UseVisualStyleBackColor = True
        Me.ToolTip1.SetToolTip(Me.BtnYukariSAL, "Bu günün nöbetçilerini bir yukarı döndür")
        '
        'BtnAsagiCAR
        '
        Me.BtnAsagiCAR.BackColor = System.Drawing.Color.LightSteelBlue
        Me.BtnAsagiCAR.Location = New System.Drawing.Point(0, 0)
        Me.BtnAsagiCAR.Name = "BtnAsagiCAR"
        Me.BtnAsagiCAR.Size = New System.Drawing.Size(40, 22)
        Me.BtnAsagiCAR.TabIndex = 4
        Me.BtnAsagiCAR.Text = "▼"
        Me.BtnAsagiCAR.UseVisualStyleBackColor = True
        Me.ToolTip1.SetToolTip(Me.BtnAsagiCAR, "Bu günün nöbetçilerini bir aşağı döndür")
        '
        'BtnYukariCAR
        '
        Me.BtnYukariCAR.BackColor = System.Drawing.Color.LightSteelBlue
        Me.BtnYukariCAR.Location = New System.Drawing.Point(0, 0)
        Me.BtnYukariCAR.Name = "BtnYukariCAR"
        Me.BtnYukariCAR.Size = New System.Drawing.Size(40, 22)
        Me.BtnYukariCAR.TabIndex = 5
        Me.BtnYukariCAR.Text = "▲"
        Me.BtnYukariCAR.UseVisualStyleBackColor = True
        Me.ToolTip1.SetToolTip(Me.BtnYukariCAR, "Bu günün nöbetçilerini bir yukarı döndür")
        '
        'BtnAsagiPER
        '
        Me.BtnAsagiPER.BackColor = System.Drawing.Color.LightSteelBlue
        Me.BtnAsagiPER.Location = New System.Drawing.Point(0, 0)
        Me.BtnAsagiPER.Name = "BtnAsagiPER"
        Me.BtnAsagiPER.Size = New System.Drawing.Size(40, 22)
        Me.BtnAsagiPER.TabIndex = 6
        Me.BtnAsagiPER.Text = "▼"
        Me.BtnAsagiPER.UseVisualStyleBackColor = True
        Me.ToolTip1.SetToolTip(Me.BtnAsagiPER, "Bu günün nöbetçilerini bir aşağı döndür")
        '
        'BtnYukariPER
        '
        Me.BtnYukariPER.BackColor = System.Drawing.Color.LightSteelBlue
        Me.BtnYukariPER.Location = New System.Drawing.Point(0, 0)
        Me.BtnYukariPER.Name = "BtnYukariPER"
        Me.BtnYukariPER.Size = New System.Drawing.Size(40, 22)
        Me.BtnYukariPER.TabIndex = 7
        Me.BtnYukariPER.Text = "▲"
        Me.BtnYukariPER.UseVisualStyleBackColor = True
        Me.ToolTip1.SetToolTip(Me.BtnYukariPER, "Bu günün nöbetçilerini bir yukarı döndür")
        '
        'BtnAsagiCUM
        '
        Me.BtnAsagiCUM.BackColor = System.Drawing.Color.LightSteelBlue
        Me.BtnAsagiCUM.Location = New System.Drawing.Point(0, 0)
        Me.BtnAsagiCUM.Name = "BtnAsagiCUM"
        Me.BtnAsagiCUM.Size = New System.Drawing.Size(40, 22)
        Me.BtnAsagiCUM.TabIndex = 8
        Me.BtnAsagiCUM.Text = "▼"
        Me.BtnAsagiCUM.UseVisualStyleBackColor = True
        Me.ToolTip1.SetToolTip(Me.BtnAsagiCUM, "Bu günün nöbetçilerini bir aşağı döndür")
        '
        'BtnYukariCUM
        '
        Me.BtnYukariCUM.BackColor = System.Drawing.Color.LightSteelBlue
        Me.BtnYukariCUM.Location = New System.Drawing.Point(0, 0)
        Me.BtnYukariCUM.Name = "BtnYukariCUM"
        Me.BtnYukariCUM.Size = New System.Drawing.Size(40, 22)
        Me.BtnYukariCUM.TabIndex = 9
        Me.BtnYukariCUM.Text = "▲"
        Me.BtnYukariCUM.UseVisualStyleBackColor = True
        Me.ToolTip1.SetToolTip(Me.BtnYukariCUM, "Bu günün nöbetçilerini bir yukarı döndür")
        '
        'BtnAsagiCMT
        '
        Me.BtnAsagiCMT.BackColor = System.Drawing.Color.LightSteelBlue
        Me.BtnAsagiCMT.Location = New System.Drawing.Point(0, 0)
        Me.BtnAsagiCMT.Name = "BtnAsagiCMT"
        Me.BtnAsagiCMT.Size = New System.Drawing.Size(40, 22)
        Me.BtnAsagiCMT.TabIndex = 10
        Me.BtnAsagiCMT.Text = "▼"
        Me.BtnAsagiCMT.UseVisualStyleBackColor = True
        Me.ToolTip1.SetToolTip(Me.BtnAsagiCMT, "Bu günün nöbetçilerini bir aşağı döndür")
        '
        'BtnYukariCMT
        '
        Me.BtnYukariCMT.BackColor = System.Drawing.Color.LightSteelBlue
        Me.BtnYukariCMT.Location = New System.Drawing.Point(0, 0)
        Me.BtnYukariCMT.Name = "BtnYukariCMT"
        Me.BtnYukariCMT.Size = New System.Drawing.Size(40, 22)
        Me.BtnYukariCMT.TabIndex = 11
        Me.BtnYukariCMT.Text = "▲"
        Me.BtnYukariCMT.UseVisualStyleBackColor = True
        Me.ToolTip1.SetToolTip(Me.BtnYukariCMT, "Bu günün nöbetçilerini bir yukarı döndür")
        '
        'BtnAsagiPAZ
        '
        Me.BtnAsagiPAZ.BackColor = System.Drawing.Color.LightSteelBlue
        Me.BtnAsagiPAZ.Location = New System.Drawing.Point(0, 0)
        Me.BtnAsagiPAZ.Name = "BtnAsagiPAZ"
        Me.BtnAsagiPAZ.Size = New System.Drawing.Size(40, 22)
        Me.BtnAsagiPAZ.TabIndex = 12
        Me.BtnAsagiPAZ.Text = "▼"
        Me.BtnAsagiPAZ.UseVisualStyleBackColor = True
        Me.ToolTip1.SetToolTip(Me.BtnAsagiPAZ, "Bu günün nöbetçilerini bir aşağı döndür")
        '
        'BtnYukariPAZ
        '
        Me.BtnYukariPAZ.BackColor = System.Drawing.Color.LightSteelBlue
        Me.BtnYukariPAZ.Location = New System.Drawing.Point(0, 0)
        Me.BtnYukariPAZ.Name = "BtnYukariPAZ"
        Me.BtnYukariPAZ.Size = New System.Drawing.Size(40, 22)
        Me.BtnYukariPAZ.TabIndex = 13
        Me.BtnYukariPAZ.Text = "▲"
        Me.BtnYukariPAZ.UseVisualStyleBackColor = True
        Me.ToolTip1.SetToolTip(Me.BtnYukariPAZ, "Bu günün nöbetçilerini bir yukarı döndür")
        '
        'GridNöbetYerleri
        '
        Me.GridNöbetYerleri.AllowUserToAddRows = False
        Me.GridNöbetYerleri.AllowUserToDeleteRows = False
        Me.GridNöbetYerleri.AllowUserToResizeRows = False
        Me.GridNöbetYerleri.BackgroundColor = System.Drawing.Color.White
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.BottomCenter
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.GridNöbetYerleri.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.GridNöbetYerleri.ColumnHeadersHeight = 44
        Me.GridNöbetYerleri.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.GridNöbetYerleri.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1, Me.Column13, Me.Column10, Me.Column4, Me.Column5, Me.Column6, Me.Column7, Me.Column9, Me.Column15, Me.Column16})
        Me.GridNöbetYerleri.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.GridNöbetYerleri.DefaultCellStyle = DataGridViewCellStyle5
        Me.GridNöbetYerleri.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridNöbetYerleri.Location = New System.Drawing.Point(3, 16)
        Me.GridNöbetYerleri.Name = "GridNöbetYerleri"
        Me.GridNöbetYerleri.ReadOnly = True
        Me.GridNöbetYerleri.RowHeadersVisible = False
        Me.GridNöbetYerleri.RowTemplate.Height = 30
        Me.GridNöbetYerleri.RowTemplate.ReadOnly = True
        Me.GridNöbetYerleri.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.GridNöbetYerleri.Size = New System.Drawing.Size(795, 370)
        Me.GridNöbetYerleri.TabIndex = 14
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.FillWeight = 44.0!
        Me.DataGridViewTextBoxColumn1.HeaderText = "SIRA"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        '
        'Column13
        '
        Me.Column13.FillWeight = 55.0!
        Me.Column13.HeaderText = "YER KODU"
        Me.Column13.Name = "Column13"
        Me.Column13.ReadOnly = True
        '
        'Column10
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.Column10.DefaultCellStyle = DataGridViewCellStyle6
        Me.Column10.FillWeight = 155.0!
        Me.Column10.HeaderText = "NÖBET YERİ"
        Me.Column10.Name = "Column10"
        Me.Column10.ReadOnly = True
        '
        'Column4
        '
        Me.Column4.FillWeight = 100.0!
        Me.Column4.HeaderText = "PAZARTESİ"
        Me.Column4.Name = "Column4"
        Me.Column4.ReadOnly = True
        '
        'Column5
        '
        Me.Column5.FillWeight = 100.0!
        Me.Column5.HeaderText = "SALI"
        Me.Column5.Name = "Column5"
        Me.Column5.ReadOnly = True
        '
        'Column6
        '
        Me.Column6.FillWeight = 100.0!
        Me.Column6.HeaderText = "ÇARŞAMBA"
        Me.Column6.Name = "Column6"
        Me.Column6.ReadOnly = True
        '
        'Column7
        '
        Me.Column7.FillWeight = 100.0!
        Me.Column7.HeaderText = "PERŞEMBE"
        Me.Column7.Name = "Column7"
        Me.Column7.ReadOnly = True
        '
        'Column9
        '
        Me.Column9.FillWeight = 100.0!
        Me.Column9.HeaderText = "CUMA"
        Me.Column9.Name = "Column9"
        Me.Column9.ReadOnly = True
        '
        'Column15
        '
        Me.Column15.FillWeight = 100.0!
        Me.Column15.HeaderText = "CUMARTESİ"
        Me.Column15.Name = "Column15"
        Me.Column15.ReadOnly = True
        '
        'Column16
        '
        Me.Column16.FillWeight = 100.0!
        Me.Column16.HeaderText = "PAZAR"
        Me.Column16.Name = "Column16"
        Me.Column16.ReadOnly = True
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.GroupBox8)
        Me.GroupBox7.Controls.Add(Me.GroupBox1)
        Me.GroupBox7.Controls.Add(Me.GroupBox5)
        Me.GroupBox7.Controls.Add(Me.BtnKapat)
        Me.GroupBox7.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.GroupBox7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.GroupBox7.Location = New System.Drawing.Point(3, 552)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(801, 100)
        Me.GroupBox7.TabIndex = 1
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = ""
        '
        'BtnKapat
        '
        Me.BtnKapat.Dock = System.Windows.Forms.DockStyle.Right
        Me.BtnKapat.Location = New System.Drawing.Point(718, 16)
        Me.BtnKapat.Name = "BtnKapat"
        Me.BtnKapat.Size = New System.Drawing.Size(80, 81)
        Me.BtnKapat.TabIndex = 3
        Me.BtnKapat.Text = "KAPAT"
        Me.BtnKapat.UseVisualStyleBackColor = True
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.BtnYazdirTekTablo)
        Me.GroupBox8.Controls.Add(Me.BtnYazdırTümHaftalar)
        Me.GroupBox8.Controls.Add(Me.BtnYazdirNöbetDefteri)
        Me.GroupBox8.Controls.Add(Me.BtnYazİmzaSirküsü)
        Me.GroupBox8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.GroupBox8.Location = New System.Drawing.Point(499, 16)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(219, 81)
        Me.GroupBox8.TabIndex = 2
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "YAZDIR"
        '
        'BtnYazdirTekTablo
        '
        Me.BtnYazdirTekTablo.Location = New System.Drawing.Point(6, 17)
        Me.BtnYazdirTekTablo.Name = "BtnYazdirTekTablo"
        Me.BtnYazdirTekTablo.Size = New System.Drawing.Size(104, 28)
        Me.BtnYazdirTekTablo.TabIndex = 0
        Me.BtnYazdirTekTablo.Text = "TEK TABLO"
        Me.BtnYazdirTekTablo.UseVisualStyleBackColor = True
        '
        'BtnYazdırTümHaftalar
        '
        Me.BtnYazdırTümHaftalar.Location = New System.Drawing.Point(112, 17)
        Me.BtnYazdırTümHaftalar.Name = "BtnYazdırTümHaftalar"
        Me.BtnYazdırTümHaftalar.Size = New System.Drawing.Size(104, 28)
        Me.BtnYazdırTümHaftalar.TabIndex = 1
        Me.BtnYazdırTümHaftalar.Text = "TÜM HAFTALAR"
        Me.BtnYazdırTümHaftalar.UseVisualStyleBackColor = True
        '
        'BtnYazdirNöbetDefteri
        '
        Me.BtnYazdirNöbetDefteri.Location = New System.Drawing.Point(6, 47)
        Me.BtnYazdirNöbetDefteri.Name = "BtnYazdirNöbetDefteri"
        Me.BtnYazdirNöbetDefteri.Size = New System.Drawing.Size(104, 28)
        Me.BtnYazdirNöbetDefteri.TabIndex = 2
        Me.BtnYazdirNöbetDefteri.Text = "NÖBET DEFTERİ"
        Me.BtnYazdirNöbetDefteri.UseVisualStyleBackColor = True
        '
        'BtnYazİmzaSirküsü
        '
        Me.BtnYazİmzaSirküsü.Location = New System.Drawing.Point(112, 47)
        Me.BtnYazİmzaSirküsü.Name = "BtnYazİmzaSirküsü"
        Me.BtnYazİmzaSirküsü.Size = New System.Drawing.Size(104, 28)
        Me.BtnYazİmzaSirküsü.TabIndex = 3
        Me.BtnYazİmzaSirküsü.Text = "İMZA SİRKÜSÜ"
        Me.BtnYazİmzaSirküsü.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.BtnKaydet)
        Me.GroupBox1.Controls.Add(Me.BtnSilÖgrt)
        Me.GroupBox1.Controls.Add(Me.BtnDigerHaftaAktar)
        Me.GroupBox1.Controls.Add(Me.BtnEkdersAktar)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Left
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(251, 16)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(248, 81)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "KAYIT"
        '
        'BtnKaydet
        '
        Me.BtnKaydet.Location = New System.Drawing.Point(6, 17)
        Me.BtnKaydet.Name = "BtnKaydet"
        Me.BtnKaydet.Size = New System.Drawing.Size(88, 28)
        Me.BtnKaydet.TabIndex = 0
        Me.BtnKaydet.Text = "KAYDET"
        Me.BtnKaydet.UseVisualStyleBackColor = True
        '
        'BtnSilÖgrt
        '
        Me.BtnSilÖgrt.Location = New System.Drawing.Point(6, 47)
        Me.BtnSilÖgrt.Name = "BtnSilÖgrt"
        Me.BtnSilÖgrt.Size = New System.Drawing.Size(88, 28)
        Me.BtnSilÖgrt.TabIndex = 1
        Me.BtnSilÖgrt.Text = "SİL"
        Me.BtnSilÖgrt.UseVisualStyleBackColor = True
        '
        'BtnDigerHaftaAktar
        '
        Me.BtnDigerHaftaAktar.Location = New System.Drawing.Point(96, 17)
        Me.BtnDigerHaftaAktar.Name = "BtnDigerHaftaAktar"
        Me.BtnDigerHaftaAktar.Size = New System.Drawing.Size(146, 28)
        Me.BtnDigerHaftaAktar.TabIndex = 2
        Me.BtnDigerHaftaAktar.Text = "SONRAKİ HAFTALARA AKTAR"
        Me.BtnDigerHaftaAktar.UseVisualStyleBackColor = True
        '
        'BtnEkdersAktar
        '
        Me.BtnEkdersAktar.Location = New System.Drawing.Point(96, 47)
        Me.BtnEkdersAktar.Name = "BtnEkdersAktar"
        Me.BtnEkdersAktar.Size = New System.Drawing.Size(146, 28)
        Me.BtnEkdersAktar.TabIndex = 3
        Me.BtnEkdersAktar.Text = "EK DERSE AKTAR"
        Me.BtnEkdersAktar.UseVisualStyleBackColor = True
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.BtnNöbetYerlestir)
        Me.GroupBox5.Controls.Add(Me.BtnTemizle)
        Me.GroupBox5.Controls.Add(Me.BtnYukari)
        Me.GroupBox5.Controls.Add(Me.BtnAsagi)
        Me.GroupBox5.Dock = System.Windows.Forms.DockStyle.Left
        Me.GroupBox5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.GroupBox5.Location = New System.Drawing.Point(3, 16)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(248, 81)
        Me.GroupBox5.TabIndex = 0
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "TABLO"
        '
        'BtnNöbetYerlestir
        '
        Me.BtnNöbetYerlestir.Location = New System.Drawing.Point(6, 17)
        Me.BtnNöbetYerlestir.Name = "BtnNöbetYerlestir"
        Me.BtnNöbetYerlestir.Size = New System.Drawing.Size(130, 28)
        Me.BtnNöbetYerlestir.TabIndex = 0
        Me.BtnNöbetYerlestir.Text = "NÖBET YERLEŞTİR"
        Me.BtnNöbetYerlestir.UseVisualStyleBackColor = True
        '
        'BtnTemizle
        '
        Me.BtnTemizle.Location = New System.Drawing.Point(6, 47)
        Me.BtnTemizle.Name = "BtnTemizle"
        Me.BtnTemizle.Size = New System.Drawing.Size(130, 28)
        Me.BtnTemizle.TabIndex = 1
        Me.BtnTemizle.Text = "TEMİZLE"
        Me.BtnTemizle.UseVisualStyleBackColor = True
        '
        'BtnYukari
        '
        Me.BtnYukari.Location = New System.Drawing.Point(138, 17)
        Me.BtnYukari.Name = "BtnYukari"
        Me.BtnYukari.Size = New System.Drawing.Size(104, 28)
        Me.BtnYukari.TabIndex = 2
        Me.BtnYukari.Text = "▲ YUKARI"
        Me.BtnYukari.UseVisualStyleBackColor = True
        Me.ToolTip1.SetToolTip(Me.BtnYukari, "Bütün günlerin nöbetçilerini bir yukarı döndür")
        '
        'BtnAsagi
        '
        Me.BtnAsagi.Location = New System.Drawing.Point(138, 47)
        Me.BtnAsagi.Name = "BtnAsagi"
        Me.BtnAsagi.Size = New System.Drawing.Size(104, 28)
        Me.BtnAsagi.TabIndex = 3
        Me.BtnAsagi.Text = "▼ AŞAĞI"
        Me.BtnAsagi.UseVisualStyleBackColor = True
        Me.ToolTip1.SetToolTip(Me.BtnAsagi, "Bütün günlerin nöbetçilerini bir aşağı döndür")
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.GroupBox6)
        Me.GroupBox2.Controls.Add(Me.GroupBox4)
        Me.GroupBox2.Controls.Add(Me.Label10)
        Me.GroupBox2.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(801, 160)
        Me.GroupBox2.TabIndex = 0
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = ""
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.RBTNhafta1)
        Me.GroupBox6.Controls.Add(Me.LBLhafta1)
        Me.GroupBox6.Controls.Add(Me.RBTNhafta2)
        Me.GroupBox6.Controls.Add(Me.LBLhafta2)
        Me.GroupBox6.Controls.Add(Me.RBTNhafta3)
        Me.GroupBox6.Controls.Add(Me.LBLhafta3)
        Me.GroupBox6.Controls.Add(Me.RBTNhafta4)
        Me.GroupBox6.Controls.Add(Me.LBLhafta4)
        Me.GroupBox6.Controls.Add(Me.RBTNhafta5)
        Me.GroupBox6.Controls.Add(Me.LBLhafta5)
        Me.GroupBox6.Controls.Add(Me.RBTNhafta6)
        Me.GroupBox6.Controls.Add(Me.LBLhafta6)
        Me.GroupBox6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.GroupBox6.Location = New System.Drawing.Point(233, 16)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(565, 121)
        Me.GroupBox6.TabIndex = 1
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "HAFTALAR"
        '
        'RBTNhafta1
        '
        Me.RBTNhafta1.AutoSize = True
        Me.RBTNhafta1.Enabled = False
        Me.RBTNhafta1.Location = New System.Drawing.Point(8, 22)
        Me.RBTNhafta1.Name = "RBTNhafta1"
        Me.RBTNhafta1.Size = New System.Drawing.Size(76, 17)
        Me.RBTNhafta1.TabIndex = 0
        Me.RBTNhafta1.TabStop = True
        Me.RBTNhafta1.Text = "1.HAFTA"
        Me.RBTNhafta1.UseVisualStyleBackColor = True
        '
        'LBLhafta1
        '
        Me.LBLhafta1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.LBLhafta1.Location = New System.Drawing.Point(8, 44)
        Me.LBLhafta1.Name = "LBLhafta1"
        Me.LBLhafta1.Size = New System.Drawing.Size(88, 32)
        Me.LBLhafta1.TabIndex = 1
        '
        'RBTNhafta2
        '
        Me.RBTNhafta2.AutoSize = True
        Me.RBTNhafta2.Enabled = False
        Me.RBTNhafta2.Location = New System.Drawing.Point(100, 22)
        Me.RBTNhafta2.Name = "RBTNhafta2"
        Me.RBTNhafta2.Size = New System.Drawing.Size(76, 17)
        Me.RBTNhafta2.TabIndex = 2
        Me.RBTNhafta2.TabStop = True
        Me.RBTNhafta2.Text = "2.HAFTA"
        Me.RBTNhafta2.UseVisualStyleBackColor = True
        '
        'LBLhafta2
        '
        Me.LBLhafta2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.LBLhafta2.Location = New System.Drawing.Point(100, 44)
        Me.LBLhafta2.Name = "LBLhafta2"
        Me.LBLhafta2.Size = New System.Drawing.Size(88, 32)
        Me.LBLhafta2.TabIndex = 3
        '
        'RBTNhafta3
        '
        Me.RBTNhafta3.AutoSize = True
        Me.RBTNhafta3.Enabled = False
        Me.RBTNhafta3.Location = New System.Drawing.Point(192, 22)
        Me.RBTNhafta3.Name = "RBTNhafta3"
        Me.RBTNhafta3.Size = New System.Drawing.Size(76, 17)
        Me.RBTNhafta3.TabIndex = 4
        Me.RBTNhafta3.TabStop = True
        Me.RBTNhafta3.Text = "3.HAFTA"
        Me.RBTNhafta3.UseVisualStyleBackColor = True
        '
        'LBLhafta3
        '
        Me.LBLhafta3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.LBLhafta3.Location = New System.Drawing.Point(192, 44)
        Me.LBLhafta3.Name = "LBLhafta3"
        Me.LBLhafta3.Size = New System.Drawing.Size(88, 32)
        Me.LBLhafta3.TabIndex = 5
        '
        'RBTNhafta4
        '
        Me.RBTNhafta4.AutoSize = True
        Me.RBTNhafta4.Enabled = False
        Me.RBTNhafta4.Location = New System.Drawing.Point(284, 22)
        Me.RBTNhafta4.Name = "RBTNhafta4"
        Me.RBTNhafta4.Size = New System.Drawing.Size(76, 17)
        Me.RBTNhafta4.TabIndex = 6
        Me.RBTNhafta4.TabStop = True
        Me.RBTNhafta4.Text = "4.HAFTA"
        Me.RBTNhafta4.UseVisualStyleBackColor = True
        '
        'LBLhafta4
        '
        Me.LBLhafta4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.LBLhafta4.Location = New System.Drawing.Point(284, 44)
        Me.LBLhafta4.Name = "LBLhafta4"
        Me.LBLhafta4.Size = New System.Drawing.Size(88, 32)
        Me.LBLhafta4.TabIndex = 7
        '
        'RBTNhafta5
        '
        Me.RBTNhafta5.AutoSize = True
        Me.RBTNhafta5.Enabled = False
        Me.RBTNhafta5.Location = New System.Drawing.Point(376, 22)
        Me.RBTNhafta5.Name = "RBTNhafta5"
        Me.RBTNhafta5.Size = New System.Drawing.Size(76, 17)
        Me.RBTNhafta5.TabIndex = 8
        Me.RBTNhafta5.TabStop = True
        Me.RBTNhafta5.Text = "5.HAFTA"
        Me.RBTNhafta5.UseVisualStyleBackColor = True
        '
        'LBLhafta5
        '
        Me.LBLhafta5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.LBLhafta5.Location = New System.Drawing.Point(376, 44)
        Me.LBLhafta5.Name = "LBLhafta5"
        Me.LBLhafta5.Size = New System.Drawing.Size(88, 32)
        Me.LBLhafta5.TabIndex = 9
        '
        'RBTNhafta6
        '
        Me.RBTNhafta6.AutoSize = True
        Me.RBTNhafta6.Enabled = False
        Me.RBTNhafta6.Location = New System.Drawing.Point(468, 22)
        Me.RBTNhafta6.Name = "RBTNhafta6"
        Me.RBTNhafta6.Size = New System.Drawing.Size(76, 17)
        Me.RBTNhafta6.TabIndex = 10
        Me.RBTNhafta6.TabStop = True
        Me.RBTNhafta6.Text = "6.HAFTA"
        Me.RBTNhafta6.UseVisualStyleBackColor = True
        '
        'LBLhafta6
        '
        Me.LBLhafta6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.LBLhafta6.Location = New System.Drawing.Point(468, 44)
        Me.LBLhafta6.Name = "LBLhafta6"
        Me.LBLhafta6.Size = New System.Drawing.Size(88, 32)
        Me.LBLhafta6.TabIndex = 11
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Label1)
        Me.GroupBox4.Controls.Add(Me.DTbaşTarih)
        Me.GroupBox4.Controls.Add(Me.Label2)
        Me.GroupBox4.Controls.Add(Me.DTsonTarih)
        Me.GroupBox4.Controls.Add(Me.Label9)
        Me.GroupBox4.Controls.Add(Me.LBLgünsay)
        Me.GroupBox4.Controls.Add(Me.Label4)
        Me.GroupBox4.Controls.Add(Me.LBLhaftaSayısı)
        Me.GroupBox4.Dock = System.Windows.Forms.DockStyle.Left
        Me.GroupBox4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.GroupBox4.Location = New System.Drawing.Point(3, 16)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(230, 121)
        Me.GroupBox4.TabIndex = 0
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "TARİH ARALIĞI"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 22)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(110, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Başlangıç Tarihi :"
        '
        'DTbaşTarih
        '
        Me.DTbaşTarih.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DTbaşTarih.Location = New System.Drawing.Point(120, 18)
        Me.DTbaşTarih.Name = "DTbaşTarih"
        Me.DTbaşTarih.Size = New System.Drawing.Size(100, 20)
        Me.DTbaşTarih.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(6, 48)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(110, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Bitiş Tarihi :"
        '
        'DTsonTarih
        '
        Me.DTsonTarih.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DTsonTarih.Location = New System.Drawing.Point(120, 44)
        Me.DTsonTarih.Name = "DTsonTarih"
        Me.DTsonTarih.Size = New System.Drawing.Size(100, 20)
        Me.DTsonTarih.TabIndex = 3
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(6, 74)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(110, 13)
        Me.Label9.TabIndex = 4
        Me.Label9.Text = "Gün Sayısı :"
        '
        'LBLgünsay
        '
        Me.LBLgünsay.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LBLgünsay.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LBLgünsay.Location = New System.Drawing.Point(120, 71)
        Me.LBLgünsay.Name = "LBLgünsay"
        Me.LBLgünsay.Size = New System.Drawing.Size(100, 18)
        Me.LBLgünsay.TabIndex = 5
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(6, 98)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(110, 13)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Hafta Sayısı :"
        '
        'LBLhaftaSayısı
        '
        Me.LBLhaftaSayısı.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LBLhaftaSayısı.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LBLhaftaSayısı.Location = New System.Drawing.Point(120, 95)
        Me.LBLhaftaSayısı.Name = "LBLhaftaSayısı"
        Me.LBLhaftaSayısı.Size = New System.Drawing.Size(100, 18)
        Me.LBLhaftaSayısı.TabIndex = 7
        '
        'Label10
        '
        Me.Label10.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label10.Location = New System.Drawing.Point(3, 137)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(795, 20)
        Me.Label10.TabIndex = 2
        Me.Label10.Text = "Öğretmeni seçip tablodaki boş hücreye çift tıklayın; dolu hücreye çift tıklamak hücreyi boşaltır. Sağ tık: sabitle / sabitlemeyi kaldır."
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.GroupBox10)
        Me.TabPage2.Controls.Add(Me.GroupBox9)
        Me.TabPage2.Controls.Add(Me.GBoxMüdYrd)
        Me.TabPage2.Controls.Add(Me.GridNöbetTablosu)
        Me.TabPage2.Controls.Add(Me.GridTarihler)
        Me.TabPage2.Controls.Add(Me.GridNöbetSirkü)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(807, 655)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "NÖBETÇİ MÜDÜR YARDIMCILARI"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'GroupBox10
        '
        Me.GroupBox10.Controls.Add(Me.GridNöbetciMüdYrd)
        Me.GroupBox10.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.GroupBox10.Location = New System.Drawing.Point(3, 283)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(801, 369)
        Me.GroupBox10.TabIndex = 2
        Me.GroupBox10.TabStop = False
        Me.GroupBox10.Text = "TARİHLERE GÖRE NÖBETÇİ MÜDÜR YARDIMCILARI"
        '
        'GridNöbetciMüdYrd
        '
        Me.GridNöbetciMüdYrd.AllowUserToAddRows = False
        Me.GridNöbetciMüdYrd.AllowUserToDeleteRows = False
        Me.GridNöbetciMüdYrd.AllowUserToResizeRows = False
        Me.GridNöbetciMüdYrd.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.GridNöbetciMüdYrd.BackgroundColor = System.Drawing.Color.White
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle7.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        DataGridViewCellStyle7.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.GridNöbetciMüdYrd.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle7
        Me.GridNöbetciMüdYrd.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.GridNöbetciMüdYrd.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn15, Me.DataGridViewTextBoxColumn16, Me.DataGridViewTextBoxColumn17, Me.DataGridViewTextBoxColumn18})
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle8.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        DataGridViewCellStyle8.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.GridNöbetciMüdYrd.DefaultCellStyle = DataGridViewCellStyle8
        Me.GridNöbetciMüdYrd.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridNöbetciMüdYrd.Location = New System.Drawing.Point(3, 16)
        Me.GridNöbetciMüdYrd.Name = "GridNöbetciMüdYrd"
        Me.GridNöbetciMüdYrd.ReadOnly = True
        Me.GridNöbetciMüdYrd.RowHeadersVisible = False
        Me.GridNöbetciMüdYrd.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.GridNöbetciMüdYrd.Size = New System.Drawing.Size(795, 350)
        Me.GridNöbetciMüdYrd.TabIndex = 0
        '
        'DataGridViewTextBoxColumn15
        '
        Me.DataGridViewTextBoxColumn15.HeaderText = "SR"
        Me.DataGridViewTextBoxColumn15.Name = "DataGridViewTextBoxColumn15"
        Me.DataGridViewTextBoxColumn15.ReadOnly = True
        '
        'DataGridViewTextBoxColumn16
        '
        Me.DataGridViewTextBoxColumn16.HeaderText = "TARİH"
        Me.DataGridViewTextBoxColumn16.Name = "DataGridViewTextBoxColumn16"
        Me.DataGridViewTextBoxColumn16.ReadOnly = True
        '
        'DataGridViewTextBoxColumn17
        '
        Me.DataGridViewTextBoxColumn17.HeaderText = "GÜN"
        Me.DataGridViewTextBoxColumn17.Name = "DataGridViewTextBoxColumn17"
        Me.DataGridViewTextBoxColumn17.ReadOnly = True
        '
        'DataGridViewTextBoxColumn18
        '
        Me.DataGridViewTextBoxColumn18.HeaderText = "NÖBETÇİ MÜDÜR YARDIMCISI"
        Me.DataGridViewTextBoxColumn18.Name = "DataGridViewTextBoxColumn18"
        Me.DataGridViewTextBoxColumn18.ReadOnly = True
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.BtnMüdYrdYerleştir)
        Me.GroupBox9.Controls.Add(Me.BtnSilMüdYrd)
        Me.GroupBox9.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBox9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.GroupBox9.Location = New System.Drawing.Point(3, 233)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(801, 50)
        Me.GroupBox9.TabIndex = 1
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = ""
        '
        'BtnMüdYrdYerleştir
        '
        Me.BtnMüdYrdYerleştir.Location = New System.Drawing.Point(6, 15)
        Me.BtnMüdYrdYerleştir.Name = "BtnMüdYrdYerleştir"
        Me.BtnMüdYrdYerleştir.Size = New System.Drawing.Size(200, 28)
        Me.BtnMüdYrdYerleştir.TabIndex = 0
        Me.BtnMüdYrdYerleştir.Text = "MÜDÜR YRD. YERLEŞTİR"
        Me.BtnMüdYrdYerleştir.UseVisualStyleBackColor = True
        '
        'BtnSilMüdYrd
        '
        Me.BtnSilMüdYrd.Location = New System.Drawing.Point(212, 15)
        Me.BtnSilMüdYrd.Name = "BtnSilMüdYrd"
        Me.BtnSilMüdYrd.Size = New System.Drawing.Size(120, 28)
        Me.BtnSilMüdYrd.TabIndex = 1
        Me.BtnSilMüdYrd.Text = "SİL"
        Me.BtnSilMüdYrd.UseVisualStyleBackColor = True
        '
        'GBoxMüdYrd
        '
        Me.GBoxMüdYrd.Controls.Add(Me.GridMüdYrd)
        Me.GBoxMüdYrd.Dock = System.Windows.Forms.DockStyle.Top
        Me.GBoxMüdYrd.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.GBoxMüdYrd.Location = New System.Drawing.Point(3, 3)
        Me.GBoxMüdYrd.Name = "GBoxMüdYrd"
        Me.GBoxMüdYrd.Size = New System.Drawing.Size(801, 230)
        Me.GBoxMüdYrd.TabIndex = 0
        Me.GBoxMüdYrd.TabStop = False
        Me.GBoxMüdYrd.Text = "HAFTALIK NÖBETÇİ MÜDÜR YARDIMCILARI"
        '
        'GridMüdYrd
        '
        Me.GridMüdYrd.AllowUserToAddRows = False
        Me.GridMüdYrd.AllowUserToDeleteRows = False
        Me.GridMüdYrd.AllowUserToResizeRows = False
        Me.GridMüdYrd.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.GridMüdYrd.BackgroundColor = System.Drawing.Color.White
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle9.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        DataGridViewCellStyle9.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle9.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle9.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle9.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.GridMüdYrd.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle9
        Me.GridMüdYrd.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.GridMüdYrd.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn11, Me.DataGridViewTextBoxColumn12, Me.DataGridViewTextBoxColumn13, Me.DataGridViewTextBoxColumn14, Me.Column17})
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle10.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        DataGridViewCellStyle10.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle10.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle10.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle10.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.GridMüdYrd.DefaultCellStyle = DataGridViewCellStyle10
        Me.GridMüdYrd.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridMüdYrd.Location = New System.Drawing.Point(3, 16)
        Me.GridMüdYrd.Name = "GridMüdYrd"
        Me.GridMüdYrd.ReadOnly = True
        Me.GridMüdYrd.RowHeadersVisible = False
        Me.GridMüdYrd.Size = New System.Drawing.Size(795, 211)
        Me.GridMüdYrd.TabIndex = 0
        '
        'DataGridViewTextBoxColumn11
        '
        Me.DataGridViewTextBoxColumn11.HeaderText = "SR"
        Me.DataGridViewTextBoxColumn11.Name = "DataGridViewTextBoxColumn11"
        Me.DataGridViewTextBoxColumn11.ReadOnly = True
        '
        'DataGridViewTextBoxColumn12
        '
        Me.DataGridViewTextBoxColumn12.HeaderText = "GÜN"
        Me.DataGridViewTextBoxColumn12.Name = "DataGridViewTextBoxColumn12"
        Me.DataGridViewTextBoxColumn12.ReadOnly = True
        '
        'DataGridViewTextBoxColumn13
        '
        Me.DataGridViewTextBoxColumn13.HeaderText = "MY1"
        Me.DataGridViewTextBoxColumn13.Name = "DataGridViewTextBoxColumn13"
        Me.DataGridViewTextBoxColumn13.ReadOnly = True
        '
        'DataGridViewTextBoxColumn14
        '
        Me.DataGridViewTextBoxColumn14.HeaderText = "MY2"
        Me.DataGridViewTextBoxColumn14.Name = "DataGridViewTextBoxColumn14"
        Me.DataGridViewTextBoxColumn14.ReadOnly = True
        '
        'Column17
        '
        Me.Column17.HeaderText = "MY3"
        Me.Column17.Name = "Column17"
        Me.Column17.ReadOnly = True
        '
        'GridNöbetTablosu
        '
        Me.GridNöbetTablosu.AllowUserToAddRows = False
        Me.GridNöbetTablosu.AllowUserToDeleteRows = False
        Me.GridNöbetTablosu.AllowUserToResizeRows = False
        Me.GridNöbetTablosu.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.GridNöbetTablosu.BackgroundColor = System.Drawing.Color.White
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle11.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        DataGridViewCellStyle11.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle11.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle11.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle11.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.GridNöbetTablosu.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle11
        Me.GridNöbetTablosu.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.GridNöbetTablosu.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn2, Me.DataGridViewTextBoxColumn3, Me.DataGridViewTextBoxColumn4, Me.DataGridViewTextBoxColumn5, Me.DataGridViewTextBoxColumn6, Me.DataGridViewTextBoxColumn7, Me.DataGridViewTextBoxColumn8, Me.DataGridViewTextBoxColumn9, Me.DataGridViewTextBoxColumn10})
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle12.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        DataGridViewCellStyle12.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle12.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle12.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle12.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.GridNöbetTablosu.DefaultCellStyle = DataGridViewCellStyle12
        Me.GridNöbetTablosu.Location = New System.Drawing.Point(6, 400)
        Me.GridNöbetTablosu.Name = "GridNöbetTablosu"
        Me.GridNöbetTablosu.ReadOnly = True
        Me.GridNöbetTablosu.RowHeadersVisible = False
        Me.GridNöbetTablosu.Size = New System.Drawing.Size(300, 100)
        Me.GridNöbetTablosu.TabIndex = 3
        Me.GridNöbetTablosu.Visible = False
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.HeaderText = "SIRA"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.HeaderText = "NÖBET YERİ"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.ReadOnly = True
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.HeaderText = "PAZARTESİ"
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.ReadOnly = True
        '
        'DataGridViewTextBoxColumn5
        '
        Me.DataGridViewTextBoxColumn5.HeaderText = "SALI"
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.ReadOnly = True
        '
        'DataGridViewTextBoxColumn6
        '
        Me.DataGridViewTextBoxColumn6.HeaderText = "ÇARŞAMBA"
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        Me.DataGridViewTextBoxColumn6.ReadOnly = True
        '
        'DataGridViewTextBoxColumn7
        '
        Me.DataGridViewTextBoxColumn7.HeaderText = "PERŞEMBE"
        Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        Me.DataGridViewTextBoxColumn7.ReadOnly = True
        '
        'DataGridViewTextBoxColumn8
        '
        Me.DataGridViewTextBoxColumn8.HeaderText = "CUMA"
        Me.DataGridViewTextBoxColumn8.Name = "DataGridViewTextBoxColumn8"
        Me.DataGridViewTextBoxColumn8.ReadOnly = True
        '
        'DataGridViewTextBoxColumn9
        '
        Me.DataGridViewTextBoxColumn9.HeaderText = "CUMARTESİ"
        Me.DataGridViewTextBoxColumn9.Name = "DataGridViewTextBoxColumn9"
        Me.DataGridViewTextBoxColumn9.ReadOnly = True
        '
        'DataGridViewTextBoxColumn10
        '
        Me.DataGridViewTextBoxColumn10.HeaderText = "PAZAR"
        Me.DataGridViewTextBoxColumn10.Name = "DataGridViewTextBoxColumn10"
        Me.DataGridViewTextBoxColumn10.ReadOnly = True
        '
        'GridTarihler
        '
        Me.GridTarihler.AllowUserToAddRows = False
        Me.GridTarihler.AllowUserToDeleteRows = False
        Me.GridTarihler.AllowUserToResizeRows = False
        Me.GridTarihler.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.GridTarihler.BackgroundColor = System.Drawing.Color.White
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle13.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        DataGridViewCellStyle13.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle13.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle13.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle13.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.GridTarihler.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle13
        Me.GridTarihler.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.GridTarihler.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn19, Me.DataGridViewTextBoxColumn20, Me.DataGridViewTextBoxColumn21})
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle14.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        DataGridViewCellStyle14.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle14.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle14.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle14.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.GridTarihler.DefaultCellStyle = DataGridViewCellStyle14
        Me.GridTarihler.Location = New System.Drawing.Point(312, 400)
        Me.GridTarihler.Name = "GridTarihler"
        Me.GridTarihler.ReadOnly = True
        Me.GridTarihler.RowHeadersVisible = False
        Me.GridTarihler.Size = New System.Drawing.Size(200, 100)
        Me.GridTarihler.TabIndex = 4
        Me.GridTarihler.Visible = False
        '
        'DataGridViewTextBoxColumn19
        '
        Me.DataGridViewTextBoxColumn19.HeaderText = "SR"
        Me.DataGridViewTextBoxColumn19.Name = "DataGridViewTextBoxColumn19"
        Me.DataGridViewTextBoxColumn19.ReadOnly = True
        '
        'DataGridViewTextBoxColumn20
        '
        Me.DataGridViewTextBoxColumn20.HeaderText = "TARİH"
        Me.DataGridViewTextBoxColumn20.Name = "DataGridViewTextBoxColumn20"
        Me.DataGridViewTextBoxColumn20.ReadOnly = True
        '
        'DataGridViewTextBoxColumn21
        '
        Me.DataGridViewTextBoxColumn21.HeaderText = "GÜN"
        Me.DataGridViewTextBoxColumn21.Name = "DataGridViewTextBoxColumn21"
        Me.DataGridViewTextBoxColumn21.ReadOnly = True
        '
        'GridNöbetSirkü
        '
        Me.GridNöbetSirkü.AllowUserToAddRows = False
        Me.GridNöbetSirkü.AllowUserToDeleteRows = False
        Me.GridNöbetSirkü.AllowUserToResizeRows = False
        Me.GridNöbetSirkü.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.GridNöbetSirkü.BackgroundColor = System.Drawing.Color.White
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle15.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        DataGridViewCellStyle15.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle15.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle15.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle15.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.GridNöbetSirkü.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle15
        Me.GridNöbetSirkü.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.GridNöbetSirkü.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn22, Me.DataGridViewTextBoxColumn23, Me.DataGridViewTextBoxColumn24, Me.DataGridViewTextBoxColumn26, Me.DataGridViewTextBoxColumn27})
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle16.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        DataGridViewCellStyle16.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle16.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle16.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle16.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.GridNöbetSirkü.DefaultCellStyle = DataGridViewCellStyle16
        Me.GridNöbetSirkü.Location = New System.Drawing.Point(518, 400)
        Me.GridNöbetSirkü.Name = "GridNöbetSirkü"
        Me.GridNöbetSirkü.ReadOnly = True
        Me.GridNöbetSirkü.RowHeadersVisible = False
        Me.GridNöbetSirkü.Size = New System.Drawing.Size(280, 100)
        Me.GridNöbetSirkü.TabIndex = 5
        Me.GridNöbetSirkü.Visible = False
        '
        'DataGridViewTextBoxColumn22
        '
        Me.DataGridViewTextBoxColumn22.HeaderText = "SIRA"
        Me.DataGridViewTextBoxColumn22.Name = "DataGridViewTextBoxColumn22"
        Me.DataGridViewTextBoxColumn22.ReadOnly = True
        '
        'DataGridViewTextBoxColumn23
        '
        Me.DataGridViewTextBoxColumn23.HeaderText = "ADI SOYADI"
        Me.DataGridViewTextBoxColumn23.Name = "DataGridViewTextBoxColumn23"
        Me.DataGridViewTextBoxColumn23.ReadOnly = True
        '
        'DataGridViewTextBoxColumn24
        '
        Me.DataGridViewTextBoxColumn24.HeaderText = "NÖBET TARİHİ / GÜNÜ / YERİ"
        Me.DataGridViewTextBoxColumn24.Name = "DataGridViewTextBoxColumn24"
        Me.DataGridViewTextBoxColumn24.ReadOnly = True
        '
        'DataGridViewTextBoxColumn26
        '
        Me.DataGridViewTextBoxColumn26.HeaderText = "İMZA"
        Me.DataGridViewTextBoxColumn26.Name = "DataGridViewTextBoxColumn26"
        Me.DataGridViewTextBoxColumn26.ReadOnly = True
        '
        'DataGridViewTextBoxColumn27
        '
        Me.DataGridViewTextBoxColumn27.HeaderText = "AÇIKLAMA"
        Me.DataGridViewTextBoxColumn27.Name = "DataGridViewTextBoxColumn27"
        Me.DataGridViewTextBoxColumn27.ReadOnly = True
        '
        'MenuÖgrt
        '
        Me.MenuÖgrt.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SabitleToolStripMenuItem, Me.SabitiKaldirToolStripMenuItem})
        Me.MenuÖgrt.Name = "MenuÖgrt"
        Me.MenuÖgrt.Size = New System.Drawing.Size(186, 48)
        '
        'SabitleToolStripMenuItem
        '
        Me.SabitleToolStripMenuItem.Name = "SabitleToolStripMenuItem"
        Me.SabitleToolStripMenuItem.Size = New System.Drawing.Size(185, 22)
        Me.SabitleToolStripMenuItem.Text = "SABİTLE"
        '
        'SabitiKaldirToolStripMenuItem
        '
        Me.SabitiKaldirToolStripMenuItem.Name = "SabitiKaldirToolStripMenuItem"
        Me.SabitiKaldirToolStripMenuItem.Size = New System.Drawing.Size(185, 22)
        Me.SabitiKaldirToolStripMenuItem.Text = "SABİTLEMEYİ KALDIR"
        '
        'MenuMüdYrd
        '
        Me.MenuMüdYrd.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuDegistir, Me.MenuSil})
        Me.MenuMüdYrd.Name = "MenuMüdYrd"
        Me.MenuMüdYrd.Size = New System.Drawing.Size(125, 48)
        '
        'MenuDegistir
        '
        Me.MenuDegistir.Name = "MenuDegistir"
        Me.MenuDegistir.Size = New System.Drawing.Size(124, 22)
        Me.MenuDegistir.Text = "DEĞİŞTİR"
        '
        'MenuSil
        '
        Me.MenuSil.Name = "MenuSil"
        Me.MenuSil.Size = New System.Drawing.Size(124, 22)
        Me.MenuSil.Text = "SİL"
        '
        'ImageList1
        '
        Me.ImageList1.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.ImageList1.ImageSize = New System.Drawing.Size(16, 16)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        '
        'Frm44NöbetYeriBelirleme2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1264, 681)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.GBoxÖgrt)
        Me.Name = "Frm44NöbetYeriBelirleme2"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "HAFTALIK NÖBET ÇİZELGESİ"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.GBoxÖgrt.ResumeLayout(False)
        CType(Me.GridÖgretmenler, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        CType(Me.GridNöbetYerleri, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.GroupBox10.ResumeLayout(False)
        CType(Me.GridNöbetciMüdYrd, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox9.ResumeLayout(False)
        Me.GBoxMüdYrd.ResumeLayout(False)
        CType(Me.GridMüdYrd, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridNöbetTablosu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridTarihler, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridNöbetSirkü, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MenuÖgrt.ResumeLayout(False)
        Me.MenuMüdYrd.ResumeLayout(False)
        Me.ResumeLayout(False)


    End Sub

    Friend WithEvents GBoxÖgrt As System.Windows.Forms.GroupBox
    Friend WithEvents GridÖgretmenler As System.Windows.Forms.DataGridView
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column11 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column12 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column14 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents LBLhafta6 As System.Windows.Forms.Label
    Friend WithEvents LBLhafta5 As System.Windows.Forms.Label
    Friend WithEvents LBLhafta4 As System.Windows.Forms.Label
    Friend WithEvents LBLhafta3 As System.Windows.Forms.Label
    Friend WithEvents LBLhafta2 As System.Windows.Forms.Label
    Friend WithEvents LBLhafta1 As System.Windows.Forms.Label
    Friend WithEvents RBTNhafta6 As System.Windows.Forms.RadioButton
    Friend WithEvents RBTNhafta5 As System.Windows.Forms.RadioButton
    Friend WithEvents RBTNhafta4 As System.Windows.Forms.RadioButton
    Friend WithEvents RBTNhafta3 As System.Windows.Forms.RadioButton
    Friend WithEvents RBTNhafta2 As System.Windows.Forms.RadioButton
    Friend WithEvents RBTNhafta1 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents BtnDigerHaftaAktar As System.Windows.Forms.Button
    Friend WithEvents BtnKaydet As System.Windows.Forms.Button
    Friend WithEvents BtnSilÖgrt As System.Windows.Forms.Button
    Friend WithEvents BtnKapat As System.Windows.Forms.Button
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Public WithEvents DTsonTarih As System.Windows.Forms.DateTimePicker
    Public WithEvents DTbaşTarih As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents LBLgünsay As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents LBLhaftaSayısı As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GridNöbetYerleri As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column13 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column10 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column15 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column16 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents BtnNöbetYerlestir As System.Windows.Forms.Button
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents BtnTemizle As System.Windows.Forms.Button
    Friend WithEvents MenuÖgrt As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents SabitleToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SabitiKaldirToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BtnAsagi As System.Windows.Forms.Button
    Friend WithEvents BtnYukari As System.Windows.Forms.Button
    Friend WithEvents BtnAsagiPZT As System.Windows.Forms.Button
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents BtnYukariPZT As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents BtnYukariCMT As System.Windows.Forms.Button
    Friend WithEvents BtnAsagiCMT As System.Windows.Forms.Button
    Friend WithEvents BtnYukariCUM As System.Windows.Forms.Button
    Friend WithEvents BtnAsagiCUM As System.Windows.Forms.Button
    Friend WithEvents BtnYukariPER As System.Windows.Forms.Button
    Friend WithEvents BtnAsagiPER As System.Windows.Forms.Button
    Friend WithEvents BtnYukariCAR As System.Windows.Forms.Button
    Friend WithEvents BtnAsagiCAR As System.Windows.Forms.Button
    Friend WithEvents BtnYukariSAL As System.Windows.Forms.Button
    Friend WithEvents BtnAsagiSAL As System.Windows.Forms.Button
    Friend WithEvents BtnYukariPAZ As System.Windows.Forms.Button
    Friend WithEvents BtnAsagiPAZ As System.Windows.Forms.Button
    Friend WithEvents BtnEkdersAktar As System.Windows.Forms.Button
    Friend WithEvents BtnYazdırTümHaftalar As System.Windows.Forms.Button
    Friend WithEvents BtnYazdirTekTablo As System.Windows.Forms.Button
    Friend WithEvents GridNöbetTablosu As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn10 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents GBoxMüdYrd As System.Windows.Forms.GroupBox
    Friend WithEvents GridMüdYrd As System.Windows.Forms.DataGridView
    Friend WithEvents GroupBox10 As System.Windows.Forms.GroupBox
    Friend WithEvents GridNöbetciMüdYrd As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewTextBoxColumn11 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn12 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn13 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn14 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column17 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents MenuMüdYrd As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents MenuDegistir As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuSil As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DataGridViewTextBoxColumn15 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn16 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn17 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn18 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    Friend WithEvents BtnMüdYrdYerleştir As System.Windows.Forms.Button
    Friend WithEvents BtnSilMüdYrd As System.Windows.Forms.Button
    Friend WithEvents GridTarihler As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewTextBoxColumn19 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn20 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn21 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents BtnYazdirNöbetDefteri As System.Windows.Forms.Button
End Class
