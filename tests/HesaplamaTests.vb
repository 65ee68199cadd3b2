''' <summary>
''' The timesheet calculation (HESAPLA) on an April 2024 period (1.4 is a Monday): ara tatil (AT) on
''' 8-12 April, pay codes 501-538 with 517 the duty (NÖBET) code. Each job's expected hours are worked
''' by hand in its test.
''' </summary>
Public Class HesaplamaTests

    ''' <summary>The staff: sıra, tcno, name, role.</summary>
    Private ReadOnly Personel As String()() = {
        ({"1", "111", "AYŞE YILMAZ", "ÖĞRETMEN"}),
        ({"2", "222", "MEHMET KAYA", "ÖĞRETMEN"}),
        ({"3", "333", "ALİ DEMİR", "ÜCRETLİ ÖĞRETMEN"}),
        ({"4", "444", "FATMA ŞAHİN", "MÜDÜR YARDIMCISI"}),
        ({"5", "555", "HASAN ÇELİK", "ALAN / BÖLÜM ŞEFİ"})}

    ''' <summary>Main database and period file for April 2024; returns the open screen.</summary>
    Private Function Aç() As Frm11PuantajHesapla
        Dim yol = YeniDosya("hesap"), dönemDosyası = YeniDosya("nisan")
        Başlat(yol)
        Ekle("aktifpuantaj", "yıl", "2024", "ay", "NİSAN", "baştarih", "01.04.2024", "bittarih", "30.04.2024", "dosyaadi", "2024_NİSAN", "dosyayolu", dönemDosyası)
        Ekle("Sabitler", "okuladı", "DENEME LİSESİ", "puantajhesaplama", "NORMAL")
        For kod = 501 To 538
            Ekle("ücrettürleri", "tür_kodu", CStr(kod), "ekders_türü", If(kod = 517, "NÖBET GÖREVİ", "TÜR " & kod), "ekders_türü_kısa", "T" & kod)
        Next
        Ekle("tatiller", "yıl", "2024", "ayno", "4", "8", "AT", "9", "AT", "10", "AT", "11", "AT", "12", "AT")
        DönemPersoneliYaz(dönemDosyası, Personel)
        For Each p In Personel
            Ekle("Ögretmenler", "sıra", p(0), "tcno", p(1), "adısoyadı", p(2), "görevi", p(3), "kadro", "KADROLU", "hesaplama", "NORMAL", "baslamatarihi", "01.09.2010")
        Next
        Ekle("GörevParametreleri", "personel", "ÖĞRETMEN", "maaş", "15")
        Ekle("GörevParametreleri", "personel", "MÜDÜR YARDIMCISI", "maaş", "6", "yönetimpdr", "7", "yönetimpdrAT", "5", "yönetimpdrYT", "4")
        Ekle("GörevParametreleri", "personel", "ALAN / BÖLÜM ŞEFİ", "maaş", "15", "yönetimpdr", "6")
        Program("111", "500", "6,6,6,6,6", "rehberlikvar", "VAR", "rehberlikgün", "SALI")
        Ekle("sevkraporizin", "tcno", "111", "yıl", "2024", "ayno", "4", "16", "R")
        Program("222", "500", "5,5,5,5,5")
        Ekle("kesintiler", "yıl", "2024", "ayadı", "NİSAN", "tcno", "222", "Kod", "501", "Kesinti", "4", "AÇIKLAMA", "1 GÜN İZİNLİ")
        Program("333", "500", "4,4,2", "eödestek", "ok")
        Program("333", "515", ",,,,,4")
        Program("444", "500", "2,2,2,2", "nöbetgünü", "ÇARŞAMBA")
        Program("555", "500", "4,4,4,4,4", "nöbetgünü", "PERŞEMBE")
        Kapat()
        Return EkranıAç(Of Frm11PuantajHesapla)(Başlat(yol).BtnPuantaj)
    End Function

    ''' <summary>A ProgramBilgileri record: hours Pzt..Paz as a comma list, then field/value pairs.</summary>
    Private Sub Program(tcno As String, kod As String, saatler As String, ParamArray alanlar() As String)
        Dim değerler As New List(Of Object) From {"tcno", tcno, "kod", kod}
        Dim günler = {"Pzt", "Sal", "Çrş", "Prş", "Cum", "Cmt", "Paz"}
        Dim s = saatler.Split(","c)
        For i = 0 To s.Length - 1
            If s(i) <> "" Then değerler.AddRange({günler(i), s(i)})
        Next
        değerler.AddRange(alanlar)
        Ekle("ProgramBilgileri", değerler.ToArray())
    End Sub

    ''' <summary>Ticks only the given staff (by tcno) and clicks HESAPLA, closing its closing message.</summary>
    Private Sub Hesapla(f As Frm11PuantajHesapla, ParamArray tcnolar() As String)
        f.CBoxTümü.Checked = False
        For Each r As DataGridViewRow In f.GridPersonel.Rows
            If tcnolar.Contains(r.Cells(2).Value & "") Then Tıkla(f.GridPersonel, r.Index, 1)
        Next
        Uyarılar(Sub() f.BtnHesapla.PerformClick())
    End Sub

    ''' <summary>The month total (TOPLAM) of each of a teacher's code rows, e.g. "501=45".</summary>
    Private Function Toplamlar(f As Frm11PuantajHesapla, tcno As String) As String()
        Dim g = f.GridPuantaj
        Return g.Rows.Cast(Of DataGridViewRow).Where(Function(r) r.Index >= 2 And r.Cells(1).Value & "" = tcno And r.Cells(4).Value & "" <> "500").
            Select(Function(r) CStr(r.Cells(4).Value & "=" & r.Cells(g.ColumnCount - 3).Value)).ToArray()
    End Function

    ''' <summary>A teacher's hours of one code on one day (column header ddMM after the run).</summary>
    Private Function Gün(f As Frm11PuantajHesapla, tcno As String, kod As String, ddMM As String) As String
        Return PuantajSatırı(f, tcno, kod).Cells(Sütun(f.GridPuantaj, ddMM)).Value & ""
    End Function

    ''' <summary>
    ''' AYŞE, ÖĞRETMEN, maaş karşılığı 15, 6 hours Mon-Fri (30), class guidance on SALI, sick (R) on Tue 16.4.
    ''' Full week: 15 over 15 go round Mon, Fri, Wed, Tue, Thu = 3 a day (501); guidance 2 on Tue (505);
    ''' DDHP 30 lessons = 3 hours on Mon, Fri, Wed (506). AT week 8-12: every hour falls on an AT day,
    ''' so nothing. Week 15-21: 24 lessons, 9 over: Mon 3, Fri 2, Wed 2, Thu 2 (the R day is passed);
    ''' guidance day is on leave, so its 2 hours go to the first day with lessons (Mon 15.4); DDHP 24 = 2
    ''' (Mon, Fri). Week 29.4-5.5: only Mon 29 and Tue 30 are in April: 501 3+3, 505 2, 506 1.
    ''' 501 = 15+0+9+15+6 = 45, 505 = 2+0+2+2+2 = 8, 506 = 3+0+2+3+1 = 9; 62 in all.
    ''' </summary>
    <Fact>
    Public Sub SıradanÖğretmenMaaşKarşılığıÜstü501RehberlikVeDDHPTatilVeRaporGünüyleDeğişir()
        Dim f = Aç()
        Try
            Hesapla(f, "111")
            Assert.Equal({"501=45", "505=8", "506=9"}, Toplamlar(f, "111"))
            Assert.Equal({"3", "3", "3", "3", "3"}, {"0104", "0204", "0304", "0404", "0504"}.Select(Function(d) Gün(f, "111", "501", d)))
            Assert.Equal({"2", "1"}, {Gün(f, "111", "505", "0204"), Gün(f, "111", "506", "0104")})
            Assert.Equal({"", "", ""}, {Gün(f, "111", "501", "0804"), Gün(f, "111", "505", "0904"), Gün(f, "111", "506", "0804")})
            Assert.Equal({"3", "", "2", "2", "2"}, {"1504", "1604", "1704", "1804", "1904"}.Select(Function(d) Gün(f, "111", "501", d)))
            Assert.Equal({"2", ""}, {Gün(f, "111", "505", "1504"), Gün(f, "111", "505", "1604")})
            Assert.Equal(62, Val(f.GridPersonel.Rows(0).Cells(8).Value))
        Finally
            Kapat()
        End Try
    End Sub

    ''' <summary>
    ''' ALİ, ÜCRETLİ ÖĞRETMEN, Mon 4, Tue 4, Wed 2 and DYK (515) Sat 4, EÖ destek on, ücretlidestek 2.
    ''' Every program hour goes to 501 except on AT days: 10 a week x 3 + Mon 29, Tue 30 (8) = 38. 515: four
    ''' Saturdays x 4 = 16 (Sat 13.4 is no AT day). 540: per day the day's lessons / 2: Mon 2, Tue 2, Wed 1,
    ''' 5 a week x 3 + 4 = 19 (= 38 / 2). 539: 16 / 2 = 8, 2 on each Saturday. 81 in all.
    ''' </summary>
    <Fact>
    Public Sub ÜcretliÖğretmenTümProgramı501EÖDestek539Ve540()
        Dim f = Aç()
        Try
            Hesapla(f, "333")
            Assert.Equal({"501=38", "515=16", "539=8", "540=19"}, Toplamlar(f, "333"))
            Assert.Equal({"4", "4", "2", "", ""}, {"0104", "0204", "0304", "0804", "1004"}.Select(Function(d) Gün(f, "333", "501", d)))
            Assert.Equal({"2", "1", "2", "4"}, {Gün(f, "333", "540", "0104"), Gün(f, "333", "540", "0304"), Gün(f, "333", "539", "1304"), Gün(f, "333", "515", "1304")})
            Assert.Equal(81, Val(f.GridPersonel.Rows(2).Cells(8).Value))
        Finally
            Kapat()
        End Try
    End Sub

    ''' <summary>
    ''' FATMA, MÜDÜR YARDIMCISI: maaş 6, yönetimpdr 7, yönetimpdrAT 5 (YT 4), Mon-Thu 2 (8), duty ÇARŞAMBA.
    ''' Management 7 a week round Mon, Fri, Wed, Tue, Thu: Mon 2, Tue 1, Wed 1, Thu 1, Fri 2 (503); in the AT
    ''' week 5, one a day, to 510. Over 6: 2 (Mon, then Fri has no lessons so Wed) to 501. Duty Wed 3.
    ''' 503 = 7 x 3 + Mon 29 2 + Tue 30 1 = 24, 510 = 5, 501 = 2 x 3 + Mon 29 1 = 7, 517 = 3 x 3 = 9; 45.
    ''' HASAN, ALAN / BÖLÜM ŞEFİ: maaş 15, yönetimpdr 6, Mon-Fri 4 (20), duty PERŞEMBE. AT days +3 each (510
    ''' = 15). Full week: over 15 = 5, one a day (501); DDHP 20 = 2 (Mon, Fri, 506); management 6: Mon 2,
    ''' others 1 (503); duty Thu 3 (517). 501 = 5 x 3 + 2 = 17, 506 = 2 x 3 + 1 = 7, 503 = 6 x 3 + 3 = 21,
    ''' 517 = 9, 510 = 15; 69.
    ''' </summary>
    <Fact>
    Public Sub YönetimVeŞefYönetimSaatleriATGünü3SaatVeNöbetGünü3Saat()
        Dim f = Aç()
        Try
            Hesapla(f, "444", "555")
            Assert.Equal({"501=7", "503=24", "510=5", "517=9"}, Toplamlar(f, "444"))
            Assert.Equal({"2", "1", "1", "1", "2"}, {"0104", "0204", "0304", "0404", "0504"}.Select(Function(d) Gün(f, "444", "503", d)))
            Assert.Equal({"1", "1", "3", "1"}, {Gün(f, "444", "501", "0104"), Gün(f, "444", "501", "0304"), Gün(f, "444", "517", "0304"), Gün(f, "444", "510", "0804")})
            Assert.Equal({"501=17", "503=21", "506=7", "510=15", "517=9"}, Toplamlar(f, "555"))
            Assert.Equal({"3", "3", "3"}, {Gün(f, "555", "510", "0804"), Gün(f, "555", "510", "1204"), Gün(f, "555", "517", "0404")})
            Assert.Equal({"", ""}, {Gün(f, "555", "501", "0804"), Gün(f, "555", "503", "0804")})
            Assert.Equal({45, 69}, {Val(f.GridPersonel.Rows(3).Cells(8).Value), Val(f.GridPersonel.Rows(4).Cells(8).Value)})
        Finally
            Kapat()
        End Try
    End Sub

    ''' <summary>
    ''' AYŞE (62, above), MEHMET (ÖĞRETMEN, 5 a day: 10 over 15 = 2 a day, DDHP 25 = 2; 501 = 10 x 3 + 4 = 34,
    ''' 506 = 7) with a kesinti of 4 hours of 501 (the first days: Mon 1.4 and Tue 2.4 lose their 2 each):
    ''' 501 = 30, 37 in all; ALİ (81, above). The stop button pressed at the start of a second run stops after AYŞE, who again gets her whole month.
    ''' </summary>
    <Fact>
    Public Sub BirdenÇokÖğretmenHerBiriKendiAyıKesintiVeDurdurma()
        Dim f = Aç()
        Try
            Hesapla(f, "111", "222", "333")
            Assert.Equal({62, 37, 81, 0, 0}, f.GridPersonel.Rows.Cast(Of DataGridViewRow).Select(Function(r) Val(r.Cells(8).Value)))
            Assert.Equal({"501=45", "505=8", "506=9"}, Toplamlar(f, "111"))
            Assert.Equal({"501=30", "506=7"}, Toplamlar(f, "222"))
            Assert.Equal({"", "", "2"}, {"0104", "0204", "0304"}.Select(Function(d) Gün(f, "222", "501", d)))
            Dim g = f.GridPuantaj
            Assert.Equal("1 GÜN İZİNLİ", g.Rows.Cast(Of DataGridViewRow).First(Function(r) r.Cells(1).Value & "" = "222" And r.Cells(4).Value & "" = "501").Cells(g.ColumnCount - 1).Value)

            ' the same three again, stop pressed while the first one is taken up: he is done, none after him
            f.TabControl1.SelectedIndex = 0
            Dim dur As EventHandler = Sub()
                                          RemoveHandler f.GridPersonel.CurrentCellChanged, dur
                                          f.BtnDur.PerformClick()
                                      End Sub
            AddHandler f.GridPersonel.CurrentCellChanged, dur
            Uyarılar(Sub() f.BtnHesapla.PerformClick())
            Assert.Equal({62, 0, 0, 0, 0}, f.GridPersonel.Rows.Cast(Of DataGridViewRow).Select(Function(r) Val(r.Cells(8).Value)))
            Assert.Equal({"501=45", "505=8", "506=9"}, Toplamlar(f, "111"))
            Assert.Empty(Toplamlar(f, "222"))
        Finally
            Kapat()
        End Try
    End Sub
    ''' <summary>
    ''' FATMA's duty day (Wed): on leave 3.4 with izinlidersler keeping the duty, 3; on leave 17.4 without, none;
    ''' a YG half day 24.4 with ygnbt2, 2. Tue 30.4 is YT: the week's management hours are yönetimpdrYT 4,
    ''' Mon 1, Fri 1, Wed 1, Tue 1, but none is written on the YT day. HASAN's week 22-28 is covered by an
    ''' in-month change (ayicidegisiklik): 6 a day, duty SALI, so 15 over 15 = 3 a day and duty on Tue 23.4.
    ''' Here the break is Tue 9 to Sun 14: HASAN's week 8-14 still gets its extra lessons and DDHP although
    ''' its weekend is AT: over 15 = 5, Mon, then Fri (AT, the hour is lost), Mon... = 3 on Mon 8; DDHP
    ''' 20 = 2, Mon 1 (Fri is AT). Then MEHMET with Esitücret "no", sick on Mon 8.4: the 5 over 15 of his
    ''' AT days find no day (the walk from Sun back to the R day and round again ends), and the other
    ''' weeks fill Fri, then Thu, up to their 5 lessons: 10 over 15 = Fri 5, Thu 5.
    ''' </summary>
    <Fact>
    Public Sub NöbetİzinYarımGünVeYTKurallarıAyİçiDeğişiklikHaftası()
        Dim f = Aç()
        Try
            Ekle("sevkraporizin", "tcno", "444", "yıl", "2024", "ayno", "4", "3", "R", "17", "R")
            Ekle("izinlidersler", "tcno", "444", "tarih", "03.04.2024", "nöbetdurumu", "EVET")
            ptjModul.conn.Execute("delete from tatiller")
            Ekle("tatiller", "yıl", "2024", "ayno", "4", "9", "AT", "10", "AT", "11", "AT", "12", "AT", "13", "AT", "14", "AT", "24", "YG", "ygnbt2", "ok", "30", "YT")
            Dim değişiklik As New List(Of Object) From {"tcno", "555", "yıl", "2024", "ay", "NİSAN", "kod", "500", "nöbetgünü", "SALI"}
            For i = 1 To 7
                değişiklik.AddRange({"tarih" & i, (21 + i) & ".04.2024"})
            Next
            değişiklik.AddRange({"Pzt", "6", "Sal", "6", "Çrş", "6", "Prş", "6", "Cum", "6"})
            Ekle("ayicidegisiklik", değişiklik.ToArray())
            Hesapla(f, "444", "555")
            Assert.Equal({"3", "", "2"}, {"0304", "1704", "2404"}.Select(Function(d) Gün(f, "444", "517", d)))
            Assert.Equal({"1", ""}, {Gün(f, "444", "503", "2904"), Gün(f, "444", "503", "3004")})
            Assert.Equal({"1", "3", "3", "3", ""}, {Gün(f, "555", "501", "1504"), Gün(f, "555", "501", "2204"), Gün(f, "555", "517", "2304"), Gün(f, "555", "517", "1804"), Gün(f, "555", "517", "2504")})
            Assert.Equal({"3", "1"}, {Gün(f, "555", "501", "0804"), Gün(f, "555", "506", "0804")})

            ptjModul.conn.Execute("update Sabitler set esitücret='no'")
            Ekle("sevkraporizin", "tcno", "222", "yıl", "2024", "ayno", "4", "8", "R")
            f.TabControl1.SelectedIndex = 0
            f.CBoxTümü.Checked = True
            Hesapla(f, "222")
            Assert.Equal({"", "", "", "", "", "", "5", "5"}, {"0804", "0904", "1204", "1504", "1604", "1704", "1804", "1904"}.Select(Function(d) Gün(f, "222", "501", d)))
        Finally
            Kapat()
        End Try
    End Sub
End Class
