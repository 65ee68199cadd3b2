<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm44NöbetYeriBelirleme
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
        Dim DataGridViewCellStyle21 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle22 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle23 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle24 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm44NöbetYeriBelirleme))
        Dim DataGridViewCellStyle25 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle26 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle27 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle28 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle29 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.GridÖgretmenler = New System.Windows.Forms.DataGridView()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column11 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column12 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column14 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.LBLsecilenÖgrt = New System.Windows.Forms.Label()
        Me.LBLsecilenGün = New System.Windows.Forms.Label()
        Me.LBLsecilenYerKodu = New System.Windows.Forms.Label()
        Me.LBLsecilenDurum = New System.Windows.Forms.Label()
        Me.LBLsecilenYer = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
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
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.SabitleToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SabitiKaldirToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GroupBox1.SuspendLayout()
        CType(Me.GridÖgretmenler, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.GridNöbetYerleri, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.GridÖgretmenler)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Left
        Me.GroupBox1.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(578, 521)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "ÖĞRETMENLER"
        '
        'GridÖgretmenler
        '
        Me.GridÖgretmenler.AllowUserToAddRows = False
        Me.GridÖgretmenler.AllowUserToDeleteRows = False
        Me.GridÖgretmenler.AllowUserToResizeColumns = False
        Me.GridÖgretmenler.AllowUserToResizeRows = False
        Me.GridÖgretmenler.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        DataGridViewCellStyle21.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle21.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        DataGridViewCellStyle21.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle21.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle21.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle21.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.GridÖgretmenler.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle21
        Me.GridÖgretmenler.ColumnHeadersHeight = 44
        Me.GridÖgretmenler.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.GridÖgretmenler.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column2, Me.Column8, Me.Column1, Me.Column3, Me.Column11, Me.Column12, Me.Column14})
        DataGridViewCellStyle22.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle22.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        DataGridViewCellStyle22.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle22.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle22.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle22.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.GridÖgretmenler.DefaultCellStyle = DataGridViewCellStyle22
        Me.GridÖgretmenler.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridÖgretmenler.Location = New System.Drawing.Point(3, 16)
        Me.GridÖgretmenler.Name = "GridÖgretmenler"
        Me.GridÖgretmenler.ReadOnly = True
        Me.GridÖgretmenler.RowHeadersVisible = False
        Me.GridÖgretmenler.RowHeadersWidth = 33
        Me.GridÖgretmenler.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.GridÖgretmenler.Size = New System.Drawing.Size(572, 502)
        Me.GridÖgretmenler.TabIndex = 1
        '
        'Column2
        '
        DataGridViewCellStyle23.Format = "N0"
        DataGridViewCellStyle23.NullValue = Nothing
        Me.Column2.DefaultCellStyle = DataGridViewCellStyle23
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
        DataGridViewCellStyle24.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.Column1.DefaultCellStyle = DataGridViewCellStyle24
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
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.GroupBox5)
        Me.GroupBox2.Controls.Add(Me.GroupBox4)
        Me.GroupBox2.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBox2.Location = New System.Drawing.Point(578, 0)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(625, 143)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.Label1)
        Me.GroupBox5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox5.Location = New System.Drawing.Point(3, 16)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(370, 124)
        Me.GroupBox5.TabIndex = 4
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "AÇIKLAMALAR"
        '
        'Label1
        '
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label1.Location = New System.Drawing.Point(3, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(364, 105)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = resources.GetString("Label1.Text")
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.LBLsecilenÖgrt)
        Me.GroupBox4.Controls.Add(Me.LBLsecilenGün)
        Me.GroupBox4.Controls.Add(Me.LBLsecilenYerKodu)
        Me.GroupBox4.Controls.Add(Me.LBLsecilenDurum)
        Me.GroupBox4.Controls.Add(Me.LBLsecilenYer)
        Me.GroupBox4.Dock = System.Windows.Forms.DockStyle.Right
        Me.GroupBox4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.GroupBox4.Location = New System.Drawing.Point(373, 16)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(249, 124)
        Me.GroupBox4.TabIndex = 3
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "SEÇİLEN"
        '
        'LBLsecilenÖgrt
        '
        Me.LBLsecilenÖgrt.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LBLsecilenÖgrt.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LBLsecilenÖgrt.Location = New System.Drawing.Point(11, 16)
        Me.LBLsecilenÖgrt.Name = "LBLsecilenÖgrt"
        Me.LBLsecilenÖgrt.Size = New System.Drawing.Size(229, 15)
        Me.LBLsecilenÖgrt.TabIndex = 1
        Me.LBLsecilenÖgrt.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LBLsecilenGün
        '
        Me.LBLsecilenGün.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LBLsecilenGün.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LBLsecilenGün.Location = New System.Drawing.Point(11, 38)
        Me.LBLsecilenGün.Name = "LBLsecilenGün"
        Me.LBLsecilenGün.Size = New System.Drawing.Size(229, 15)
        Me.LBLsecilenGün.TabIndex = 1
        Me.LBLsecilenGün.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LBLsecilenYerKodu
        '
        Me.LBLsecilenYerKodu.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LBLsecilenYerKodu.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LBLsecilenYerKodu.Location = New System.Drawing.Point(11, 104)
        Me.LBLsecilenYerKodu.Name = "LBLsecilenYerKodu"
        Me.LBLsecilenYerKodu.Size = New System.Drawing.Size(229, 15)
        Me.LBLsecilenYerKodu.TabIndex = 1
        Me.LBLsecilenYerKodu.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LBLsecilenDurum
        '
        Me.LBLsecilenDurum.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LBLsecilenDurum.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LBLsecilenDurum.Location = New System.Drawing.Point(11, 82)
        Me.LBLsecilenDurum.Name = "LBLsecilenDurum"
        Me.LBLsecilenDurum.Size = New System.Drawing.Size(229, 15)
        Me.LBLsecilenDurum.TabIndex = 1
        Me.LBLsecilenDurum.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LBLsecilenYer
        '
        Me.LBLsecilenYer.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LBLsecilenYer.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LBLsecilenYer.Location = New System.Drawing.Point(11, 60)
        Me.LBLsecilenYer.Name = "LBLsecilenYer"
        Me.LBLsecilenYer.Size = New System.Drawing.Size(229, 15)
        Me.LBLsecilenYer.TabIndex = 1
        Me.LBLsecilenYer.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.GridNöbetYerleri)
        Me.GroupBox3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox3.Location = New System.Drawing.Point(578, 143)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(625, 378)
        Me.GroupBox3.TabIndex = 2
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "NÖBET TABLOSU"
        '
        'GridNöbetYerleri
        '
        Me.GridNöbetYerleri.AllowUserToAddRows = False
        Me.GridNöbetYerleri.AllowUserToDeleteRows = False
        Me.GridNöbetYerleri.AllowUserToResizeColumns = False
        Me.GridNöbetYerleri.AllowUserToResizeRows = False
        Me.GridNöbetYerleri.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        DataGridViewCellStyle25.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle25.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle25.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        DataGridViewCellStyle25.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle25.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle25.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle25.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.GridNöbetYerleri.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle25
        Me.GridNöbetYerleri.ColumnHeadersHeight = 44
        Me.GridNöbetYerleri.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.GridNöbetYerleri.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1, Me.Column13, Me.Column10, Me.Column4, Me.Column5, Me.Column6, Me.Column7, Me.Column9, Me.Column15, Me.Column16})
        DataGridViewCellStyle26.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle26.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle26.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        DataGridViewCellStyle26.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle26.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle26.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle26.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.GridNöbetYerleri.DefaultCellStyle = DataGridViewCellStyle26
        Me.GridNöbetYerleri.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridNöbetYerleri.Location = New System.Drawing.Point(3, 16)
        Me.GridNöbetYerleri.Name = "GridNöbetYerleri"
        Me.GridNöbetYerleri.ReadOnly = True
        Me.GridNöbetYerleri.RowHeadersVisible = False
        Me.GridNöbetYerleri.RowHeadersWidth = 33
        Me.GridNöbetYerleri.RowTemplate.Height = 55
        Me.GridNöbetYerleri.RowTemplate.ReadOnly = True
        Me.GridNöbetYerleri.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.GridNöbetYerleri.Size = New System.Drawing.Size(619, 359)
        Me.GridNöbetYerleri.TabIndex = 2
        '
        'DataGridViewTextBoxColumn1
        '
        DataGridViewCellStyle27.BackColor = System.Drawing.Color.Turquoise
        DataGridViewCellStyle27.Format = "N0"
        DataGridViewCellStyle27.NullValue = Nothing
        Me.DataGridViewTextBoxColumn1.DefaultCellStyle = DataGridViewCellStyle27
        Me.DataGridViewTextBoxColumn1.FillWeight = 44.0!
        Me.DataGridViewTextBoxColumn1.HeaderText = "SIRA"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        '
        'Column13
        '
        DataGridViewCellStyle28.BackColor = System.Drawing.Color.Turquoise
        Me.Column13.DefaultCellStyle = DataGridViewCellStyle28
        Me.Column13.FillWeight = 55.0!
        Me.Column13.HeaderText = "YER KODU"
        Me.Column13.Name = "Column13"
        Me.Column13.ReadOnly = True
        '
        'Column10
        '
        DataGridViewCellStyle29.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle29.BackColor = System.Drawing.Color.Turquoise
        Me.Column10.DefaultCellStyle = DataGridViewCellStyle29
        Me.Column10.FillWeight = 155.0!
        Me.Column10.HeaderText = "NÖBET YERİ"
        Me.Column10.Name = "Column10"
        Me.Column10.ReadOnly = True
        '
        'Column4
        '
        Me.Column4.HeaderText = "PAZARTESİ"
        Me.Column4.Name = "Column4"
        Me.Column4.ReadOnly = True
        '
        'Column5
        '
        Me.Column5.HeaderText = "SALI"
        Me.Column5.Name = "Column5"
        Me.Column5.ReadOnly = True
        '
        'Column6
        '
        Me.Column6.HeaderText = "ÇARŞAMBA"
        Me.Column6.Name = "Column6"
        Me.Column6.ReadOnly = True
        '
        'Column7
        '
        Me.Column7.HeaderText = "PERŞEMBE"
        Me.Column7.Name = "Column7"
        Me.Column7.ReadOnly = True
        '
        'Column9
        '
        Me.Column9.HeaderText = "CUMA"
        Me.Column9.Name = "Column9"
        Me.Column9.ReadOnly = True
        '
        'Column15
        '
        Me.Column15.HeaderText = "CUMARTESİ"
        Me.Column15.Name = "Column15"
        Me.Column15.ReadOnly = True
        '
        'Column16
        '
        Me.Column16.HeaderText = "PAZAR"
        Me.Column16.Name = "Column16"
        Me.Column16.ReadOnly = True
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SabitleToolStripMenuItem, Me.SabitiKaldirToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(186, 48)
        '
        'SabitleToolStripMenuItem
        '
        Me.SabitleToolStripMenuItem.Image = CType(resources.GetObject("SabitleToolStripMenuItem.Image"), System.Drawing.Image)
        Me.SabitleToolStripMenuItem.Name = "SabitleToolStripMenuItem"
        Me.SabitleToolStripMenuItem.Size = New System.Drawing.Size(185, 22)
        Me.SabitleToolStripMenuItem.Text = "SABİTLE"
        '
        'SabitiKaldirToolStripMenuItem
        '
        Me.SabitiKaldirToolStripMenuItem.Image = CType(resources.GetObject("SabitiKaldirToolStripMenuItem.Image"), System.Drawing.Image)
        Me.SabitiKaldirToolStripMenuItem.Name = "SabitiKaldirToolStripMenuItem"
        Me.SabitiKaldirToolStripMenuItem.Size = New System.Drawing.Size(185, 22)
        Me.SabitiKaldirToolStripMenuItem.Text = "SABİTLEMEYİ KALDIR"
        '
        'Frm44NöbetYeriBelirleme
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1203, 521)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Name = "Frm44NöbetYeriBelirleme"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "NÖBET YERİ BELİRLEME"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.GridÖgretmenler, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        CType(Me.GridNöbetYerleri, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents GridÖgretmenler As DataGridView
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents GroupBox3 As GroupBox
    Friend WithEvents GridNöbetYerleri As DataGridView
    Friend WithEvents LBLsecilenÖgrt As Label
    Friend WithEvents LBLsecilenYer As Label
    Friend WithEvents LBLsecilenGün As Label
    Friend WithEvents GroupBox4 As GroupBox
    Friend WithEvents LBLsecilenDurum As Label
    Friend WithEvents ContextMenuStrip1 As ContextMenuStrip
    Friend WithEvents SabitleToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SabitiKaldirToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents GroupBox5 As GroupBox
    Friend WithEvents Label1 As Label
    Friend WithEvents Column2 As DataGridViewTextBoxColumn
    Friend WithEvents Column8 As DataGridViewTextBoxColumn
    Friend WithEvents Column1 As DataGridViewTextBoxColumn
    Friend WithEvents Column3 As DataGridViewTextBoxColumn
    Friend WithEvents Column11 As DataGridViewTextBoxColumn
    Friend WithEvents Column12 As DataGridViewTextBoxColumn
    Friend WithEvents Column14 As DataGridViewTextBoxColumn
    Friend WithEvents LBLsecilenYerKodu As Label
    Friend WithEvents DataGridViewTextBoxColumn1 As DataGridViewTextBoxColumn
    Friend WithEvents Column13 As DataGridViewTextBoxColumn
    Friend WithEvents Column10 As DataGridViewTextBoxColumn
    Friend WithEvents Column4 As DataGridViewTextBoxColumn
    Friend WithEvents Column5 As DataGridViewTextBoxColumn
    Friend WithEvents Column6 As DataGridViewTextBoxColumn
    Friend WithEvents Column7 As DataGridViewTextBoxColumn
    Friend WithEvents Column9 As DataGridViewTextBoxColumn
    Friend WithEvents Column15 As DataGridViewTextBoxColumn
    Friend WithEvents Column16 As DataGridViewTextBoxColumn
End Class
