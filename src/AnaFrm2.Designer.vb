<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AnaFrm2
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
        Me.LBLdemo = New System.Windows.Forms.Label()
        Me.BtnPuantaj = New System.Windows.Forms.Button()
        Me.BtnNöbetYeri = New System.Windows.Forms.Button()
        Me.BtnMüdYrd = New System.Windows.Forms.Button()
        Me.BtnNöbetYeri2 = New System.Windows.Forms.Button()
        Me.BtnBordro = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'LBLdemo
        '
        Me.LBLdemo.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.LBLdemo.Location = New System.Drawing.Point(12, 9)
        Me.LBLdemo.Name = "LBLdemo"
        Me.LBLdemo.Size = New System.Drawing.Size(376, 25)
        Me.LBLdemo.TabIndex = 0
        Me.LBLdemo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'BtnPuantaj
        '
        Me.BtnPuantaj.Location = New System.Drawing.Point(12, 45)
        Me.BtnPuantaj.Name = "BtnPuantaj"
        Me.BtnPuantaj.Size = New System.Drawing.Size(376, 40)
        Me.BtnPuantaj.TabIndex = 1
        Me.BtnPuantaj.Text = "EK DERS PUANTAJ"
        Me.BtnPuantaj.UseVisualStyleBackColor = True
        '
        'BtnNöbetYeri
        '
        Me.BtnNöbetYeri.Location = New System.Drawing.Point(12, 91)
        Me.BtnNöbetYeri.Name = "BtnNöbetYeri"
        Me.BtnNöbetYeri.Size = New System.Drawing.Size(376, 40)
        Me.BtnNöbetYeri.TabIndex = 2
        Me.BtnNöbetYeri.Text = "NÖBET YERİ BELİRLEME"
        Me.BtnNöbetYeri.UseVisualStyleBackColor = True
        '
        'BtnMüdYrd
        '
        Me.BtnMüdYrd.Location = New System.Drawing.Point(12, 137)
        Me.BtnMüdYrd.Name = "BtnMüdYrd"
        Me.BtnMüdYrd.Size = New System.Drawing.Size(376, 40)
        Me.BtnMüdYrd.TabIndex = 3
        Me.BtnMüdYrd.Text = "NÖBETÇİ MÜDÜR YARDIMCILARI"
        Me.BtnMüdYrd.UseVisualStyleBackColor = True
        '
        'BtnNöbetYeri2
        '
        Me.BtnNöbetYeri2.Location = New System.Drawing.Point(12, 183)
        Me.BtnNöbetYeri2.Name = "BtnNöbetYeri2"
        Me.BtnNöbetYeri2.Size = New System.Drawing.Size(376, 40)
        Me.BtnNöbetYeri2.TabIndex = 4
        Me.BtnNöbetYeri2.Text = "HAFTALIK NÖBET ÇİZELGESİ"
        Me.BtnNöbetYeri2.UseVisualStyleBackColor = True
        '
        'BtnBordro
        '
        Me.BtnBordro.Location = New System.Drawing.Point(12, 229)
        Me.BtnBordro.Name = "BtnBordro"
        Me.BtnBordro.Size = New System.Drawing.Size(376, 40)
        Me.BtnBordro.TabIndex = 5
        Me.BtnBordro.Text = "ÜCRETLİ BORDROSU"
        Me.BtnBordro.UseVisualStyleBackColor = True
        '
        'AnaFrm2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(400, 281)
        Me.Controls.Add(Me.BtnBordro)
        Me.Controls.Add(Me.BtnNöbetYeri2)
        Me.Controls.Add(Me.BtnMüdYrd)
        Me.Controls.Add(Me.BtnNöbetYeri)
        Me.Controls.Add(Me.BtnPuantaj)
        Me.Controls.Add(Me.LBLdemo)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "AnaFrm2"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "EKDERS PUANTAJ"
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents LBLdemo As Label
    Friend WithEvents BtnPuantaj As Button
    Friend WithEvents BtnNöbetYeri As Button
    Friend WithEvents BtnMüdYrd As Button
    Friend WithEvents BtnNöbetYeri2 As Button
    Friend WithEvents BtnBordro As Button
End Class
