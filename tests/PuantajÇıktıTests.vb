Imports System.IO

''' <summary>
''' The timesheet screen's outputs on a March 2024 period, after a calculation: puantaj, icmal,
''' per-teacher and attendance-book PDFs, the KBS and attendance-book Excel exports.
''' </summary>
Public Class PuantajÇıktıTests

    ''' <summary>Main database with a period of three staff; returns the open screen.</summary>
    Private Function Aç() As Frm11PuantajHesapla
        Dim yol = YeniDosya("cikti")
        Dim dönemDosyası = YeniDosya("cikti-donem")
        Başlat(yol)
        Ekle("aktifpuantaj", "yıl", "2024", "ay", "MART", "baştarih", "01.03.2024", "bittarih", "31.03.2024", "dosyaadi", "2024_MART", "dosyayolu", dönemDosyası)
        Ekle("Sabitler", "okuladı", "DENEME LİSESİ", "puantajhesaplama", "NORMAL", "DüzenAdSoyad", "ZEYNEP ARSLAN", "düzenünvan", "Müdür Yardımcısı", "OnayAdSoyad", "KEMAL ÖZTÜRK")
        For kod = 501 To 538
            Dim ad = If(kod = 501, "GÜNDÜZ", If(kod = 502, "GECE", "TÜR " & kod))
            Ekle("ücrettürleri", "tür_kodu", CStr(kod), "ekders_türü", ad & " EK DERS", "ekders_türü_kısa", ad, "kbs_kodu", If(kod = 506, "101", CStr(kod - 400)))
        Next
        Ekle("tatiller", "yıl", "2024", "ayno", "3", "8", "YT")
        Ekle("sevkraporizin", "tcno", "11111111111", "yıl", "2024", "ayno", "3", "12", "R")
        Dim personel = {({"1", "11111111111", "AYŞE YILMAZ", "ÖĞRETMEN"}),
                        ({"2", "33333333333", "ALİ DEMİR", "ÜCRETLİ ÖĞRETMEN"}),
                        ({"3", "44444444444", "FATMA ŞAHİN", "MÜDÜR YARDIMCISI"})}
        Dim dönem As New ADODB.Connection
        dönem.Open("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & dönemDosyası)
        dönem.Execute("Create TABLE aktifpersonel (sıra Text, personeltcno Text, personelad Text, personelgörev Text)")
        For Each p In personel
            Ekle("Ögretmenler", "sıra", p(0), "tcno", p(1), "adısoyadı", p(2), "görevi", p(3), "kadro", "KADROLU", "hesaplama", "NORMAL", "baslamatarihi", "01.09.2010")
            dönem.Execute("Insert into aktifpersonel values ('" & p(0) & "','" & p(1) & "','" & p(2) & "','" & p(3) & "')")
        Next
        dönem.Close()
        Ekle("ProgramBilgileri", "tcno", "11111111111", "kod", "500", "Pzt", "6", "Sal", "6", "Çrş", "6", "Prş", "6", "Cum", "6")
        Ekle("ProgramBilgileri", "tcno", "33333333333", "kod", "500", "Pzt", "2", "Sal", "2", "Çrş", "2", "Prş", "2", "Cum", "2")
        Ekle("GörevParametreleri", "personel", "ÖĞRETMEN", "maaş", "15")
        Kapat()
        Dim ana = Başlat(yol)
        ana.BtnPuantaj.PerformClick()
        Application.DoEvents()
        Dim f = EKDERS_PUANTAJ.My.MyProject.Forms.Frm11PuantajHesapla
        Uyarılar(Sub() f.BtnHesapla.PerformClick())
        Return f
    End Function

    Private Sub Bitir()
        EKDERS_PUANTAJ.My.MyProject.Forms.Frm11PuantajHesapla.Close()
        Application.DoEvents()
        Kapat()
    End Sub

    ''' <summary>A file next to the program, removed first so that only a new one is found.</summary>
    Private Function ÇıktıDosyası(ad As String) As String
        Dim yol = Path.Combine(Application.StartupPath, ad)
        If File.Exists(yol) Then File.Delete(yol)
        Return yol
    End Function

    ''' <summary>Clicks a button; the platform cannot open the written document, which ends the click.</summary>
    Private Sub Bas(düğme As Button)
        Try
            düğme.PerformClick()
        Catch ex As System.ComponentModel.Win32Exception
        End Try
        Application.DoEvents()
    End Sub

    Private Function PdfMetni(yol As String) As String
        Dim p = Process.Start(New ProcessStartInfo("pdftotext", "-layout """ & yol & """ -") With {.UseShellExecute = False, .RedirectStandardOutput = True})
        Dim metin = p.StandardOutput.ReadToEnd()
        p.WaitForExit()
        Return metin
    End Function

    ''' <summary>
    ''' Runs the action while a timer answers the folder dialog with the given folder (through the
    ''' dialog form's owner, Mono's FolderBrowserDialog) and closes each message box; returns their captions.
    ''' </summary>
    Private Function KlasörSeçerek(klasör As String, iş As Action) As List(Of String)
        Dim başlıklar As New List(Of String)
        Dim t As New Timer With {.Interval = 200}
        AddHandler t.Tick, Sub()
                               For Each m In Application.OpenForms.Cast(Of Form).Where(Function(x) x.Modal).ToList()
                                   Dim sahibi = m.GetType().GetField("owner", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
                                   If sahibi IsNot Nothing AndAlso TypeOf sahibi.GetValue(m) Is FolderBrowserDialog Then
                                       CType(sahibi.GetValue(m), FolderBrowserDialog).SelectedPath = klasör
                                       m.DialogResult = DialogResult.OK
                                   Else
                                       başlıklar.Add(m.Text)
                                       m.Close()
                                   End If
                               Next
                           End Sub
        t.Start()
        Try
            iş()
        Finally
            t.Stop()
            t.Dispose()
        End Try
        Return başlıklar
    End Function


    Private Function YeniKlasör() As String
        Dim klasör = Path.Combine(Path.GetTempPath(), "ekders-tests", "ogretmen-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(klasör)
        Return klasör
    End Function

    Private Function GenelToplam(f As Frm11PuantajHesapla) As Double
        Return f.GridPuantaj.Rows.Cast(Of DataGridViewRow).Sum(Function(r) Val(r.Cells(f.GridPuantaj.ColumnCount - 2).Value))
    End Function

    <Fact>
    Public Sub PuantajPdfiÖğretmenleriKodlarıGünleriToplamlarıVeİmzalarıDemoDamgasıylaYazar()
        Dim f = Aç()
        Try
            Dim demo = ÇıktıDosyası("puantajdemorapor.pdf")
            Bas(f.BtnYazdirPuantaj)
            Dim metin = PdfMetni(demo)
            For Each parça In {"EKDERS PUANTAJ ÇİZELGESİ", "DENEME LİSESİ", "MART / 2024", "AYŞE YILMAZ", "ALİ DEMİR", "HAF.DS / DVMSIZ", "GÜNDÜZ", "TÜR 506",
                               "toplam " & GenelToplam(f) & " saat", "DÜZENLEYEN", "ZEYNEP ARSLAN", "Müdür Yardımcısı", "KEMAL ÖZTÜRK", "Sayfa 1 / 1"}
                Assert.Contains(parça, metin)
            Next
            Assert.Equal(107, GenelToplam(f))
            Assert.Matches("GÜNDÜZ +3 +8 +7 +3 +2 .* 57 *\n.* 67", metin)
            Assert.Contains("/Image", File.ReadAllText(demo, Text.Encoding.GetEncoding(28591)))
        Finally
            Bitir()
        End Try
    End Sub

    <Fact>
    Public Sub YenidenAlınanDönemToplamlarıylaYazdırılır()
        Dim f = Aç()
        Try
            Uyarılar(Sub() f.Button5.PerformClick())
            Uyarılar(Sub() f.Button6.PerformClick())
            Dim g = f.GridPuantaj
            Dim s501 = g.Rows.Cast(Of DataGridViewRow).First(Function(r) r.Cells(1).Value & "" = "11111111111")
            Assert.Equal({"57", "67"}, {s501.Cells(g.ColumnCount - 3).Value & "", s501.Cells(g.ColumnCount - 2).Value & ""})
            Dim demo = ÇıktıDosyası("puantajdemorapor.pdf")
            Bas(f.BtnYazdirPuantaj)
            Assert.Contains("toplam 107 saat", PdfMetni(demo))
        Finally
            Bitir()
        End Try
    End Sub

    <Fact>
    Public Sub İcmalPdfiHerKodSatırınıSıraNumarasıVeToplamıylaYazar()
        Dim f = Aç()
        Try
            Dim demo = ÇıktıDosyası("puantajdemorapor.pdf")
            Bas(f.Button1)
            Dim metin = PdfMetni(demo)
            For Each parça In {"EKDERS İCMALİ", "Başlangıç Tarihi:", "01.03.2024", "Bitiş Tarihi: 31.03.2024", "KEMAL ÖZTÜRK"}
                Assert.Contains(parça, metin)
            Next
            Assert.DoesNotContain("HAF.DS", metin)
            Assert.Matches("\n +1 +11111111111 +AYŞE YILMAZ +ÖĞRETMEN +GÜNDÜZ .* 57\n", metin)
            Assert.Matches("\n +2 +11111111111 +AYŞE YILMAZ +ÖĞRETMEN +TÜR 506 .* 10\n", metin)
            Assert.Matches("\n +3 +33333333333 +ALİ DEMİR .* 40\n", metin)
        Finally
            Bitir()
        End Try
    End Sub

    <Fact>
    Public Sub ÖğretmenPdfleriSeçilenKlasöreHerÖğretmeneBirDosyaYazar()
        Dim f = Aç()
        Dim klasör = YeniKlasör()
        ptjModul.DemoBoolean = True
        Try
            Assert.Equal({"BİLGİ"}, KlasörSeçerek(klasör, Sub() f.BtnPDFögretmen.PerformClick()))
            Assert.Equal({"1-AYŞE YILMAZ.pdf", "2-ALİ DEMİR.pdf"}, Directory.GetFiles(klasör).Select(Function(d) Path.GetFileName(d)).OrderBy(Function(d) d))
            Dim metin = PdfMetni(Path.Combine(klasör, "1-AYŞE YILMAZ.pdf"))
            For Each parça In {"EKDERS BİLGİLERİ", "DENEME LİSESİ", "MART / 2024", "AYŞE YILMAZ", "EKDERS TÜRÜ"}
                Assert.Contains(parça, metin)
            Next
            Assert.Matches("GÜNDÜZ +57 +67\s+TÜR 506 +10", metin)
            Assert.DoesNotContain("ALİ DEMİR", metin)
        Finally
            ptjModul.DemoBoolean = False
            Bitir()
        End Try
    End Sub

    <Fact>
    Public Sub DemodaÖğretmenPdfleriDamgalıDosyayaYazılırKlasördeKalmaz()
        Dim f = Aç()
        Dim klasör = YeniKlasör()
        Try
            ' a report before: the stamped file is written again in the same session
            ÇıktıDosyası("puantajdemorapor.pdf")
            Bas(f.Button1)
            Assert.Equal({"BİLGİ"}, KlasörSeçerek(klasör, Sub() f.BtnPDFögretmen.PerformClick()))
            Assert.Empty(Directory.GetFiles(klasör))
            Dim metin = PdfMetni(Path.Combine(Application.StartupPath, "puantajdemorapor.pdf"))
            Assert.Contains("ALİ DEMİR", metin)
            Assert.DoesNotContain("AYŞE YILMAZ", metin)
        Finally
            Bitir()
        End Try
    End Sub

    <Fact>
    Public Sub KbsAktarımıDemodaReddedilirLisanslıdaTcVeKbsKodunaGöreGünToplamlarınıYazar()
        Dim f = Aç()
        Try
            Dim xls = ÇıktıDosyası("2024_MART_KBS_aktarim_dosyasi.xls")
            Assert.Equal({"UYARI"}, Uyarılar(Sub() f.BtnKBSaktar.PerformClick()))
            Assert.False(File.Exists(xls))
            ptjModul.DemoBoolean = True
            Try
                Assert.Equal({"BİLGİ"}, Uyarılar(Sub() f.BtnKBSaktar.PerformClick()))
            Finally
                ptjModul.DemoBoolean = False
            End Try
            Dim satırlar = File.ReadAllLines(xls).Select(Function(l) l.Split(ControlChars.Tab)).ToList()
            Assert.Equal(3, satırlar.Count)
            Assert.Equal({"TCKN", "Veri Tip", "Gun1", "Gun2"}, satırlar(0).Take(4))
            Assert.Equal("Gun31", satırlar(0).Last())
            ' GÜNDÜZ (501) and 506 share KBS code 101: one row, day by day sums
            Assert.Equal({"11111111111", "101", "4", "", "", "9"}, satırlar(1).Take(6))
            Assert.Equal({"33333333333", "101", "2"}, satırlar(2).Take(3))
        Finally
            Bitir()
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
            Assert.Equal(6, g.Rows.Count)
            Dim ayşe = g.Rows(3)
            Dim gün = Function(d As Integer) 6 + 2 * (d - 1)
            Assert.Equal({"1", "AYŞE YILMAZ", "ÖĞRETMEN", "15", "15", "30"}, Enumerable.Range(0, 6).Select(Function(c) ayşe.Cells(c).Value & ""))
            Assert.Equal("6", ayşe.Cells(gün(1)).Value & "")
            Assert.Equal("", ayşe.Cells(gün(2)).Value & "")
            Assert.Equal("YT", g.Rows(2).Cells(gün(8)).Value & "")
            Assert.Equal("", ayşe.Cells(gün(8)).Value & "")
            Assert.Equal({"R", "6"}, {ayşe.Cells(gün(12)).Value & "", ayşe.Cells(gün(12) + 1).Value & ""})
            Assert.Equal({"120", "6"}, {ayşe.Cells(n - 7).Value & "", ayşe.Cells(n - 6).Value & ""})
            Assert.True(f.BtnDefterPDFaktar.Enabled)

            ' editing a cell re-totals its row
            g.CurrentCell = ayşe.Cells(gün(4) + 1)
            g.BeginEdit(True)
            g.EditingControl.Text = "2"
            g.EndEdit()
            Assert.Equal({"122", "8"}, {ayşe.Cells(n - 7).Value & "", ayşe.Cells(n - 6).Value & ""})

            Dim demo = ÇıktıDosyası("puantajdemorapor.pdf")
            Bas(f.BtnDefterPDFaktar)
            Dim metin = PdfMetni(demo)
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
            Dim satırlar = File.ReadAllLines(xls).Select(Function(l) l.Split(ControlChars.Tab)).ToList()
            Assert.StartsWith("2024 YILI MART AYINDA", satırlar(0)(0))
            Dim satır = satırlar.First(Function(l) l.Length > 1 AndAlso l(1) = "AYŞE YILMAZ")
            Assert.Equal({"1", "AYŞE YILMAZ", "ÖĞRETMEN", "15", "15", "30", "6"}, satır.Take(7))
            Assert.Equal({"R", "6"}, {satır(gün(12)), satır(gün(12) + 1)})
            Assert.Equal({"122", "8"}, {satır(n - 7), satır(n - 6)})
        Finally
            Bitir()
        End Try
    End Sub
End Class
