''' <summary>
''' Ücretli bordrosu (Frm551Bordro) opened from the main form on the rates of the notes' worked example:
''' katsayı 1, gösterge 100 / 150, SGK 2 / 5 / 7,5 / 9 / 11 and 1 (retired), damga 0,759 %, exemption
''' 1000, day wage 100; brackets 15 % to 110000, 20 % to 230000, then 27 % (no upper limit). Month ŞUBAT 2024.
''' Hours in the period file: ALİ 20 (501) + 4 (514) + 2 (515), BURAK 10 (501) + 6 (540),
''' CEMİL (retired) as ALİ. January bases in zz_kümülatif: ALİ 109000, CEMİL 2669.
''' </summary>
Public Class BordroTests

    ''' <summary>
    ''' Builds the rate, bracket, teacher and January-base rows, then the period file with the
    ''' hours. istisnalar comes in triples of month, income-tax exemption and stamp-tax exemption; a
    ''' length that is not a multiple of three makes the loop index past the end.
    ''' </summary>
    Private Function Hazırla(ParamArray istisnalar() As String) As String
        Dim yol = YeniDosya("bordro"), dönem = YeniDosya("subat")
        Başlat(yol)
        Ekle("aktifpuantaj", "yıl", "2024", "ay", "ŞUBAT", "dosyaadi", "subat", "dosyayolu", dönem)
        Ekle("zz_katsayilar", "göstergegündüz", "100", "göstergegece", "150", "maaskatsayi", "1", "sgk2", "2", "sgk5", "5", "sgk75", "7,5",
             "sgk9", "9", "sgk11", "11", "sgki1", "1", "sgki2", "0", "damgavergiorani", "0,759", "bürütasüc", "1000", "netasüc", "800", "yevmiye", "100")
        For Each ad In {"GÜNDÜZ", "GECE", "DYK GÜNDÜZ (HAFTA İÇİ)", "DYK GECE (HAFTA SONU)"}
            Ekle("zz_edücreti", "ekdersadi", ad, "tutar", "100")
        Next
        Ekle("zz_vergidilimleri", "gelirvergiorani", "15", "gelirvergialtsinir", "0", "gelirvergiüstsinir", "110000", "gelirvergimaxvergi", "16500")
        Ekle("zz_vergidilimleri", "gelirvergiorani", "20", "gelirvergialtsinir", "110000", "gelirvergiüstsinir", "230000", "gelirvergimaxvergi", "40500")
        Ekle("zz_vergidilimleri", "gelirvergiorani", "27", "gelirvergialtsinir", "230000")   ' open upper limit, no max
        For i = 0 To istisnalar.Length - 1 Step 3
            Ekle("zz_istisna", "ayist", istisnalar(i), "gvist", istisnalar(i + 1), "dvist", istisnalar(i + 2))
        Next
        Ekle("Ögretmenler", "sıra", "1", "adısoyadı", "BURAK DEMİR", "tcno", "222", "görevi", "ÜCRETLİ ÖĞRETMEN")
        Ekle("Ögretmenler", "sıra", "2", "adısoyadı", "ALİ YILMAZ", "tcno", "111", "görevi", "ÜCRETLİ ÖĞRETMEN")
        Ekle("Ögretmenler", "sıra", "3", "adısoyadı", "CEMİL KAYA", "tcno", "333", "görevi", "ÜCRETLİ ÖĞRETMEN - EMEKLİ")
        Ekle("Ögretmenler", "sıra", "4", "adısoyadı", "DENİZ AK", "tcno", "444", "görevi", "UZMAN")
        ' zz_kümülatif holds one column per month number. Column "1" is January's base, which
        ' Matrah reads back by that name.
        Ekle("zz_kümülatif", "yıl", "2024", "tcno", "111", "adsoyad", "ALİ YILMAZ", "1", "109000")
        ' 333 also has 99999 in column "3", a later month, so that a sum over all months would
        ' show in the tax.
        Ekle("zz_kümülatif", "yıl", "2024", "tcno", "333", "adsoyad", "CEMİL KAYA", "1", "2669", "3", "99999")
        Kapat()
        Dim c As New ADODB.Connection
        c.Open("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & dönem)
        c.Execute("create table 2024_ŞUBAT (sıra Text, tcno Text, adsoyad Text, görevi Text, kod Text, ekderstürü Text, Aciklama Text, 0102Per Text, 0202Cum Text, 0502Pzt Text, 0602Sal Text)")
        ' Aciklama holds "7": the hours are read from field 7 on only.
        For Each kayıt In {"111|501|5,5,6,4", "111|514|2,,2,", "111|515|,2,,", "111|101|9,9,9,9", "222|501|3,3,2,2", "222|540|2,2,1,1",
                           "333|501|5,5,5,5", "333|514|2,2,,", "333|515|1,1,,"}
            Dim p = kayıt.Split("|"c)
            c.Execute("insert into 2024_ŞUBAT values ('1','" & p(0) & "','','','" & p(1) & "','','7','" & p(2).Replace(",", "','") & "')")
        Next
        c.Close()
        Return yol
    End Function

    Private Function Aç(yol As String) As Frm551Bordro
        Return EkranıAç(Of Frm551Bordro)(Başlat(yol).BtnBordro)
    End Function

    Private Function Sütun(g As DataGridView, c As Integer) As String()
        Dim d As New List(Of String)
        For r = 0 To g.Rows.Count - 1
            d.Add(Convert.ToString(g.Rows(r).Cells(c).Value))
        Next
        Return d.ToArray()
    End Function

    ''' <summary>
    ''' Reads column ay of the teacher's first zz_kümülatif row through Kayıtlar. ay is the month
    ''' number as text, so "2" is ŞUBAT.
    ''' </summary>
    Private Function Matrah(tcno As String, ay As String) As String
        Return Kayıtlar("Select * from zz_kümülatif where tcno='" & tcno & "'", ay).First()
    End Function

    <Fact>
    Public Sub AçılıştaOranlarYüklenirİlkGörevinÖğretmenleriVeİlkinÜcretiHesaplanır()
        Dim b = Aç(Hazırla())
        Try
            ' The grid is sorted by name and numbered afresh: column 0 shows 1 and 2, though 111
            ' was stored with sıra 2.
            Assert.Equal("ÜCRETLİ ÖĞRETMEN", b.ComboStatü.Text)
            Assert.Equal({"1", "2"}, Sütun(b.GridÖgretmenler, 0))
            Assert.Equal({"ALİ YILMAZ", "BURAK DEMİR"}, Sütun(b.GridÖgretmenler, 2))
            Assert.Equal({"GÜNDÜZ", "GECE", "DYK GÜNDÜZ (HAFTA İÇİ)", "DYK GECE (HAFTA SONU)"}, Sütun(b.GridEkders, 0))
            Assert.Equal("Gen.Sağ.Sig.Primi İşveren Payı (%7,5)", b.GridHakedisler.Rows(3).Cells(0).Value)
            Assert.Equal("Emekli SGK İşveren Payı (%24,5)", b.GridKesintiler.Rows(5).Cells(0).Value)
            ' ALİ: 20×100 + 4×200 + 2×300 = 3400; base 3400−306−170 = 2924 over January's 109000 crosses
            ' 110000: 1000×15% + 1924×20% = 534,80; damga 3400×0,759% = 25,81
            Assert.Equal({"20", "0", "4", "2"}, Sütun(b.GridEkders, 1))
            Assert.Equal({"3.400,00", "3", "374,00", "255,00", "68,00", "0", "0", "4.097,00", "2.924,00", "109000", "1.000,00", "0,00"}, Sütun(b.GridHakedisler, 1))
            ' 374 + 255 + 68 + 306 + 170 = 1173. With 534,80 and 25,81 added, the total is
            ' 1733,61.
            Assert.Equal({"374,00", "255,00", "68,00", "306,00", "170,00", "0", "1.173,00", "534,80", "25,81", "1.733,61"}, Sütun(b.GridKesintiler, 1))
            ' The hakedişler total 4097 (3400 + 374 + 255 + 68) minus 1733,61.
            Assert.Equal("2.363,39", b.TxtNET.Text)
            ' Showing the first teacher stores its month base under column "2".
            Assert.Equal("2924", Matrah("111", "2"))
        Finally
            Kapat()
        End Try
    End Sub

    <Fact>
    Public Sub GörevSeçilinceOGörevinÖğretmenleriListelenir()
        Dim b = Aç(Hazırla())
        Try
            b.ComboStatü.SelectedIndex = 2
            Assert.Equal({"DENİZ AK"}, Sütun(b.GridÖgretmenler, 2))
            ' 444 has no rows in the period file, so its net is zero.
            Assert.Equal("0,00", b.TxtNET.Text)
            b.ComboStatü.SelectedIndex = 3
            Assert.Empty(Sütun(b.GridÖgretmenler, 2))
            Assert.Equal({"", "", "", ""}, Sütun(b.GridEkders, 1))
            ' A role with no teachers leaves the hour cells empty and the net blank.
            Assert.Equal("", b.TxtNET.Text)
            b.ComboStatü.SelectedIndex = 1
            Assert.Equal({"CEMİL KAYA"}, Sütun(b.GridÖgretmenler, 2))
            Assert.Equal({"333"}, Sütun(b.GridÖgretmenler, 1))
        Finally
            Kapat()
        End Try
    End Sub

    <Fact>
    Public Sub ÖğretmenSeçilinceSaatlerÜcretKesintilerVeNetHesaplanırMatrahKaydedilir()
        Dim b = Aç(Hazırla())
        Try
            ' BURAK: (10 + 6)×100 = 1600; base 1376, tax (1600−1000)×15% = 90; damga 12,14
            Tıkla(b.GridÖgretmenler, 1, 1)
            Assert.Equal({"16", "0", "0", "0"}, Sütun(b.GridEkders, 1))
            ' 1600 × 11 % = 176, × 7,5 % = 120, × 2 % = 32, × 9 % = 144 and × 5 % = 80, which sum
            ' to 552; 552 + 90 + 12,14 = 654,14.
            Assert.Equal({"176,00", "120,00", "32,00", "144,00", "80,00", "0", "552,00", "90,00", "12,14", "654,14"}, Sütun(b.GridKesintiler, 1))
            ' (1600 + 176 + 120 + 32) − 654,14 = 1273,86.
            Assert.Equal("1.273,86", b.TxtNET.Text)
            Assert.Equal("1376", Matrah("222", "2"))
            ' ALİ chosen again: the month's base is rewritten, not added, and January stays
            Tıkla(b.GridÖgretmenler, 0, 1)
            ' Clicked twice, so a write that added to the stored base would give 5848 instead of
            ' 2924.
            Tıkla(b.GridÖgretmenler, 0, 1)
            Assert.Equal("2.363,39", b.TxtNET.Text)
            Assert.Equal("2924", Matrah("111", "2"))
            Assert.Equal("109000", Matrah("111", "1"))
            ' CEMİL, retired: 3400 gross; 30 days (3400 \ 100, capped); no SGK 11 / 2; 24,5 % = 833 and
            ' 7,5 % = 255 taken; base 3400−306−170−255 = 2669 over 2669 (March's 99999 not counted); tax 360
            b.ComboStatü.SelectedIndex = 1
            Tıkla(b.GridÖgretmenler, 0, 1)
            ' 3655 = 3400 + 255; the 833 shown beside them is not part of that total.
            Assert.Equal({"3.400,00", "30", "0", "0", "0", "255,00", "833,00", "3.655,00", "2.669,00", "2669", "1.000,00", "0,00"}, Sütun(b.GridHakedisler, 1))
            ' 255 + 833 = 1088, and 1088 + 360 + 25,81 = 1473,81, so the net is 3655 − 1473,81 =
            ' 2181,19.
            Assert.Equal({"0", "255,00", "0", "0", "0", "833,00", "1.088,00", "360,00", "25,81", "1.473,81"}, Sütun(b.GridKesintiler, 1))
            Assert.Equal("2.181,19", b.TxtNET.Text)
            Assert.Equal("2669", Matrah("333", "2"))
        Finally
            Kapat()
        End Try
    End Sub

    <Fact>
    Public Sub GelirVergisiKümülatifMatrahınDilimineGöreHesaplanır()
        Dim b = Aç(Hazırla())
        Try
            ' ALİ's month: base 2924, GV base 3400 − 1000 = 2400
            For Each d In {New String() {"120000", "480,00"},         ' inside 20 %: 2400×20%
                           New String() {"229000", "719,48"},         ' crosses 230000: 1000×20% + 1924×27%
                           New String() {"240000", "648,00"}}         ' above: 2400×27%
                ' The numeric column name "1" has to be quoted. Clicking the teacher again
                ' recalculates with the new January base.
                ptjModul.conn.Execute("update zz_kümülatif set ""1""='" & d(0) & "' where tcno='111'")
                Tıkla(b.GridÖgretmenler, 0, 1)
                Assert.Equal(d(1), b.GridKesintiler.Rows(7).Cells(1).Value)
            Next
        Finally
            Kapat()
        End Try
    End Sub

    <Fact>
    Public Sub AyınİstisnasıGelirVeDamgaVergisindenDüşülür()
        ' Two triples: OCAK with 500 / 50 and ŞUBAT with 50 / 5.
        Dim b = Aç(Hazırla("OCAK", "500", "50", "ŞUBAT", "50", "5"))
        Try
            ' ALİ: 534,80 − 50 and 25,81 − 5; the OCAK row is not read
            Assert.Equal("50,00", b.GridHakedisler.Rows(11).Cells(1).Value)
            Assert.Equal("484,80", b.GridKesintiler.Rows(7).Cells(1).Value)
            Assert.Equal("20,81", b.GridKesintiler.Rows(8).Cells(1).Value)
            ' 2363,39 + 50 + 5 = 2418,39.
            Assert.Equal("2.418,39", b.TxtNET.Text)
        Finally
            Kapat()
        End Try
    End Sub
End Class
