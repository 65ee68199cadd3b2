Imports System.Drawing

''' <summary>
''' The ek ders puantaj screen opened from the main form on a March 2024 period: staff list and
''' selection, hand editing of the timesheet, save to the month table and reload.
''' </summary>
Public Class PuantajTests

    Private DönemDosyası As String

    ''' <summary>Main database with a period whose file lists four staff; returns the open screen.</summary>
    Private Function Aç() As Frm11PuantajHesapla
        Dim yol = YeniDosya("puantaj")
        DönemDosyası = YeniDosya("donem")
        Başlat(yol)
        Ekle("aktifpuantaj", "yıl", "2024", "ay", "MART", "baştarih", "01.03.2024", "bittarih", "31.03.2024", "dosyaadi", "2024_MART", "dosyayolu", DönemDosyası)
        Ekle("Sabitler", "okuladı", "DENEME LİSESİ", "puantajhesaplama", "NORMAL")
        ' the pay codes 501..538 as the calculation's rows expect them
        For kod = 501 To 538
            Dim ad = If(kod = 501, "GÜNDÜZ", If(kod = 502, "GECE", "TÜR " & kod))
            Ekle("ücrettürleri", "tür_kodu", CStr(kod), "ekders_türü", ad & " EK DERS", "ekders_türü_kısa", ad)
        Next
        Ekle("tatiller", "yıl", "2024", "ayno", "3", "8", "YT")
        Dim personel = {({"1", "11111111111", "AYŞE YILMAZ", "ÖĞRETMEN", "KADROLU", "NORMAL", "01.09.2010"}),
                        ({"2", "22222222222", "MEHMET KAYA", "ÖĞRETMEN", "SÖZLEŞMELİ", "NORMAL", "11.03.2024"}),
                        ({"3", "33333333333", "ALİ DEMİR", "ÜCRETLİ ÖĞRETMEN", "ÜCRETLİ", "NORMAL", "01.09.2023"}),
                        ({"4", "44444444444", "FATMA ŞAHİN", "MÜDÜR YARDIMCISI", "GÖREVLENDİRME", "%25 FAZLA", "01.09.2015"})}
        Dim dönem As New ADODB.Connection
        dönem.Open("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & DönemDosyası)
        dönem.Execute("Create TABLE aktifpersonel (sıra Text, personeltcno Text, personelad Text, personelgörev Text)")
        For Each p In personel
            Ekle("Ögretmenler", "sıra", p(0), "tcno", p(1), "adısoyadı", p(2), "görevi", p(3), "kadro", p(4), "hesaplama", p(5), "baslamatarihi", p(6))
            Dim r As New ADODB.Recordset
            r.Open("Select * from aktifpersonel", dönem, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)
            r.AddNew()
            r.Fields("sıra").Value = p(0) : r.Fields("personeltcno").Value = p(1) : r.Fields("personelad").Value = p(2) : r.Fields("personelgörev").Value = p(3)
            r.Update()
            r.Close()
        Next
        dönem.Close()
        Ekle("ProgramBilgileri", "tcno", "11111111111", "kod", "500", "Pzt", "6", "Sal", "6", "Çrş", "6", "Prş", "6", "Cum", "6")
        Ekle("ProgramBilgileri", "tcno", "33333333333", "kod", "500", "Pzt", "2", "Sal", "2", "Çrş", "2", "Prş", "2", "Cum", "2")
        Ekle("GörevParametreleri", "personel", "ÖĞRETMEN", "maaş", "15")
        Kapat()
        Dim ana = Başlat(yol)
        ana.BtnPuantaj.PerformClick()
        Application.DoEvents()
        Return EKDERS_PUANTAJ.My.MyProject.Forms.Frm11PuantajHesapla
    End Function

    Private Sub Bitir()
        EKDERS_PUANTAJ.My.MyProject.Forms.Frm11PuantajHesapla.Close()
        Application.DoEvents()
        Kapat()
    End Sub

    ''' <summary>The next form that opens (a message box or a dialog) gets the given handling.</summary>
    Private Sub SonrakiPencere(işlem As Action(Of Form))
        Dim önce = Application.OpenForms.Cast(Of Form).ToList()
        Dim t As New Timer With {.Interval = 100}
        AddHandler t.Tick, Sub()
                               Dim yeni = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(x) Not önce.Contains(x) AndAlso x.Visible)
                               If yeni Is Nothing Then Exit Sub
                               t.Stop()
                               işlem(yeni)
                           End Sub
        t.Start()
    End Sub

    Private Sub Yanıtla(sonuç As DialogResult)
        SonrakiPencere(Sub(m) m.DialogResult = sonuç)
    End Sub

    ''' <summary>Runs the calculation from the personnel tab, answering its closing message.</summary>
    Private Sub Hesapla(f As Frm11PuantajHesapla)
        Yanıtla(DialogResult.OK)
        f.BtnHesapla.PerformClick()
        Application.DoEvents()
    End Sub

    Private Sub Tıkla(grid As DataGridView, sütun As Integer, satır As Integer)
        Dim m = GetType(DataGridView).GetMethod("OnCellClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
        m.Invoke(grid, {New DataGridViewCellEventArgs(sütun, satır)})
    End Sub

    Private Sub SağTıkla(grid As DataGridView, sütun As Integer, satır As Integer)
        Dim m = GetType(DataGridView).GetMethod("OnCellMouseClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
        m.Invoke(grid, {New DataGridViewCellMouseEventArgs(sütun, satır, 2, 2, New MouseEventArgs(MouseButtons.Right, 1, 0, 0, 0))})
        Application.DoEvents()
    End Sub

    ''' <summary>Types a value into a cell the way the user does: edit, text, leave the cell.</summary>
    Private Sub Yaz(grid As DataGridView, sütun As Integer, satır As Integer, değer As String)
        grid.CurrentCell = grid.Rows(satır).Cells(sütun)
        grid.BeginEdit(True)
        grid.EditingControl.Text = değer
        grid.EndEdit()
        Application.DoEvents()
    End Sub

    Private Function Satır(f As Frm11PuantajHesapla, tcno As String, kod As String) As DataGridViewRow
        Return f.GridPuantaj.Rows.Cast(Of DataGridViewRow).First(Function(r) r.Cells(1).Value & "" = tcno And r.Cells(4).Value & "" = kod)
    End Function

    <Fact>
    Public Sub AçılışPersoneliTarihleriKadroRenkleriyleListelerSeçimVeTarihSeçicilerSatırlaraYazar()
        Dim f = Aç()
        Try
            With f.GridPersonel
                Assert.Equal(4, .Rows.Count)
                Assert.Equal("Personel Sayısı: 4", f.LBLpersonelSayısı.Text)
                Assert.Equal({"AYŞE YILMAZ", "MEHMET KAYA", "ALİ DEMİR", "FATMA ŞAHİN"}, .Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells(3).Value & ""))
                ' a teacher who started inside the period starts there
                Assert.Equal("01.03.2024", .Rows(0).Cells(5).Value)
                Assert.Equal("11.03.2024", .Rows(1).Cells(5).Value)
                Assert.Equal("31.03.2024", .Rows(1).Cells(6).Value)
                Assert.Equal(Color.BurlyWood, .Rows(1).DefaultCellStyle.BackColor)
                Assert.Equal(Color.Salmon, .Rows(2).DefaultCellStyle.BackColor)
                Assert.Equal(Color.Yellow, .Rows(3).DefaultCellStyle.BackColor)
                Assert.Equal("Seçilen: 4", f.LBLPersonelSeçilen.Text)

                f.CBoxTümü.Checked = False
                Assert.All(.Rows.Cast(Of DataGridViewRow), Sub(r) Assert.False(CBool(r.Cells(1).Value)))
                Assert.False(f.BtnHesapla.Enabled)
                Tıkla(f.GridPersonel, 1, 2)
                Assert.True(CBool(.Rows(2).Cells(1).Value))
                Assert.Equal("Seçilen: 1", f.LBLPersonelSeçilen.Text)
                Assert.True(f.BtnHesapla.Enabled)
                f.CBoxTümü.Checked = True
                Assert.Equal("Seçilen: 4", f.LBLPersonelSeçilen.Text)

                ' per-person pickers write the clicked row, a date off the period in red
                Tıkla(f.GridPersonel, 3, 2)
                f.DTsonTarih.Value = New Date(2024, 3, 20)
                Assert.Equal("20.03.2024", .Rows(2).Cells(6).Value)
                Assert.Equal(Color.Red, .Rows(2).Cells(6).Style.ForeColor)
                Assert.Equal("31.03.2024", .Rows(0).Cells(6).Value)
                ' the period pickers write every row
                f.DTbaşTarih0.Value = New Date(2024, 3, 4)
                Assert.All(.Rows.Cast(Of DataGridViewRow), Sub(r) Assert.Equal("04.03.2024", r.Cells(5).Value))
                f.DTSonTarih0.Value = New Date(2024, 3, 31)
                Assert.Equal("31.03.2024", .Rows(2).Cells(6).Value)
                Assert.Equal(Color.Black, .Rows(2).Cells(6).Style.ForeColor)
            End With
        Finally
            Bitir()
        End Try
    End Sub

    <Fact>
    Public Sub ElleDüzeltmeToplamlarıYenilerSatırEklemeVeSilmeKurallarıylaÇalışır()
        Dim f = Aç()
        Try
            Hesapla(f)
            Dim g = f.GridPuantaj
            Dim ilkGün = 6
            Dim s501 = Satır(f, "11111111111", "501")
            Dim eski = Val(s501.Cells(g.ColumnCount - 3).Value)
            Dim genel = Val(g.Rows(s501.Index).Cells(g.ColumnCount - 2).Value)
            Dim önceki = Val(s501.Cells(ilkGün).Value)
            Yaz(g, ilkGün, s501.Index, CStr(önceki + 4))
            Assert.Equal(eski + 4, Val(s501.Cells(g.ColumnCount - 3).Value))
            Assert.Equal(genel + 4, Val(s501.Cells(g.ColumnCount - 2).Value))

            ' SATIR EKLE: the dialog's chosen pay type is inserted above the clicked row
            Dim sayı = g.Rows.Count
            SağTıkla(g, ilkGün, s501.Index)
            f.ContextMenuStrip1.Close()
            SonrakiPencere(Sub(d)
                               Dim e = CType(d, Frm11PuantajSatırekle)
                               e.GridTürler.CurrentCell = e.GridTürler.Rows(1).Cells(0)
                               e.BtnOK.PerformClick()
                           End Sub)
            f.SATIREKLEToolStripMenuItem.PerformClick()
            Assert.Equal(sayı + 1, g.Rows.Count)
            Dim eklenen = g.Rows(s501.Index - 1)
            Assert.Equal({"11111111111", "AYŞE YILMAZ", "502", "GECE"}, {eklenen.Cells(1).Value & "", eklenen.Cells(2).Value & "", eklenen.Cells(4).Value & "", eklenen.Cells(5).Value & ""})
            ' İPTAL adds nothing
            SonrakiPencere(Sub(d) CType(d, Frm11PuantajSatırekle).BtnKapat.PerformClick())
            f.SATIREKLEToolStripMenuItem.PerformClick()
            Assert.Equal(sayı + 1, g.Rows.Count)

            ' SATIR SİL refuses a 500 row
            Dim s500 = Satır(f, "11111111111", "500")
            SağTıkla(g, ilkGün, s500.Index)
            f.ContextMenuStrip1.Close()
            Yanıtla(DialogResult.OK)
            f.SATIRSİLToolStripMenuItem.PerformClick()
            Assert.Equal(sayı + 1, g.Rows.Count)
            ' No keeps the row, Yes deletes it and re-totals
            Dim s501b = Satır(f, "33333333333", "501")
            SağTıkla(g, ilkGün, s501b.Index)
            f.ContextMenuStrip1.Close()
            Yanıtla(DialogResult.No)
            f.SATIRSİLToolStripMenuItem.PerformClick()
            Assert.Equal(sayı + 1, g.Rows.Count)
            Yanıtla(DialogResult.Yes)
            f.SATIRSİLToolStripMenuItem.PerformClick()
            Assert.Equal(sayı, g.Rows.Count)
            Assert.DoesNotContain(g.Rows.Cast(Of DataGridViewRow), Function(r) r.Cells(1).Value & "" = "33333333333" And r.Cells(4).Value & "" = "501")
        Finally
            Bitir()
        End Try
    End Sub

    <Fact>
    Public Sub KaydetAyTablosunuKurupYazarYenidenAlmaGeriOkur()
        Dim f = Aç()
        Try
            Hesapla(f)
            Dim g = f.GridPuantaj
            Dim s501 = Satır(f, "11111111111", "501")
            Yaz(g, 6, s501.Index, "9")
            Dim beklenen = g.Rows.Cast(Of DataGridViewRow).Skip(2).Where(Function(r) r.Cells(4).Value & "" <> "500").
                Select(Function(r) String.Join("|", Enumerable.Range(0, g.ColumnCount - 3).Select(Function(c) r.Cells(c).Value & ""))).ToList()
            Yanıtla(DialogResult.OK)
            f.Button5.PerformClick()

            Dim dönem As New ADODB.Connection
            dönem.Open("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & DönemDosyası)
            Dim r0 As New ADODB.Recordset
            r0.Open("Select * from 2024_MART", dönem, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)
            Dim alanlar = Enumerable.Range(0, r0.Fields.Count).Select(Function(i) r0.Fields(i).Name).ToList()
            r0.Close()
            Assert.Equal({"sıra", "tcno", "adsoyad", "görevi", "kod", "ekderstürü", "Aciklama", "0103Cum", "0203Cmt"}, alanlar.Take(9))
            Assert.Equal("3103Paz", alanlar.Last())
            Dim kodlar = Değerler("2024_MART", "kod", dönem)
            Assert.DoesNotContain("500", kodlar)
            Assert.Equal("9", Değerler("2024_MART", "0103Cum", dönem)(0))
            ' saving again replaces the rows
            Yanıtla(DialogResult.OK)
            f.Button5.PerformClick()
            Assert.Equal(kodlar.Count, Değerler("2024_MART", "kod", dönem).Count)
            dönem.Close()

            Yanıtla(DialogResult.OK)
            f.Button6.PerformClick()
            Dim okunan = g.Rows.Cast(Of DataGridViewRow).Skip(2).
                Select(Function(r) String.Join("|", Enumerable.Range(0, g.ColumnCount - 3).Select(Function(c) r.Cells(c).Value & ""))).ToList()
            Assert.Equal(beklenen, okunan)
            Assert.True(f.Button5.Enabled)
        Finally
            Bitir()
        End Try
    End Sub
End Class
