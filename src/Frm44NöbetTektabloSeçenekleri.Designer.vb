<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm44NöbetTektabloSeçenekleri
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
        Me.BtnOK = New System.Windows.Forms.Button()
        Me.BtnKapat = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.NumSatırYüksekligi = New System.Windows.Forms.NumericUpDown()
        Me.NumFontSize = New System.Windows.Forms.NumericUpDown()
        Me.CBoxHS = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.GroupBox1.SuspendLayout()
        CType(Me.NumSatırYüksekligi, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumFontSize, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'BtnOK
        '
        Me.BtnOK.BackColor = System.Drawing.Color.White
        Me.BtnOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.BtnOK.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.BtnOK.Location = New System.Drawing.Point(0, 146)
        Me.BtnOK.Name = "BtnOK"
        Me.BtnOK.Size = New System.Drawing.Size(282, 29)
        Me.BtnOK.TabIndex = 5
        Me.BtnOK.Text = "TAMAM"
        Me.BtnOK.UseVisualStyleBackColor = False
        '
        'BtnKapat
        '
        Me.BtnKapat.BackColor = System.Drawing.Color.White
        Me.BtnKapat.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BtnKapat.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.BtnKapat.Location = New System.Drawing.Point(0, 175)
        Me.BtnKapat.Name = "BtnKapat"
        Me.BtnKapat.Size = New System.Drawing.Size(282, 29)
        Me.BtnKapat.TabIndex = 4
        Me.BtnKapat.Text = "İPTAL"
        Me.BtnKapat.UseVisualStyleBackColor = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.NumSatırYüksekligi)
        Me.GroupBox1.Controls.Add(Me.NumFontSize)
        Me.GroupBox1.Controls.Add(Me.CBoxHS)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 6)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(258, 129)
        Me.GroupBox1.TabIndex = 3
        Me.GroupBox1.TabStop = False
        '
        'NumSatırYüksekligi
        '
        Me.NumSatırYüksekligi.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.NumSatırYüksekligi.Location = New System.Drawing.Point(170, 22)
        Me.NumSatırYüksekligi.Maximum = New Decimal(New Integer() {200, 0, 0, 0})
        Me.NumSatırYüksekligi.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumSatırYüksekligi.Name = "NumSatırYüksekligi"
        Me.NumSatırYüksekligi.Size = New System.Drawing.Size(60, 20)
        Me.NumSatırYüksekligi.TabIndex = 1
        Me.NumSatırYüksekligi.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumSatırYüksekligi.Value = New Decimal(New Integer() {25, 0, 0, 0})
        '
        'NumFontSize
        '
        Me.NumFontSize.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.NumFontSize.Location = New System.Drawing.Point(170, 50)
        Me.NumFontSize.Maximum = New Decimal(New Integer() {30, 0, 0, 0})
        Me.NumFontSize.Minimum = New Decimal(New Integer() {4, 0, 0, 0})
        Me.NumFontSize.Name = "NumFontSize"
        Me.NumFontSize.Size = New System.Drawing.Size(60, 20)
        Me.NumFontSize.TabIndex = 3
        Me.NumFontSize.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumFontSize.Value = New Decimal(New Integer() {8, 0, 0, 0})
        '
        'CBoxHS
        '
        Me.CBoxHS.AutoSize = True
        Me.CBoxHS.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.CBoxHS.Location = New System.Drawing.Point(29, 86)
        Me.CBoxHS.Name = "CBoxHS"
        Me.CBoxHS.Size = New System.Drawing.Size(165, 17)
        Me.CBoxHS.TabIndex = 4
        Me.CBoxHS.Text = "Hafta Sonlarını Yazdırma"
        Me.CBoxHS.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label1.Location = New System.Drawing.Point(26, 25)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(118, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Satır Yüksekliği : "
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label2.Location = New System.Drawing.Point(26, 53)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(92, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Yazı Boyutu : "
        '
        'Frm44NöbetTektabloSeçenekleri
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.PowderBlue
        Me.ClientSize = New System.Drawing.Size(282, 204)
        Me.ControlBox = False
        Me.Controls.Add(Me.BtnOK)
        Me.Controls.Add(Me.BtnKapat)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "Frm44NöbetTektabloSeçenekleri"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "NÖBET TABLOSU YAZDIRMA SEÇENEKLERİ"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.NumSatırYüksekligi, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumFontSize, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents BtnOK As System.Windows.Forms.Button
    Friend WithEvents BtnKapat As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents NumSatırYüksekligi As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumFontSize As System.Windows.Forms.NumericUpDown
    Friend WithEvents CBoxHS As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
End Class
