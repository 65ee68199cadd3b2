Imports System.IO

''' <summary>
''' The timesheet screen's outputs on a March 2024 period, after a calculation: puantaj, icmal,
''' per-teacher and attendance-book PDFs, the KBS and attendance-book Excel exports.
''' </summary>
Public Class PuantajÇıktıTests

    ''' <summary>Main database with a period of three staff (March 2024, or the given dates); returns the open screen.</summary>
    Private Function Aç(Optional baş As String = "01.03.2024", Optional bit As String = "31.03.2024") As Frm11PuantajHesapla
        Dim yol = YeniDosya("cikti")
        Dim dönemDosyası = YeniDosya("cikti-donem")
        Başlat(yol)
        ' The optional dates let the attendance book test reopen the screen on 22.02–21.03.2024, a
        ' period that spans two months.
        Ekle("aktifpuantaj", "yıl", "2024", "ay", "MART", "baştarih", baş, "bittarih", bit, "dosyaadi", "2024_MART", "dosyayolu", dönemDosyası)
        ' These names and titles are expected in the signature blocks of the puantaj, icmal and
        ' attendance book PDFs.
        Ekle("Sabitler", "okuladı", "DENEME LİSESİ", "puantajhesaplama", "NORMAL", "DüzenAdSoyad", "ZEYNEP ARSLAN", "düzenünvan", "Müdür Yardımcısı", "OnayAdSoyad", "KEMAL ÖZTÜRK")
        For kod = 501 To 538
            Dim ad = If(kod = 501, "GÜNDÜZ", If(kod = 502, "GECE", "TÜR " & kod))
            ' kod - 400 gives 501 the KBS code 101, and 506 is also set to 101. So two pay codes
            ' fall under one KBS code, which the KBS test relies on.
            Ekle("ücrettürleri", "tür_kodu", CStr(kod), "ekders_türü", ad & " EK DERS", "ekders_türü_kısa", ad, "kbs_kodu", If(kod = 506, "101", CStr(kod - 400)))
        Next
        Ekle("tatiller", "yıl", "2024", "ayno", "3", "8", "YT")
        ' A report mark (R) on 12 March and a leave mark (İ) on 26 February. The February one lies
        ' inside only the two-month period.
        Ekle("sevkraporizin", "tcno", "11111111111", "yıl", "2024", "ayno", "3", "12", "R")
        Ekle("sevkraporizin", "tcno", "11111111111", "yıl", "2024", "ayno", "2", "26", "İ")
        Dim personel = {({"1", "11111111111", "AYŞE YILMAZ", "ÖĞRETMEN"}),
                        ({"2", "33333333333", "ALİ DEMİR", "ÜCRETLİ ÖĞRETMEN"}),
                        ({"3", "44444444444", "FATMA ŞAHİN", "MÜDÜR YARDIMCISI"})}
        DönemPersoneliYaz(dönemDosyası, personel)
        For Each p In personel
            ' Unlike the other test file, every person here is KADROLU with the same start date,
            ' so the outputs differ only by title and program.
            Ekle("Ögretmenler", "sıra", p(0), "tcno", p(1), "adısoyadı", p(2), "görevi", p(3), "kadro", "KADROLU", "hesaplama", "NORMAL", "baslamatarihi", "01.09.2010")
        Next
        Ekle("ProgramBilgileri", "tcno", "11111111111", "kod", "500", "Pzt", "6", "Sal", "6", "Çrş", "6", "Prş", "6", "Cum", "6")
        Ekle("ProgramBilgileri", "tcno", "33333333333", "kod", "500", "Pzt", "2", "Sal", "2", "Çrş", "2", "Prş", "2", "Cum", "2")
        Ekle("GörevParametreleri", "personel", "ÖĞRETMEN", "maaş", "15")
        Kapat()
        Dim f = EkranıAç(Of Frm11PuantajHesapla)(Başlat(yol).BtnPuantaj)
        ' The calculation runs and its messages are answered before the screen is returned, so
        ' every test starts with a filled timesheet.
        Uyarılar(Sub() f.BtnHesapla.PerformClick())
        Return f
    End Function

    ''' <summary>A file next to the program, removed first so that only a new one is found.</summary>
    Private Function ÇıktıDosyası(ad As String) As String
        Dim yol = Path.Combine(Application.StartupPath, ad)
        ' Deleting the old file first means a later File.Exists can only see a file written by
        ' this run.
        If File.Exists(yol) Then File.Delete(yol)
        Return yol
    End Function

    Private Function YeniKlasör() As String
        ' A new GUID per call gives each test its own empty folder, so a file count reflects only
        ' that test.
        Dim klasör = Path.Combine(Path.GetTempPath(), "ekders-tests", "ogretmen-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(klasör)
        Return klasör
    End Function

    Private Function GenelToplam(f As Frm11PuantajHesapla) As Double
        ' Sums the GENEL TOPLAM column over all rows. Val turns empty or text cells into 0, so
        ' heading rows add nothing.
        Return f.GridPuantaj.Rows.Cast(Of DataGridViewRow).Sum(Function(r) Val(r.Cells(f.GridPuantaj.ColumnCount - 2).Value))
    End Function

    <Fact>
    Public Sub PuantajPdfiÖğretmenleriKodlarıGünleriToplamlarıVeİmzalarıDemoDamgasıylaYazar()
        Dim f = Aç()
        Try
            Dim metin = DemoRaporuYazdır(f.BtnYazdirPuantaj)
            For Each parça In {"EKDERS PUANTAJ ÇİZELGESİ", "DENEME LİSESİ", "MART / 2024", "AYŞE YILMAZ", "ALİ DEMİR", "HAF.DS / DVMSIZ", "GÜNDÜZ", "TÜR 506",
                               "toplam " & GenelToplam(f) & " saat", "DÜZENLEYEN", "ZEYNEP ARSLAN", "Müdür Yardımcısı", "KEMAL ÖZTÜRK", "Sayfa 1 / 1"}
                Assert.Contains(parça, metin)
            Next
            ' 107 is AYŞE YILMAZ's 57 GÜNDÜZ plus 10 under 506 (67) plus ALİ DEMİR's 40. The 40
            ' equals 2 hours on each of March's 21 weekdays except the 8th.
            Assert.Equal(107, GenelToplam(f))
            Assert.Matches("GÜNDÜZ +3 +8 +7 +3 +2 .* 57 *\n.* 67", metin)
            ' Code page 28591 maps each byte to one character, so the PDF's binary can be searched
            ' for the embedded image marker.
            Assert.Contains("/Image", File.ReadAllText(DemoRaporu, Text.Encoding.GetEncoding(28591)))
            ' without the stamp's image each report is refused, and the next report is written
            Dim resim = Path.Combine(Application.StartupPath, "img.jpg")
            ' The stamp image is renamed away and then restored in the Finally block. While it is
            ' gone, both reports give only a UYARI message.
            File.Move(resim, resim & ".yok")
            Try
                For Each düğme In {f.BtnYazdirPuantaj, f.BtnYazdirİcmal}
                    Assert.Equal({"UYARI"}, Uyarılar(Sub() DüğmeyeBas(düğme)))
                Next
            Finally
                File.Move(resim & ".yok", resim)
            End Try
            Assert.Contains("EKDERS PUANTAJ ÇİZELGESİ", DemoRaporuYazdır(f.BtnYazdirPuantaj))
        Finally
            Kapat()
        End Try
    End Sub

    <Fact>
    Public Sub YenidenAlınanDönemToplamlarıylaYazdırılır()
        Dim f = Aç()
        Try
            Uyarılar(Sub() f.BtnPuantajKaydet.PerformClick())
            Uyarılar(Sub() f.BtnKayıtlıPuantajAl.PerformClick())
            Dim g = f.GridPuantaj
            ' AYŞE YILMAZ's first row after the reload is the GÜNDÜZ row, carrying her row total
            ' of 57 and block total of 67.
            Dim s501 = g.Rows.Cast(Of DataGridViewRow).First(Function(r) r.Cells(1).Value & "" = "11111111111")
            Assert.Equal({"57", "67"}, {s501.Cells(g.ColumnCount - 3).Value & "", s501.Cells(g.ColumnCount - 2).Value & ""})
            Assert.Contains("toplam 107 saat", DemoRaporuYazdır(f.BtnYazdirPuantaj))
            ' an edit, then SATIR SİL of the teacher's first row: his block's first row keeps GENEL TOPLAM
            HücreyeYaz(g, s501.Index, 6, CStr(Val(s501.Cells(6).Value) + 2))
            ' Adding 2 hours gives 59 and 69, so the report total becomes 69 + 40 = 109.
            Assert.Equal({"59", "69"}, {s501.Cells(g.ColumnCount - 3).Value & "", s501.Cells(g.ColumnCount - 2).Value & ""})
            Assert.Contains("toplam 109 saat", DemoRaporuYazdır(f.BtnYazdirPuantaj))
            SağTıkla(g, s501.Index, 6)
            f.ContextMenuStrip1.Close()
            Yanıtla(Sub() f.SATIRSİLToolStripMenuItem.PerformClick(), DialogResult.Yes)
            Dim sonraki = g.Rows.Cast(Of DataGridViewRow).First(Function(r) r.Cells(1).Value & "" = "11111111111")
            ' After the first row is deleted, the next row (506) becomes the block's first and
            ' carries GENEL TOPLAM 10. The report total becomes 10 + 40 = 50.
            Assert.Equal("10", sonraki.Cells(g.ColumnCount - 2).Value & "")
            Assert.Contains("toplam 50 saat", DemoRaporuYazdır(f.BtnYazdirPuantaj))
        Finally
            Kapat()
        End Try
    End Sub

    <Fact>
    Public Sub İcmalPdfiHerKodSatırınıSıraNumarasıVeToplamıylaYazar()
        Dim f = Aç()
        Try
            Dim metin = DemoRaporuYazdır(f.BtnYazdirİcmal)
            For Each parça In {"EKDERS İCMALİ", "Başlangıç Tarihi:", "01.03.2024", "Bitiş Tarihi: 31.03.2024", "KEMAL ÖZTÜRK"}
                Assert.Contains(parça, metin)
            Next
            ' The icmal leaves out the HAF.DS column that the puantaj PDF prints.
            Assert.DoesNotContain("HAF.DS", metin)
            ' Numbering counts code rows, not people: AYŞE YILMAZ's GÜNDÜZ and 506 rows are 1 and
            ' 2, and ALİ DEMİR is 3.
            Assert.Matches("\n +1 +11111111111 +AYŞE YILMAZ +ÖĞRETMEN +GÜNDÜZ .* 57\n", metin)
            Assert.Matches("\n +2 +11111111111 +AYŞE YILMAZ +ÖĞRETMEN +TÜR 506 .* 10\n", metin)
            Assert.Matches("\n +3 +33333333333 +ALİ DEMİR .* 40\n", metin)
        Finally
            Kapat()
        End Try
    End Sub

    <Fact>
    Public Sub ÖğretmenPdfleriSeçilenKlasöreHerÖğretmeneBirDosyaYazar()
        Dim f = Aç()
        Dim klasör = YeniKlasör()
        ' With DemoBoolean left False, output goes to the stamped report instead, as the next test
        ' shows. It is reset in Finally so later tests start from False.
        ptjModul.DemoBoolean = True
        Try
            Assert.Equal({"BİLGİ"}, Uyarılar(Sub() f.BtnPDFögretmen.PerformClick(), klasör))
            ' FATMA ŞAHİN has no ProgramBilgileri row and gets no file. Each file name is the
            ' order number and the name.
            Assert.Equal({"1-AYŞE YILMAZ.pdf", "2-ALİ DEMİR.pdf"}, Directory.GetFiles(klasör).Select(Function(d) Path.GetFileName(d)).OrderBy(Function(d) d))
            Dim metin = PdfMetni(Path.Combine(klasör, "1-AYŞE YILMAZ.pdf"))
            For Each parça In {"EKDERS BİLGİLERİ", "DENEME LİSESİ", "MART / 2024", "AYŞE YILMAZ", "EKDERS TÜRÜ"}
                Assert.Contains(parça, metin)
            Next
            Assert.Matches("GÜNDÜZ +57 +67\s+TÜR 506 +10", metin)
            ' Each teacher's PDF holds only that teacher.
            Assert.DoesNotContain("ALİ DEMİR", metin)
        Finally
            ptjModul.DemoBoolean = False
            Kapat()
        End Try
    End Sub

    <Fact>
    Public Sub DemodaÖğretmenPdfleriDamgalıDosyayaYazılırKlasördeKalmaz()
        Dim f = Aç()
        Dim klasör = YeniKlasör()
        Try
            ' a report before: the stamped file is written again in the same session
            File.Delete(DemoRaporu)
            DüğmeyeBas(f.BtnYazdirİcmal)
            Assert.Equal({"BİLGİ"}, Uyarılar(Sub() f.BtnPDFögretmen.PerformClick(), klasör))
            Assert.Empty(Directory.GetFiles(klasör))
            Dim metin = PdfMetni(DemoRaporu)
            Assert.Contains("ALİ DEMİR", metin)
            ' The folder stays empty, and the stamped file holds ALİ DEMİR's sheet but not AYŞE
            ' YILMAZ's, who is written first.
            Assert.DoesNotContain("AYŞE YILMAZ", metin)
        Finally
            Kapat()
        End Try
    End Sub

    <Fact>
    Public Sub KbsAktarımıDemodaReddedilirLisanslıdaTcVeKbsKodunaGöreGünToplamlarınıYazar()
        Dim f = Aç()
        Try
            Dim xls = ÇıktıDosyası("2024_MART_KBS_aktarim_dosyasi.xls")
            ' With DemoBoolean False the export gives UYARI and no file. Setting it True produces
            ' BİLGİ and the file.
            Assert.Equal({"UYARI"}, Uyarılar(Sub() f.BtnKBSaktar.PerformClick()))
            Assert.False(File.Exists(xls))
            ptjModul.DemoBoolean = True
            Try
                Assert.Equal({"BİLGİ"}, Uyarılar(Sub() f.BtnKBSaktar.PerformClick()))
            Finally
                ptjModul.DemoBoolean = False
            End Try
            Dim satırlar = File.ReadAllLines(xls).Select(Function(l) l.Split(ControlChars.Tab)).ToList()
            ' A heading row plus one row per TC number and KBS code: AYŞE YILMAZ's 501 and 506
            ' merge into one 101 row, and ALİ DEMİR has one.
            Assert.Equal(3, satırlar.Count)
            Assert.Equal({"TCKN", "Veri Tip", "Gun1", "Gun2"}, satırlar(0).Take(4))
            Assert.Equal("Gun31", satırlar(0).Last())
            ' GÜNDÜZ (501) and 506 share KBS code 101: one row, day by day sums
            Assert.Equal({"11111111111", "101", "4", "", "", "9"}, satırlar(1).Take(6))
            Assert.Equal({"33333333333", "101", "2"}, satırlar(2).Take(3))
        Finally
            Kapat()
        End Try
    End Sub

    <Fact>
    Public Sub DefterProgramİzinVeTatildenDolarSatırDüzeltmeToplarPdfVeExcelYazılır()
        Dim f = Aç()
        Try
            f.TabControl1.SelectedTab = f.TabPage4
            Application.DoEvents()
            f.BtnDefterOlustur.PerformClick()
            Dim g = f.GridDefter
            Dim n = g.ColumnCount
            ' Rows 0 to 2 are headings, with row 2 carrying holiday marks, so the three staff fill
            ' rows 3 to 5.
            Assert.Equal(6, g.Rows.Count)
            Dim ayşe = g.Rows(3)
            ' Each day takes two columns starting at column 6: day 1 is at column 6, and day 12 is
            ' at columns 28 and 29.
            Dim gün = Function(d As Integer) 6 + 2 * (d - 1)
            Assert.Equal({"1", "AYŞE YILMAZ", "ÖĞRETMEN", "15", "15", "30"}, Enumerable.Range(0, 6).Select(Function(c) ayşe.Cells(c).Value & ""))
            Assert.Equal("6", ayşe.Cells(gün(1)).Value & "")
            Assert.Equal("", ayşe.Cells(gün(2)).Value & "")
            ' The holiday on the 8th is marked only in the heading row. AYŞE YILMAZ's cell for
            ' that day stays empty.
            Assert.Equal("YT", g.Rows(2).Cells(gün(8)).Value & "")
            Assert.Equal("", ayşe.Cells(gün(8)).Value & "")
            Assert.Equal({"R", "6"}, {ayşe.Cells(gün(12)).Value & "", ayşe.Cells(gün(12) + 1).Value & ""})
            Assert.Equal({"120", "6"}, {ayşe.Cells(n - 7).Value & "", ayşe.Cells(n - 6).Value & ""})
            Assert.True(f.BtnDefterPDFaktar.Enabled)

            ' editing a cell re-totals its row
            HücreyeYaz(g, ayşe.Index, gün(4) + 1, "2")
            Assert.Equal({"122", "8"}, {ayşe.Cells(n - 7).Value & "", ayşe.Cells(n - 6).Value & ""})

            Dim metin = DemoRaporuYazdır(f.BtnDefterPDFaktar)
            For Each parça In {"2024 YILI MART AYINDA ÖĞRETMEN - MEMUR DEVAM / DEVAMSIZLIK DEFTERİ", "01.03", "31.03", "YT", "AYŞE YILMAZ", "FATMA ŞAHİN", "ZEYNEP ARSLAN", "KEMAL ÖZTÜRK"}
                Assert.Contains(parça, metin)
            Next
            Assert.Matches("AYŞE YILMAZ +ÖĞRETMEN +15 +15 +30 +6 .*R.* 122 +8", metin)

            Dim xls = ÇıktıDosyası("devamsızlıkdefteri.xls")
            Assert.Equal({"UYARI"}, Uyarılar(Sub() f.BtnDefterExcelAktar.PerformClick()))
            Assert.False(File.Exists(xls))
            ptjModul.DemoBoolean = True
            Try
                Uyarılar(Sub() f.BtnDefterExcelAktar.PerformClick())
            Finally
                ptjModul.DemoBoolean = False
            End Try
            ' The .xls export is tab-separated text. Its columns line up with the grid's, so gün
            ' and n index it the same way.
            Dim satırlar = File.ReadAllLines(xls).Select(Function(l) l.Split(ControlChars.Tab)).ToList()
            Assert.StartsWith("2024 YILI MART AYINDA", satırlar(0)(0))
            Dim satır = satırlar.First(Function(l) l.Length > 1 AndAlso l(1) = "AYŞE YILMAZ")
            Assert.Equal({"1", "AYŞE YILMAZ", "ÖĞRETMEN", "15", "15", "30", "6"}, satır.Take(7))
            Assert.Equal({"R", "6"}, {satır(gün(12)), satır(gün(12) + 1)})
            Assert.Equal({"122", "8"}, {satır(n - 7), satır(n - 6)})

            ' a month with no holiday note still prints the heading's dates and weekday names
            ptjModul.conn.Execute("delete from tatiller")
            f.BtnDefterOlustur.PerformClick()
            metin = DemoRaporuYazdır(f.BtnDefterPDFaktar)
            For Each parça In Enumerable.Range(1, 31).Select(Function(d) d.ToString("00") & ".03").Concat({"Pzt", "Sal", "Çrş", "Prş", "Cum", "Cmt", "Paz"})
                Assert.Contains(parça, metin)
            Next

            ' a period over two months: each day's leave is read from its own month's record
            Kapat()
            f = Aç("22.02.2024", "21.03.2024")
            f.TabControl1.SelectedTab = f.TabPage4
            f.BtnDefterOlustur.PerformClick()
            ' The column for a date is 6 plus two per day since 22 February, so 26 February is at
            ' column 14.
            Dim tarih = Function(t As Date) 6 + 2 * (t - New Date(2024, 2, 22)).Days
            ayşe = f.GridDefter.Rows(3)
            ' The 26 February İ comes from the month 2 record and the 12 March R from the month 3
            ' record.
            Assert.Equal({"İ", "6", "R", "6"}, {tarih(#2/26/2024#), tarih(#2/26/2024#) + 1, tarih(#3/12/2024#), tarih(#3/12/2024#) + 1}.Select(Function(c) ayşe.Cells(c).Value & ""))
        Finally
            Kapat()
        End Try
    End Sub
End Class
