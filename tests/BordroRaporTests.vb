Imports System.IO
Imports System.Text.RegularExpressions

''' <summary>
''' The pay reports of Ücretli bordrosu (Frm551Bordro), run from the main form on the notes' example
''' rates (katsayı 1, gösterge 100 / 150, SGK 2 / 5 / 7,5 / 9 / 11, damga 0,759 %, exemption 1000,
''' 15 % to 110000). Month ŞUBAT 2024; ALİ: 20 (501) + 4 (514) + 2 (515) hours = 3400 gross, net
''' 2538,19; BURAK: 10 (501) + 6 (540) = 1600 gross, net 1273,86. The program runs as DEMO, so each
''' report is stamped into puantajdemorapor.pdf; its text is read with pdftotext.
''' </summary>
Public Class BordroRaporTests

    ''' <summary>
    ''' Builds a database with school, period, rate, wage and one 15 % bracket rows and two
    ''' teachers; kodlar adds the payment-order data and codes. Kapat is called before the period
    ''' file is opened through a separate connection and given the month's hours. The main database
    ''' path is returned for Başlat.
    ''' </summary>
    Private Function Hazırla(kodlar As Boolean) As String
        Dim yol = YeniDosya("rapor"), dönem = YeniDosya("subat")
        Başlat(yol)
        Ekle("Sabitler", "okuladı", "ATATÜRK LİSESİ", "ilçe", "ÇANKAYA", "düzenadsoyad", "MEHMET ÖZ", "OnayAdSoyad", "AYŞE GÜL")
        ' dosyayolu points at the second new file, which is where the hours table is created
        ' below.
        Ekle("aktifpuantaj", "yıl", "2024", "ay", "ŞUBAT", "dosyaadi", "subat", "dosyayolu", dönem)
        Ekle("zz_katsayilar", "göstergegündüz", "100", "göstergegece", "150", "maaskatsayi", "1", "sgk2", "2", "sgk5", "5", "sgk75", "7,5",
             "sgk9", "9", "sgk11", "11", "sgki1", "1", "sgki2", "0", "damgavergiorani", "0,759", "bürütasüc", "1000", "netasüc", "800", "yevmiye", "100")
        For Each ad In {"GÜNDÜZ", "GECE", "DYK GÜNDÜZ (HAFTA İÇİ)", "DYK GECE (HAFTA SONU)"}
            Ekle("zz_edücreti", "ekdersadi", ad, "tutar", "100")
        Next
        ' One bracket and no zz_kümülatif rows, so each teacher's tax is 15 % of gross above the
        ' 1000 exemption. For 111 that is (3400 − 1000) × 15 % = 360, and for 222 it is 90. This
        ' is why 111's net here is 2538,19 and not the 2363,39 of the two-bracket setup.
        Ekle("zz_vergidilimleri", "gelirvergiorani", "15", "gelirvergialtsinir", "0", "gelirvergiüstsinir", "110000", "gelirvergimaxvergi", "16500")
        ' 222 is stored first with sıra 1, yet the bank list prints 111 as row 1.
        Ekle("Ögretmenler", "sıra", "1", "adısoyadı", "BURAK DEMİR", "tcno", "222", "görevi", "ÜCRETLİ ÖĞRETMEN", "ibanno", "TR120006200000000000222222")
        Ekle("Ögretmenler", "sıra", "2", "adısoyadı", "ALİ YILMAZ", "tcno", "111", "görevi", "ÜCRETLİ ÖĞRETMEN", "ibanno", "TR330006100519786457841326")
        If kodlar Then
            ' These three inserts are the rows the payment-order report reads; the kodlar:=False
            ' test shows it warns without them.
            Ekle("zz_nakit_veriler", "sıra", "1", "muhbirimkodu", "06123", "bütceyılı", "2024", "sgkno", "SGK-777")
            Ekle("zz_nakit_kodlar", "ayrıntı", "Ders Ücreti Karşılığında Görevlendirilenler", "hesap", "800", "K1", "7", "E4", "9")
            Ekle("zz_nakit_kodlar", "ayrıntı", "Gelir Vergisi", "hesap", "360", "E1", "1")
        End If
        Kapat()
        Dim c As New ADODB.Connection
        c.Open("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & dönem)
        ' The table is named year_month. The four day columns follow seven text fields, so each
        ' insert gives seven fixed values and then the hours.
        c.Execute("create table 2024_ŞUBAT (sıra Text, tcno Text, adsoyad Text, görevi Text, kod Text, ekderstürü Text, Aciklama Text, 0102Per Text, 0202Cum Text, 0502Pzt Text, 0602Sal Text)")
        ' Each entry is tcno|code|hours per day. Replace turns the commas into quote-separated
        ' values, so "2,,2," becomes '2','','2','' and an empty day stays an empty string. 111 has
        ' 20 + 4 + 2 hours and 222 has 10 + 6, 42 in all.
        For Each kayıt In {"111|501|5,5,6,4", "111|514|2,,2,", "111|515|,2,,", "222|501|3,3,2,2", "222|540|2,2,1,1"}
            Dim p = kayıt.Split("|"c)
            c.Execute("insert into 2024_ŞUBAT values ('1','" & p(0) & "','','','" & p(1) & "','','','" & p(2).Replace(",", "','") & "')")
        Next
        c.Close()
        Return yol
    End Function

    ''' <summary>
    ''' Starts the program on a freshly prepared database and opens the pay form through the main
    ''' form's Bordro button; kodlar defaults to True.
    ''' </summary>
    Private Function Aç(Optional kodlar As Boolean = True) As Frm551Bordro
        Return EkranıAç(Of Frm551Bordro)(Başlat(Hazırla(kodlar)).BtnBordro)
    End Function

    ''' <summary>Clicks a report button and returns the stamped PDF's text (pdftotext with the given mode), runs of spaces made one.</summary>
    Private Function Yazdır(düğme As Button, Optional kip As String = "-layout") As String
        ' If(…, "") turns a missing report text into an empty string. Only spaces and tabs are
        ' collapsed, so line breaks survive for patterns such as "\n 37,95".
        Return Regex.Replace(If(DemoRaporuYazdır(düğme, kip), ""), "[ \t]+", " ")
    End Function

    ''' <summary>Clicks a report button with img.jpg missing: only the DEMO warning; the next report still writes its copy.</summary>
    Private Sub ResimsizYazdır(düğme As Button)
        ' The image is moved aside and always moved back in Finally, so a failed assertion does
        ' not leave later tests without it.
        Dim resim = Path.Combine(Application.StartupPath, "img.jpg")
        File.Move(resim, resim & ".yok")
        Try
            ' Uyarılar collects the warnings raised while the action runs. Exactly one, "UYARI",
            ' is expected, so no report text is checked here.
            Assert.Equal({"UYARI"}, Uyarılar(Sub() DemoRaporuYazdır(düğme)).ToArray())
        Finally
            File.Move(resim & ".yok", resim)
        End Try
    End Sub

    <Fact>
    Public Sub BordroHerÖğretmeninSaatHakedişKesintiVeNetiniFormdakiGibiYazar()
        Dim b = Aç()
        Try
            Dim metin = Regex.Replace(Yazdır(b.BtnYazdırBordro, "-raw"), "\s", "")
            Assert.Contains("PERSONELOKUTTUĞUDERSSAATLERİHAKEDİŞLER/GELİRLERVERGİMATRAHIVEİSTİSNAKESİNTİLER", metin)
            ' Cells wrap inside the narrow columns, so the text is compared with all spaces removed.
            For r = 0 To 1
                ' Clicking a teacher row recalculates the grids. The expected text is built from
                ' that row's cells, the hours column, both amount columns and the net, in the
                ' order the report prints them.
                Tıkla(b.GridÖgretmenler, r, 1)
                Dim satır = String.Concat(b.GridÖgretmenler.Rows(r).Cells.Cast(Of DataGridViewCell).Select(Function(h) h.Value & ""))
                satır &= String.Concat(b.GridEkders.Rows.Cast(Of DataGridViewRow).Select(Function(s) s.Cells(1).Value & ""))
                For Each g In {b.GridHakedisler, b.GridKesintiler}
                    ' FormatNumber puts every amount, whole counts included, into the two-decimal
                    ' form the test expects the report to print.
                    satır &= String.Concat(g.Rows.Cast(Of DataGridViewRow).Select(Function(s) FormatNumber(s.Cells(1).Value)))
                Next
                Assert.Contains(Regex.Replace(satır & b.TxtNET.Text, "\s", ""), metin)
            Next
            ' 42 hours, 5000 gross in words
            Assert.Contains("toplam-Kırkİki-saatekdersokutulmuşve-BeşBin-tahakkuk", metin)
            ' written again in the same session, also after a run without img.jpg
            ResimsizYazdır(b.BtnYazdırBordro)
            ' The print after the image-less run must give exactly the text of the first print.
            Assert.Equal(metin, Regex.Replace(Yazdır(b.BtnYazdırBordro, "-raw"), "\s", ""))
        Finally
            Kapat()
        End Try
    End Sub

    <Fact>
    Public Sub BankaListesiAdİbanVeNetiVeToplamıYazar()
        Dim b = Aç()
        Try
            ' Layout mode keeps each list row on one line, so one pattern can cover a whole row.
            Dim metin = Yazdır(b.BtnBankaList)
            ' .* skips the columns between the name and the IBAN. Amounts use dot grouping and
            ' comma decimals, so the dot is escaped.
            Assert.Matches("1 111 ALİ YILMAZ .*TR330006100519786457841326 2\.538,19", metin)
            Assert.Matches("2 222 BURAK DEMİR .*TR120006200000000000222222 1\.273,86", metin)
            ' 2538,19 + 1273,86 = 3812,05.
            Assert.Matches("TOPLAM 3\.812,05", metin)
            ResimsizYazdır(b.BtnBankaList)
            Assert.Equal(metin, Yazdır(b.BtnBankaList))
        Finally
            Kapat()
        End Try
    End Sub

    <Fact>
    Public Sub SGKListesiPrimleriVergileriVeÖdenecekNetiYazar()
        Dim b = Aç()
        Try
            Dim metin = Yazdır(b.BtnSGK)
            ' Premium bases 3400 + 1600; 2 %, 11 + 9 %, 7,5 + 5 % of them
            Assert.Matches("Kısa Vadeli Sigorta Kolları Primi 5\.000,00 2,00 100,00", metin)
            Assert.Matches("Malullük Yaşlılık ve Ölüm Sigortası Primi 5\.000,00 20,00 1\.000,00", metin)
            Assert.Matches("Genel Sağlık Sigortası Primi 5\.000,00 12,50 625,00", metin)
            ' 100 + 1000 + 625 = 1725 for two people.
            Assert.Matches("KİŞİ SAYISI: 2 NET PİRİM TUTARI: 1\.725,00", metin)
            ' Income tax 360 + 90 and stamp tax 25,81 + 12,14: their own rows, not the rows above
            Assert.Matches("GELİR VERGİSİ: 450,00", metin)
            Assert.Matches("DAMGA VERGİSİ: 37,95", metin)
            ' 1725 + 450 + 37,95 = 2212,95: premiums plus both taxes.
            Assert.Matches("NET ÖDENECEK TUTAR: 2\.212,95", metin)
            ResimsizYazdır(b.BtnSGK)
            Assert.Equal(metin, Yazdır(b.BtnSGK))
        Finally
            Kapat()
        End Try
    End Sub

    <Fact>
    Public Sub ÖdemeEmriVerileriKodlarıVeDenkBorçAlacakToplamlarınıYazar()
        Dim b = Aç()
        Try
            Dim metin As String = Nothing
            ' With the codes present no warning may be raised; metin is assigned inside the lambda
            ' so it can be checked afterwards.
            Assert.Empty(Uyarılar(Sub() metin = Yazdır(b.BtnNakit)))
            Assert.Matches("Birim 06123", metin)
            Assert.Matches("Bütçe Yılı 2024", metin)
            Assert.Matches("SGK Sicil No SGK-777", metin)
            ' Debit: gross 5000, SGK 11 % + 2 % = 650, 7,5 % = 375; codes 800, K1 7, E4 9
            Assert.Matches("800 7 9 5\.000,00 Ders Ücreti Karşılığında Görevlendirilenler", metin)
            Assert.Matches("650,00 Personel", metin)
            Assert.Matches("375,00 Sağlık Pirimi Ödemeleri - Geçici Personel", metin)
            ' Gelir Vergisi row: hesap 360 and E1 1 come from the zz_nakit_kodlar row.
            Assert.Matches("360 1 450,00 Gelir Vergisi", metin)
            ' There is no code row for Damga Vergisi, so its line starts with the amount right
            ' after a newline.
            Assert.Matches("\n 37,95 Damga Vergisi", metin)
            ' The net paid to staff equals the bank list total.
            Assert.Matches("3\.812,05 PERSONEL GİDERLERİ", metin)
            ' The debit total 5000 + 650 + 375 = 6025 equals the credit total 2212,95 + 3812,05.
            Assert.Matches("TOPLAM 6\.025,00 6\.025,00", metin)
            Assert.Matches("6\.025,00 2\.212,95 3\.812,05 3\.812,05", metin)
            ResimsizYazdır(b.BtnNakit)
            Assert.Equal(metin, Yazdır(b.BtnNakit))
        Finally
            Kapat()
        End Try
    End Sub

    <Fact>
    Public Sub ÖdemeEmriVerileriKaydedilirVeSonrakiBelgedeÇıkarKodYoksaUyarır()
        Dim b = Aç(kodlar:=False)
        Try
            ' With no zz_nakit rows, printing raises exactly one warning.
            Assert.Equal({"UYARI"}, Uyarılar(Sub() Yazdır(b.BtnNakit)).ToArray())
            ' The dialog offers the twelve labels the payment order looks up; values typed are saved on KAYDET.
            Dim görülen As New List(Of String)
            ' Pencerede runs the first action to open the dialog and the second on the dialog
            ' itself. Here the labels are collected, GridVeriler rows 0 and 9 and GridKodlar row 4
            ' are filled, and KAYDET is pressed.
            Pencerede(Of Frm553NakitParametre)(Sub() b.BtnNakitBilgiler.PerformClick(),
                                               Sub(d)
                                                   görülen.AddRange(d.GridKodlar.Rows.Cast(Of DataGridViewRow).Select(Function(s) Convert.ToString(s.Cells(0).Value)))
                                                   d.GridVeriler.Rows(0).Cells(1).Value = "06999"
                                                   d.GridVeriler.Rows(9).Cells(1).Value = "SGK-123"
                                                   d.GridKodlar.Rows(4).Cells("hesap").Value = "360"
                                                   d.GridKodlar.Rows(4).Cells("E2").Value = "4"
                                                   d.BtnKaydet.PerformClick()
                                               End Sub)
            Assert.Equal(12, görülen.Count)
            ' Rows 3 and 4 hold the two tax labels, so the row 4 edited above is Damga Vergisi.
            Assert.Equal({"Gelir Vergisi", "Damga Vergisi"}, görülen.Skip(3).Take(2).ToArray())
            Assert.Equal({"06999"}, Değerler("zz_nakit_veriler", "muhbirimkodu").ToArray())
            ' All twelve labels are saved in dialog order, rows left without codes included.
            Assert.Equal(görülen, Değerler("zz_nakit_kodlar", "ayrıntı"))
            Dim metin As String = Nothing
            Assert.Empty(Uyarılar(Sub() metin = Yazdır(b.BtnNakit)))
            Assert.Matches("Birim 06999", metin)
            Assert.Matches("SGK Sicil No SGK-123", metin)
            ' Row 4's hesap 360 and E2 4 now lead the stamp-tax line.
            Assert.Matches("360 4 37,95 Damga Vergisi", metin)
            ' Opened again, the dialog shows what was saved; KAPAT leaves the tables as they are.
            Dim okunan As String = Nothing
            Pencerede(Of Frm553NakitParametre)(Sub() b.BtnNakitBilgiler.PerformClick(),
                                               Sub(d)
                                                   okunan = d.GridVeriler.Rows(0).Cells(1).Value & "|" & d.GridKodlar.Rows(4).Cells("E2").Value
                                                   d.GridVeriler.Rows(0).Cells(1).Value = "11111"
                                                   ' KAPAT follows an edit of row 0; the table below
                                                   ' still holds 06999, so the edit is dropped.
                                                   d.BtnKapat.PerformClick()
                                               End Sub)
            Assert.Equal("06999|4", okunan)
            Assert.Equal({"06999"}, Değerler("zz_nakit_veriler", "muhbirimkodu").ToArray())
        Finally
            Kapat()
        End Try
    End Sub
End Class
