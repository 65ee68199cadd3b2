Imports System.IO
Imports System.Text.RegularExpressions

''' <summary>
''' Printouts of the weekly duty roster (Frm44NöbetYeriBelirleme2), opened from the main form: the
''' single table, all weeks, the duty logbook and the signature circular, read back with pdftotext.
''' </summary>
Public Class NöbetÇıktıTests

    ' Monday of the current week: the form opens on today's week.
    Private ReadOnly Pzt As Date = Date.Today.AddDays(1 - Weekday(Date.Today, FirstDayOfWeek.Monday))

    ''' <summary>
    ''' Formats the day that is gün days after this week's Monday as dd.MM.yyyy. For example, T(5)
    ''' is this Saturday and T(7) is next Monday. Seeded rows and expected report text both use it,
    ''' so their date formats always match.
    ''' </summary>
    Private Function T(gün As Integer) As String
        Return Pzt.AddDays(gün).ToString("dd.MM.yyyy")
    End Function

    ' School, notes, six teachers, two deputies, the principal; BAHÇE 2 slots Mon-Fri, KORİDOR 1
    ' slot every day. Saved duties and deputies for this week and, on Monday-Tuesday, next week.
    Private Function Aç(Optional haftaSayısı As Integer = 1) As Frm44NöbetYeriBelirleme2
        ' Ekle writes through ptjModul.conn, so rows are added only after Başlat has shown the
        ' main form on the new file.
        Dim f = Başlat(YeniDosya("nobetcikti"))
        Ekle("Sabitler", "okuladı", "ATATÜRK LİSESİ", "ilçe", "ÇANKAYA", "il", "ANKARA", "OnayAdSoyad", "HASAN KAYA")
        Ekle("nöbetaçıklama", "sıra", "1", "v1", "Nöbet 08.00 de başlar.")
        For Each ö In {({"ALİ VELİ", "111", "ÖĞRETMEN"}), ({"AYŞE DEMİR", "222", "ÖĞRETMEN"}), ({"CAN ŞAHİN", "333", "ÖĞRETMEN"}),
                       ({"DENİZ ÖZ", "444", "ÖĞRETMEN"}), ({"EMRE ÇELİK", "555", "ÖĞRETMEN"}), ({"FATMA GÜNEŞ", "666", "ÖĞRETMEN"}),
                       ({"MEHMET YILDIZ", "777", "MÜDÜR YARDIMCISI"}), ({"ZEYNEP ARSLAN", "888", "MÜDÜR YARDIMCISI"}), ({"HASAN KAYA", "999", "OKUL MÜDÜRÜ"})}
            Ekle("Ögretmenler", "adısoyadı", ö(0), "tcno", ö(1), "görevi", ö(2))
        Next
        ' BAHÇE has 0 slots on Saturday and Sunday, so only KORİDOR can carry weekend duties.
        Ekle("NöbetYerleri", "sıra", "1", "yeradı", "BAHÇE", "PAZARTESİ", "2", "SALI", "2", "ÇARŞAMBA", "2", "PERŞEMBE", "2", "CUMA", "2", "CUMARTESİ", "0", "PAZAR", "0")
        Ekle("NöbetYerleri", "sıra", "2", "yeradı", "KORİDOR", "PAZARTESİ", "1", "SALI", "1", "ÇARŞAMBA", "1", "PERŞEMBE", "1", "CUMA", "1", "CUMARTESİ", "1", "PAZAR", "1")
        ' Each entry is a day offset from Monday, a place code and a teacher. Code "21" becomes
        ' "2) KORİDOR" and any other code becomes "1) BAHÇE". Offset 5 (Saturday) feeds the
        ' weekend checks, and offsets 7 and 8 put duties in next week.
        For Each n In {({0, "11", "ALİ VELİ"}), ({0, "12", "AYŞE DEMİR"}), ({1, "21", "CAN ŞAHİN"}), ({2, "11", "DENİZ ÖZ"}),
                       ({4, "21", "EMRE ÇELİK"}), ({5, "21", "FATMA GÜNEŞ"}), ({7, "11", "AYŞE DEMİR"}), ({8, "21", "DENİZ ÖZ"})}
            Ekle("NöbetYeritarih", "tarih", T(n(0)), "gün", GünAdıAlUzun(T(n(0))), "yerkodu", n(1),
                 "yeradı", If(n(1) = "21", "2) KORİDOR", "1) BAHÇE"), "nöbetci", n(2))
        Next
        ' Deputy rows use yerkodu "MY": Monday, Tuesday and Saturday of this week, and next
        ' Tuesday.
        For Each m In {({0, "MEHMET YILDIZ"}), ({1, "ZEYNEP ARSLAN"}), ({5, "ZEYNEP ARSLAN"}), ({8, "MEHMET YILDIZ"})}
            Ekle("NöbetYeritarih", "tarih", T(m(0)), "gün", GünAdıAlUzun(T(m(0))), "yerkodu", "MY", "yeradı", "NÖBETÇİ MÜDÜR YARDIMCISI", "nöbetci", m(1))
        Next
        Dim frm = EkranıAç(Of Frm44NöbetYeriBelirleme2)(f.BtnNöbetYeri2)
        ' The range as a user picks it: this week's Monday to the Sunday of the last week.
        frm.DTsonTarih.Value = Pzt.AddDays(7 * haftaSayısı - 1)
        frm.DTbaşTarih.Value = Pzt
        ' Lets pending messages run, so the form has reacted to the new range before a test
        ' presses its buttons.
        Application.DoEvents()
        Return frm
    End Function

    ' Clicks a print button; a timer acts on the options dialog it opens (sets options, presses a
    ' button). Returns the text of the written demo PDF, pages split by form feeds, or Nothing.
    Private Function Yazdır(düğme As Button, Optional seçenekler As Action(Of Form) = Nothing) As String
        ' With no options action, the button is expected to write the report without opening a
        ' dialog.
        If seçenekler Is Nothing Then Return DemoRaporuYazdır(düğme)
        Dim metin As String = Nothing
        ' seçenekler is an Action(Of Form), so Pencerede hands it the first modal form of any type
        ' that appears while the button runs.
        Pencerede(Sub() metin = DemoRaporuYazdır(düğme), seçenekler)
        Return metin
    End Function

    ''' <summary>
    ''' Sets CBoxHS to haftaSonuYok, where True leaves out the weekend columns. It then presses
    ''' BtnOK when düğme is "TAMAM" and BtnKapat for any other value.
    ''' </summary>
    Private Function Tektablo(haftaSonuYok As Boolean, Optional düğme As String = "TAMAM") As Action(Of Form)
        Return Sub(d)
                   Dim s = DirectCast(d, Frm44NöbetTektabloSeçenekleri)
                   s.CBoxHS.Checked = haftaSonuYok
                   If düğme = "TAMAM" Then s.BtnOK.PerformClick() Else s.BtnKapat.PerformClick()
               End Sub
    End Function

    <Fact>
    Public Sub TekTablo_HaftaİçiTablosuÖğretmenlerMüdürYardımcılarıBaşlıkVeAçıklamalarla()
        Try
            Dim n = Aç()
            Dim metin = Yazdır(n.BtnYazdirTekTablo, Tektablo(True))
            Assert.NotNull(metin)
            For Each s In {"NÖBETÇİ ÖĞRETMENLER TABLOSU", "ANKARA / ÇANKAYA / ATATÜRK LİSESİ", "PAZARTESİ", "CUMA", "ALİ VELİ", "AYŞE DEMİR", "CAN ŞAHİN",
                           "DENİZ ÖZ", "EMRE ÇELİK", "MEHMET YILDIZ (" & T(0) & ")", "ZEYNEP ARSLAN (" & T(1) & ")",
                           "1) Nöbet 08.00 de başlar.", "HASAN KAYA"}
                Assert.Contains(s, metin)
            Next
            ' The weekend columns and their duties are left out; next week's duties are not shown.
            Assert.DoesNotContain("CUMARTESİ", metin)
            ' FATMA GÜNEŞ has only the Saturday duty, so leaving out the weekend must drop her
            ' name.
            Assert.DoesNotContain("FATMA GÜNEŞ", metin)
            Assert.DoesNotContain("(" & T(5) & ")", metin)
            ' AYŞE DEMİR has duties on this Monday and next Monday. A single occurrence shows that
            ' the one-week range excludes next week.
            Assert.Equal(1, Regex.Matches(metin, "AYŞE DEMİR").Count)
            ' written again in the same session
            Assert.Equal(metin, Yazdır(n.BtnYazdirTekTablo, Tektablo(True)))
        Finally
            ' Kapat runs in Finally, so the next test starts with no open forms even after a
            ' failed assertion.
            Kapat()
        End Try
    End Sub

    <Fact>
    Public Sub TekTablo_HaftaSonuSeçilinceHaftaSonuSütunlarıVar_İptalYazdırmaz()
        Try
            Dim n = Aç()
            Dim metin = Yazdır(n.BtnYazdirTekTablo, Tektablo(False))
            ' "PAZARTESİ" always contains "PAZAR", so the \b is needed to prove that a separate
            ' Sunday column exists.
            Assert.Matches("PAZAR\b", metin)
            For Each s In {"CUMARTESİ", "FATMA GÜNEŞ", "(" & T(5) & ")"}
                Assert.Contains(s, metin)
            Next
            ' Cancelling writes nothing. DemoRaporuYazdır emptied the demo copy first, so its
            ' length stays 0 and the result is Nothing.
            Assert.Null(Yazdır(n.BtnYazdirTekTablo, Tektablo(False, "İPTAL")))
        Finally
            Kapat()
        End Try
    End Sub

    ' DEMO: the report is stamped with img.jpg under each page, written as puantajdemorapor.pdf and
    ' the clean file removed; licensed: the clean nöbettablosu file is kept as it is.
    <Fact>
    Public Sub TekTablo_DemoDamgalıKopya_LisanslıTemizDosya()
        Dim temiz = Path.Combine(Application.StartupPath, "nöbettablosu0.pdf")
        Try
            Dim n = Aç()
            ' Deleted after Aç, so any clean file found later was written by this print.
            File.Delete(temiz)
            Assert.NotNull(Yazdır(n.BtnYazdirTekTablo, Tektablo(True)))
            ' Code page 28591 maps each byte to one character, so the raw PDF can be searched for
            ' the image object that the stamp adds.
            Assert.Contains("/Subtype/Image", File.ReadAllText(DemoRaporu, System.Text.Encoding.GetEncoding(28591)))
            Assert.False(File.Exists(temiz))
            ' Switches to the licensed path. The demo copy then stays empty, so Yazdır returns
            ' Nothing and the clean file is read directly.
            ptjModul.DemoBoolean = True
            Assert.Null(Yazdır(n.BtnYazdirTekTablo, Tektablo(True)))
            Assert.DoesNotContain("/Subtype/Image", File.ReadAllText(temiz, System.Text.Encoding.GetEncoding(28591)))
        Finally
            ' DemoBoolean is shared module state, so it is reset here even when an assertion
            ' fails, to keep later tests in demo mode.
            ptjModul.DemoBoolean = False
            File.Delete(temiz)
            Kapat()
        End Try
    End Sub

    <Fact>
    Public Sub TümHaftalar_HerHaftanınÇizelgesiVeMüdürYardımcılarıTekPdfte()
        Try
            ' A two-week range is what enables the second-week choice checked next.
            Dim n = Aç(2)
            Assert.True(n.RBTNhafta2.Enabled)
            Dim metin = Yazdır(n.BtnYazdırTümHaftalar)
            Assert.NotNull(metin)
            Assert.Contains("Kurum:", metin)
            Assert.Contains("ANKARA / ÇANKAYA / ATATÜRK LİSESİ", metin)
            ' The text is split at the week headings: hafta1 runs from "1.HAFTA" up to "2.HAFTA",
            ' and hafta2 runs to the end.
            Dim h1 = metin.IndexOf("1.HAFTA"), h2 = metin.IndexOf("2.HAFTA")
            Assert.True(h1 >= 0 AndAlso h2 > h1)
            Dim hafta1 = metin.Substring(h1, h2 - h1), hafta2 = metin.Substring(h2)
            For Each s In {T(0), T(6), "ALİ VELİ", "CAN ŞAHİN", "FATMA GÜNEŞ", "MEHMET YILDIZ", "ZEYNEP ARSLAN"}
                Assert.Contains(s, hafta1)
            Next
            For Each s In {T(7), T(13), "AYŞE DEMİR", "DENİZ ÖZ", "MEHMET YILDIZ"}
                Assert.Contains(s, hafta2)
            Next
            ' ZEYNEP ARSLAN's deputy duties fall only on offsets 1 and 5, both in week one.
            Assert.DoesNotContain("ZEYNEP ARSLAN", hafta2)
            ' The notes must be repeated in each week's section, not printed once.
            Assert.Contains("1) Nöbet 08.00 de başlar.", hafta2)
            Assert.Equal(metin, Yazdır(n.BtnYazdırTümHaftalar))
        Finally
            Kapat()
        End Try
    End Sub

    <Fact>
    Public Sub NöbetDefteri_HerTarihBirSayfa_HaftaSonuAtlanır_SayfaNoVerilendenBaşlar()
        Try
            Dim n = Aç()
            Dim seçenekler = Sub(d As Form)
                                 Dim s = DirectCast(d, Frm44NöbetDefteriSeçenekleri)
                                 ' Sets the starting page number for the logbook.
                                 s.TxtSayfaNo.Text = "12"
                                 s.BtnOK.PerformClick()
                             End Sub
            Dim metin = Yazdır(n.BtnYazdirNöbetDefteri, seçenekler)
            ' pdftotext separates pages with form feeds (character 12). Blank pieces, such as the
            ' one after the last feed, are dropped.
            Dim sayfalar = metin.Split(ChrW(12)).Where(Function(s) s.Trim() <> "").ToList()
            ' There are five pages, Monday to Friday. Saturday is skipped even though it has FATMA
            ' GÜNEŞ's duty (checked again below).
            Assert.Equal(5, sayfalar.Count)
            For i = 0 To 4
                Assert.Contains("GÜNLÜK NÖBET DEFTERİ", sayfalar(i))
                Assert.Contains(T(i), sayfalar(i))
                ' Page i is numbered 12 + i. For example, Friday (i = 4) must read "Sayfa No: 16",
                ' and \b keeps 16 from matching 160.
                Assert.Matches("Sayfa No:\s+" & (12 + i) & "\b", sayfalar(i))
            Next
            Assert.Contains("ALİ VELİ", sayfalar(0)) : Assert.Contains("AYŞE DEMİR", sayfalar(0)) : Assert.Contains("MEHMET YILDIZ", sayfalar(0))
            Assert.Contains("CAN ŞAHİN", sayfalar(1)) : Assert.Contains("ZEYNEP ARSLAN", sayfalar(1))
            Assert.DoesNotContain("FATMA GÜNEŞ", metin)
            Assert.Equal(metin, Yazdır(n.BtnYazdirNöbetDefteri, seçenekler))
        Finally
            Kapat()
        End Try
    End Sub

    <Fact>
    Public Sub İmzaSirküsü_HerÖğretmenHaftadakiNöbetTarihiGünüVeYeriyle()
        Try
            Dim n = Aç()
            Dim metin = Yazdır(n.BtnYazİmzaSirküsü)
            Assert.Contains("İMZA SİRKÜSÜ", metin)
            Assert.Contains("ATATÜRK LİSESİ", metin)
            ' Thursday, T(3), is not listed because no duty was seeded for that day.
            For Each s In {T(0) & " - PAZARTESİ", T(1) & " - SALI", T(2) & " - ÇARŞAMBA", T(4) & " - CUMA", T(5) & " - CUMARTESİ",
                           "ALİ VELİ", "AYŞE DEMİR", "CAN ŞAHİN", "DENİZ ÖZ", "EMRE ÇELİK", "FATMA GÜNEŞ", "1) BAHÇE", "2) KORİDOR"}
                Assert.Contains(s, metin)
            Next
            Assert.Equal(2, Regex.Matches(metin, "NÖBETÇİ MÜDÜR YARDIMCISI").Count)
            ' The approver name is printed on the single table but must not appear on the
            ' circular.
            Assert.DoesNotContain("HASAN KAYA", metin)
            Assert.Equal(8, n.GridNöbetSirkü.Rows.Count)
            ' A second click on the same form must give identical text.
            Assert.Equal(metin, Yazdır(n.BtnYazİmzaSirküsü))
        Finally
            Kapat()
        End Try
    End Sub
End Class
