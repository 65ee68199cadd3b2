Imports System.Drawing

''' <summary>
''' The ek ders puantaj screen opened from the main form on a March 2024 period: staff list and
''' selection, hand editing of the timesheet, save to the month table and reload.
''' </summary>
Public Class PuantajTests

    ''' <summary>
    ''' Set by Aç to the period database path so the save test can open that file directly and read
    ''' back the 2024_MART table.
    ''' </summary>
    Private DönemDosyası As String

    ''' <summary>Main database with a period whose file lists four staff; returns the open screen.</summary>
    Private Function Aç() As Frm11PuantajHesapla
        Dim yol = YeniDosya("puantaj")
        DönemDosyası = YeniDosya("donem")
        Başlat(yol)
        ' The active period is 1 to 31 March 2024, and its timesheet table is named 2024_MART
        ' inside the separate period file.
        Ekle("aktifpuantaj", "yıl", "2024", "ay", "MART", "baştarih", "01.03.2024", "bittarih", "31.03.2024", "dosyaadi", "2024_MART", "dosyayolu", DönemDosyası)
        Ekle("Sabitler", "okuladı", "DENEME LİSESİ", "puantajhesaplama", "NORMAL")
        ' the pay codes 501..538 as the calculation's rows expect them
        For kod = 501 To 538
            ' Code 501 is named GÜNDÜZ and 502 is named GECE, and every other code gets "TÜR n",
            ' so a test can pick out a row by its short name.
            Dim ad = If(kod = 501, "GÜNDÜZ", If(kod = 502, "GECE", "TÜR " & kod))
            Ekle("ücrettürleri", "tür_kodu", CStr(kod), "ekders_türü", ad & " EK DERS", "ekders_türü_kısa", ad)
        Next
        ' Marks the 8th of month 3 with YT, which the output tests later expect as the holiday
        ' cell on that day.
        Ekle("tatiller", "yıl", "2024", "ayno", "3", "8", "YT")
        ' Each row holds the order number, TC number, name, title, kadro, calculation mode and
        ' start date. MEHMET KAYA's start date of 11.03.2024 falls inside the period, and each of
        ' the four kadro values is different.
        Dim personel = {({"1", "11111111111", "AYŞE YILMAZ", "ÖĞRETMEN", "KADROLU", "NORMAL", "01.09.2010"}),
                        ({"2", "22222222222", "MEHMET KAYA", "ÖĞRETMEN", "SÖZLEŞMELİ", "NORMAL", "11.03.2024"}),
                        ({"3", "33333333333", "ALİ DEMİR", "ÜCRETLİ ÖĞRETMEN", "ÜCRETLİ", "NORMAL", "01.09.2023"}),
                        ({"4", "44444444444", "FATMA ŞAHİN", "MÜDÜR YARDIMCISI", "GÖREVLENDİRME", "%25 FAZLA", "01.09.2015"})}
        ' The same four people are written both to the period file and to Ögretmenler, so both
        ' sources agree.
        DönemPersoneliYaz(DönemDosyası, personel)
        For Each p In personel
            Ekle("Ögretmenler", "sıra", p(0), "tcno", p(1), "adısoyadı", p(2), "görevi", p(3), "kadro", p(4), "hesaplama", p(5), "baslamatarihi", p(6))
        Next
        ' Only AYŞE YILMAZ (6 hours) and ALİ DEMİR (2 hours) get a code 500 weekday schedule. The
        ' other two have no program rows.
        Ekle("ProgramBilgileri", "tcno", "11111111111", "kod", "500", "Pzt", "6", "Sal", "6", "Çrş", "6", "Prş", "6", "Cum", "6")
        Ekle("ProgramBilgileri", "tcno", "33333333333", "kod", "500", "Pzt", "2", "Sal", "2", "Çrş", "2", "Prş", "2", "Cum", "2")
        Ekle("GörevParametreleri", "personel", "ÖĞRETMEN", "maaş", "15")
        Kapat()
        ' The setup connection was closed above, so the main form is started again and the
        ' timesheet screen is opened through its BtnPuantaj button.
        Return EkranıAç(Of Frm11PuantajHesapla)(Başlat(yol).BtnPuantaj)
    End Function

    ''' <summary>Runs the calculation from the personnel tab, answering its closing message.</summary>
    Private Sub Hesapla(f As Frm11PuantajHesapla)
        Yanıtla(Sub() f.BtnHesapla.PerformClick())
        ' Lets queued window messages run so the grids are filled before the caller asserts on
        ' them.
        Application.DoEvents()
    End Sub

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
                ' Row colours follow kadro: SÖZLEŞMELİ is BurlyWood, ÜCRETLİ is Salmon and
                ' GÖREVLENDİRME is Yellow. Row 0, KADROLU, is not checked.
                Assert.Equal(Color.BurlyWood, .Rows(1).DefaultCellStyle.BackColor)
                Assert.Equal(Color.Salmon, .Rows(2).DefaultCellStyle.BackColor)
                Assert.Equal(Color.Yellow, .Rows(3).DefaultCellStyle.BackColor)
                Assert.Equal("Seçilen: 4", f.LBLPersonelSeçilen.Text)

                ' Clearing the select-all box unticks column 1 on every row. With zero selected,
                ' the calculation button is disabled.
                f.CBoxTümü.Checked = False
                Assert.All(.Rows.Cast(Of DataGridViewRow), Sub(r) Assert.False(CBool(r.Cells(1).Value)))
                Assert.False(f.BtnHesapla.Enabled)
                ' A click on column 1 of row 2 ticks only ALİ DEMİR. The count becomes 1 and the
                ' button is enabled again.
                Tıkla(f.GridPersonel, 2, 1)
                Assert.True(CBool(.Rows(2).Cells(1).Value))
                Assert.Equal("Seçilen: 1", f.LBLPersonelSeçilen.Text)
                Assert.True(f.BtnHesapla.Enabled)
                f.CBoxTümü.Checked = True
                Assert.Equal("Seçilen: 4", f.LBLPersonelSeçilen.Text)

                ' per-person pickers write the clicked row, a date off the period in red
                Tıkla(f.GridPersonel, 2, 3)
                f.DTsonTarih.Value = New Date(2024, 3, 20)
                Assert.Equal("20.03.2024", .Rows(2).Cells(6).Value)
                ' 20.03 is earlier than the period end of 31.03, so the cell turns red. Row 0 is
                ' untouched.
                Assert.Equal(Color.Red, .Rows(2).Cells(6).Style.ForeColor)
                Assert.Equal("31.03.2024", .Rows(0).Cells(6).Value)
                ' the period pickers write every row
                f.DTbaşTarih0.Value = New Date(2024, 3, 4)
                Assert.All(.Rows.Cast(Of DataGridViewRow), Sub(r) Assert.Equal("04.03.2024", r.Cells(5).Value))
                ' Setting the period end picker back to 31.03 rewrites every row, and row 2's red
                ' colour returns to black.
                f.DTSonTarih0.Value = New Date(2024, 3, 31)
                Assert.Equal("31.03.2024", .Rows(2).Cells(6).Value)
                Assert.Equal(Color.Black, .Rows(2).Cells(6).Style.ForeColor)
            End With
        Finally
            Kapat()
        End Try
    End Sub

    <Fact>
    Public Sub ElleDüzeltmeToplamlarıYenilerSatırEklemeVeSilmeKurallarıylaÇalışır()
        Dim f = Aç()
        Try
            Hesapla(f)
            Dim g = f.GridPuantaj
            ' Column 6 is the period's first day: the save test writes 9 here and reads it back
            ' from field 0103Cum.
            Dim ilkGün = 6
            Dim s501 = PuantajSatırı(f, "11111111111", "501")
            ' ColumnCount - 3 holds the row total and ColumnCount - 2 holds the GENEL TOPLAM.
            ' Adding 4 to one day must raise both by exactly 4.
            Dim eski = Val(s501.Cells(g.ColumnCount - 3).Value)
            Dim genel = Val(g.Rows(s501.Index).Cells(g.ColumnCount - 2).Value)
            Dim önceki = Val(s501.Cells(ilkGün).Value)
            HücreyeYaz(g, s501.Index, ilkGün, CStr(önceki + 4))
            Assert.Equal(eski + 4, Val(s501.Cells(g.ColumnCount - 3).Value))
            Assert.Equal(genel + 4, Val(s501.Cells(g.ColumnCount - 2).Value))

            ' SATIR EKLE: the dialog's chosen pay type is inserted above the clicked row
            Dim sayı = g.Rows.Count
            SağTıkla(g, s501.Index, ilkGün)
            ' The menu that the right click opened is closed. PerformClick still runs its items.
            f.ContextMenuStrip1.Close()
            Pencerede(Of Frm11PuantajSatırekle)(Sub() f.SATIREKLEToolStripMenuItem.PerformClick(),
                                                Sub(e)
                                                    ' Row 1 of the pay type dialog is the 502 GECE type,
                                                    ' as the assert on the inserted row shows.
                                                    e.GridTürler.CurrentCell = e.GridTürler.Rows(1).Cells(0)
                                                    e.BtnOK.PerformClick()
                                                End Sub)
            Assert.Equal(sayı + 1, g.Rows.Count)
            ' s501 is the row object, so after the insert its Index has moved down by one, and
            ' Index - 1 is the new row.
            Dim eklenen = g.Rows(s501.Index - 1)
            Assert.Equal({"11111111111", "AYŞE YILMAZ", "502", "GECE"}, {eklenen.Cells(1).Value & "", eklenen.Cells(2).Value & "", eklenen.Cells(4).Value & "", eklenen.Cells(5).Value & ""})
            ' İPTAL adds nothing
            Pencerede(Of Frm11PuantajSatırekle)(Sub() f.SATIREKLEToolStripMenuItem.PerformClick(), Sub(e) e.BtnKapat.PerformClick())
            Assert.Equal(sayı + 1, g.Rows.Count)

            ' SATIR SİL refuses a 500 row
            Dim s500 = PuantajSatırı(f, "11111111111", "500")
            SağTıkla(g, s500.Index, ilkGün)
            f.ContextMenuStrip1.Close()
            ' Code 500 rows cannot be deleted: the message is answered and the count is unchanged.
            Yanıtla(Sub() f.SATIRSİLToolStripMenuItem.PerformClick())
            Assert.Equal(sayı + 1, g.Rows.Count)
            ' No keeps the row, Yes deletes it and re-totals
            Dim s501b = PuantajSatırı(f, "33333333333", "501")
            SağTıkla(g, s501b.Index, ilkGün)
            f.ContextMenuStrip1.Close()
            ' Answering No to the confirmation keeps ALİ DEMİR's 501 row. The Yes answer below
            ' removes exactly one row.
            Yanıtla(Sub() f.SATIRSİLToolStripMenuItem.PerformClick(), DialogResult.No)
            Assert.Equal(sayı + 1, g.Rows.Count)
            Yanıtla(Sub() f.SATIRSİLToolStripMenuItem.PerformClick(), DialogResult.Yes)
            Assert.Equal(sayı, g.Rows.Count)
            Assert.DoesNotContain(g.Rows.Cast(Of DataGridViewRow), Function(r) r.Cells(1).Value & "" = "33333333333" And r.Cells(4).Value & "" = "501")
        Finally
            Kapat()
        End Try
    End Sub

    <Fact>
    Public Sub KaydetAyTablosunuKurupYazarYenidenAlmaGeriOkur()
        Dim f = Aç()
        Try
            Hesapla(f)
            Dim g = f.GridPuantaj
            Dim s501 = PuantajSatırı(f, "11111111111", "501")
            HücreyeYaz(g, s501.Index, 6, "9")
            ' Skips the two heading rows and the code 500 rows, and leaves out the total columns.
            ' This is what the saved table should reproduce, since no 500 code is stored.
            Dim beklenen = g.Rows.Cast(Of DataGridViewRow).Skip(2).Where(Function(r) r.Cells(4).Value & "" <> "500").
                Select(Function(r) String.Join("|", Enumerable.Range(0, g.ColumnCount - 3).Select(Function(c) r.Cells(c).Value & ""))).ToList()
            Yanıtla(Sub() f.BtnPuantajKaydet.PerformClick())

            Dim dönem As New ADODB.Connection
            dönem.Open("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & DönemDosyası)
            Dim r0 As New ADODB.Recordset
            ' Opened only to read the field names. Seven descriptive fields come first, then one
            ' field per day named day, month and weekday: 0103Cum for Friday 1 March through
            ' 3103Paz for Sunday 31 March.
            r0.Open("Select * from 2024_MART", dönem, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)
            Dim alanlar = Enumerable.Range(0, r0.Fields.Count).Select(Function(i) r0.Fields(i).Name).ToList()
            r0.Close()
            Assert.Equal({"sıra", "tcno", "adsoyad", "görevi", "kod", "ekderstürü", "Aciklama", "0103Cum", "0203Cmt"}, alanlar.Take(9))
            Assert.Equal("3103Paz", alanlar.Last())
            Dim kodlar = Değerler("2024_MART", "kod", dönem)
            Assert.DoesNotContain("500", kodlar)
            Assert.Equal("9", Değerler("2024_MART", "0103Cum", dönem)(0))
            ' saving again replaces the rows
            Yanıtla(Sub() f.BtnPuantajKaydet.PerformClick())
            ' A second save leaves the same number of kod values, so the rows are replaced, not
            ' appended.
            Assert.Equal(kodlar.Count, Değerler("2024_MART", "kod", dönem).Count)
            ' a save whose insert the database refuses keeps the stored rows
            dönem.Execute("create trigger ret before insert on [2024_MART] begin select raise(abort, 'ret'); end")
            ' With the insert blocked, the save ends in a HATA UYARISI message, and the count
            ' check below expects the earlier rows to remain.
            Assert.Equal("HATA UYARISI", Yanıtla(Sub() f.BtnPuantajKaydet.PerformClick()))
            Assert.Equal(kodlar.Count, Değerler("2024_MART", "kod", dönem).Count)
            dönem.Execute("drop trigger ret")
            dönem.Close()

            Yanıtla(Sub() f.BtnKayıtlıPuantajAl.PerformClick())
            ' The reload is compared row by row without any code 500 filter, so it must bring back
            ' exactly the saved rows, with no 500 rows.
            Dim okunan = g.Rows.Cast(Of DataGridViewRow).Skip(2).
                Select(Function(r) String.Join("|", Enumerable.Range(0, g.ColumnCount - 3).Select(Function(c) r.Cells(c).Value & ""))).ToList()
            Assert.Equal(beklenen, okunan)
            Assert.True(f.BtnPuantajKaydet.Enabled)
        Finally
            Kapat()
        End Try
    End Sub
End Class
