Imports System.Drawing

''' <summary>
''' The weekly duty roster (Frm44NöbetYeriBelirleme2), opened from the main form's button on a
''' database with teachers, deputies, duty posts, standing duties and the weekly deputy plan.
''' </summary>
Public Class NöbetÇizelgesiTests

    ''' <summary>Fills the open database and opens the roster from the main form.</summary>
    Private Function Aç() As Frm44NöbetYeriBelirleme2
        Dim ana = Başlat(YeniDosya("nobet"))
        ' A flat list of tcno, name and role triples.
        Dim ögretmen = {"101", "ALİ YILMAZ", "ÖĞRETMEN", "102", "AYŞE KAYA", "ÖĞRETMEN", "103", "MEHMET DEMİR", "ÖĞRETMEN",
                        "104", "FATMA ÇELİK", "ÖĞRETMEN", "105", "HASAN ŞAHİN", "ÖĞRETMEN", "106", "ZEYNEP ARSLAN", "ÖĞRETMEN",
                        "107", "KEMAL ÖZ", "MÜDÜR YARDIMCISI", "108", "SELİN AK", "MÜDÜR YARDIMCISI", "109", "TARIK EN", "MÜDÜR YARDIMCISI",
                        "110", "RIZA BEY", "OKUL MÜDÜRÜ"}
        ' Step 3 walks the triples; for 30 entries the last start is 27.
        For i = 0 To ögretmen.Length - 1 Step 3
            Ekle("Ögretmenler", "tcno", ögretmen(i), "adısoyadı", ögretmen(i + 1), "görevi", ögretmen(i + 2))
        Next
        ' Slot rows become 11 and 12 (BAHÇE), 21 (KORİDOR) and 31 (KANTİN), under a date row 0.
        ' Row 12 is X on Wednesday and Thursday, where BAHÇE has one slot.
        Ekle("NöbetYerleri", "sıra", "1", "yeradı", "BAHÇE", "PAZARTESİ", "2", "SALI", "2", "ÇARŞAMBA", "1", "PERŞEMBE", "1", "CUMA", "2", "CUMARTESİ", "0", "PAZAR", "0")
        Ekle("NöbetYerleri", "sıra", "2", "yeradı", "KORİDOR", "PAZARTESİ", "1", "SALI", "1", "ÇARŞAMBA", "1", "PERŞEMBE", "1", "CUMA", "1", "CUMARTESİ", "0", "PAZAR", "0")
        ' KANTİN has 0 on Monday, so row 31 is X on Monday.
        Ekle("NöbetYerleri", "sıra", "3", "yeradı", "KANTİN", "PAZARTESİ", "0", "SALI", "1", "ÇARŞAMBA", "1", "PERŞEMBE", "1", "CUMA", "1", "CUMARTESİ", "0", "PAZAR", "0")
        ' Groups of five: tcno, day, post, status, code. tcno 103 is SABİT; tcno 106 has no row
        ' and shows yellow.
        Dim program = {"101", "PAZARTESİ", "1) BAHÇE", "DÖNERLİ", "11", "102", "PAZARTESİ", "1) BAHÇE", "DÖNERLİ", "12",
                       "103", "SALI", "1) BAHÇE", "SABİT", "11", "104", "PAZARTESİ", "2) KORİDOR", "DÖNERLİ", "21",
                       "105", "PERŞEMBE", "1) BAHÇE", "DÖNERLİ", "11"}
        For i = 0 To program.Length - 1 Step 5
            Ekle("ProgramBilgileri", "tcno", program(i), "nöbetgünü", program(i + 1), "nöbetyeri", program(i + 2), "nöbetdurumu", program(i + 3), "nöbetyerkodu", program(i + 4))
        Next
        ' The weekly deputy plan has three records. Record 1 is empty on Friday.
        Ekle("NöbetYerleriMüdYrd", "sıra", "1", "nöbetci", "1. NÖBETCİ MÜDÜR YARDIMCISI", "PAZARTESİ", "KEMAL ÖZ", "SALI", "SELİN AK", "ÇARŞAMBA", "KEMAL ÖZ", "PERŞEMBE", "SELİN AK", "CUMA", "")
        Ekle("NöbetYerleriMüdYrd", "sıra", "2", "nöbetci", "2. NÖBETCİ MÜDÜR YARDIMCISI", "PAZARTESİ", "SELİN AK", "SALI", "KEMAL ÖZ", "ÇARŞAMBA", "SELİN AK", "PERŞEMBE", "KEMAL ÖZ", "CUMA", "SELİN AK")
        Ekle("NöbetYerleriMüdYrd", "sıra", "3", "nöbetci", "3. NÖBETCİ MÜDÜR YARDIMCISI", "PAZARTESİ", "TARIK EN", "SALI", "TARIK EN", "ÇARŞAMBA", "TARIK EN", "PERŞEMBE", "TARIK EN", "CUMA", "TARIK EN")
        Return EkranıAç(Of Frm44NöbetYeriBelirleme2)(ana.BtnNöbetYeri2)
    End Function

    ''' <summary>Chooses 04.03.2024 (a Monday) to 17.03.2024: two weeks.</summary>
    Private Sub TarihSeç(f As Frm44NöbetYeriBelirleme2)
        ' 4 March 2024 is a Monday and 17 March a Sunday, so 14 days make two full weeks.
        f.DTbaşTarih.Value = New Date(2024, 3, 4)
        f.DTsonTarih.Value = New Date(2024, 3, 17)
        ' DoEvents processes pending messages, so the form's response to the new dates is in place
        ' before the asserts.
        Application.DoEvents()
    End Sub

    ''' <summary>The day cells (columns 3-9) of a slot row.</summary>
    Private Function Satır(f As Frm44NöbetYeriBelirleme2, r As Integer) As String()
        ' Columns 3 to 9 are Monday to Sunday.
        Return Enumerable.Range(3, 7).Select(Function(c) CStr(f.GridNöbetYerleri.Rows(r).Cells(c).Value & "")).ToArray()
    End Function

    Private Function Sütun(f As Frm44NöbetYeriBelirleme2, c As Integer) As String()
        ' Starts at row 1 because row 0 holds the week's dates.
        Return Enumerable.Range(1, f.GridNöbetYerleri.Rows.Count - 1).Select(Function(r) CStr(f.GridNöbetYerleri.Rows(r).Cells(c).Value & "")).ToArray()
    End Function

    <Fact>
    Public Sub AçılıştaYerlerÖgretmenlerHaftalarVeSeçilenHaftanınKayıtlıNöbetleriGelir()
        Dim f = Aç()
        Try
            ' This saved record is dated Tuesday of the second week. It appears only once week 2
            ' is loaded.
            Ekle("NöbetYeritarih", "tarih", "12.03.2024", "gün", "SALI", "yerkodu", "11", "yeradı", "1) BAHÇE", "nöbetci", "HASAN ŞAHİN")
            Assert.Equal({"", "", "", "", "", "X", "X"}, Satır(f, 1))
            Assert.Equal({"", "", "X", "X", "", "X", "X"}, Satır(f, 2))
            Assert.Equal({"X", "", "", "", "", "X", "X"}, Satır(f, 4))
            Assert.Equal("31", f.GridNöbetYerleri.Rows(4).Cells(1).Value)
            With f.GridÖgretmenler
                Assert.Equal({"ALİ YILMAZ", "AYŞE KAYA", "MEHMET DEMİR", "FATMA ÇELİK", "HASAN ŞAHİN", "ZEYNEP ARSLAN"},
                             .Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(2).Value)))
                Assert.Equal(Color.LightCoral, .Rows(2).DefaultCellStyle.BackColor)
                Assert.Equal(Color.Yellow, .Rows(5).DefaultCellStyle.BackColor)
                Assert.Equal("DÖNERLİ", .Rows(0).Cells(5).Value)
            End With
            Assert.Equal({"KEMAL ÖZ", "SELİN AK", "TARIK EN"}, f.MenuDegistir.DropDownItems.Cast(Of ToolStripItem).Select(Function(m) m.Text))

            TarihSeç(f)
            ' 4 to 17 March, both days counted, is 14.
            Assert.Equal("14", f.LBLgünsay.Text)
            Assert.True(f.RBTNhafta2.Enabled)
            Assert.False(f.RBTNhafta3.Enabled)
            Assert.Equal("11.03.2024" & vbCrLf & "17.03.2024", f.LBLhafta2.Text)
            ' The deputy grid has one row per chosen day.
            Assert.Equal(14, f.GridNöbetciMüdYrd.Rows.Count)
            ' An end date that carries a time of day still closes the last, partial week.
            f.DTsonTarih.Value = New Date(2024, 3, 13, 14, 30, 0)
            ' The time of day on 13 March does not drop that day from the second week.
            Assert.Equal("11.03.2024" & vbCrLf & "13.03.2024", f.LBLhafta2.Text)
            f.DTsonTarih.Value = New Date(2024, 3, 17)
            f.RBTNhafta2.PerformClick()
            Application.DoEvents()
            ' Row 0 holds the loaded week's dates, from Monday in column 3 to Sunday in column 9.
            Assert.Equal("11.03.2024", f.GridNöbetYerleri.Rows(0).Cells(3).Value)
            Assert.Equal("17.03.2024", f.GridNöbetYerleri.Rows(0).Cells(9).Value)
            Assert.Equal({"", "HASAN ŞAHİN", "", "", "", "X", "X"}, Satır(f, 1))
        Finally
            Kapat()
        End Try
    End Sub

    <Fact>
    Public Sub YerleştirmeElleYerleştirmeXReddiVeSabitleme()
        Dim f = Aç()
        Try
            TarihSeç(f)
            ' Placement fills cells from the standing duties: slot 11 gets tcno 101 on Monday, 103
            ' on Tuesday and 105 on Thursday; slot 12 gets 102 and slot 21 gets 104 on Monday.
            f.BtnNöbetYerlestir.PerformClick()
            Assert.Equal({"ALİ YILMAZ", "MEHMET DEMİR", "", "HASAN ŞAHİN", "", "X", "X"}, Satır(f, 1))
            Assert.Equal({"AYŞE KAYA", "", "X", "X", "", "X", "X"}, Satır(f, 2))
            Assert.Equal({"FATMA ÇELİK", "", "", "", "", "X", "X"}, Satır(f, 3))

            ' Selects tcno 106, who has no standing duty.
            Tıkla(f.GridÖgretmenler, 5, 2)
            ÇiftTıkla(f.GridNöbetYerleri, 1, 7)
            Assert.Equal("ZEYNEP ARSLAN", f.GridNöbetYerleri.Rows(1).Cells(7).Value)
            ' Placing on Friday at 11 fills the teacher grid with CUMA, the post, DÖNERLİ and the
            ' code.
            Assert.Equal({"CUMA", "1) BAHÇE", "DÖNERLİ", "11"}, Enumerable.Range(3, 4).Select(Function(c) CStr(f.GridÖgretmenler.Rows(5).Cells(c).Value)))
            ÇiftTıkla(f.GridNöbetYerleri, 2, 7)
            ' The second double click moves her to slot 12 and empties slot 11.
            Assert.Equal({"ZEYNEP ARSLAN", ""}, {2, 1}.Select(Function(r) CStr(f.GridNöbetYerleri.Rows(r).Cells(7).Value)))
            ' Monday is closed at KANTİN, so the drop is refused with a UYARI box.
            Assert.Equal("UYARI", Yanıtla(Sub() ÇiftTıkla(f.GridNöbetYerleri, 4, 3)))
            Assert.Equal("X", f.GridNöbetYerleri.Rows(4).Cells(3).Value)
            ÇiftTıkla(f.GridNöbetYerleri, 2, 7)
            Assert.Equal("", f.GridNöbetYerleri.Rows(2).Cells(7).Value)
            ' Removing her also clears her day in the teacher grid.
            Assert.Equal("", f.GridÖgretmenler.Rows(5).Cells(3).Value)

            SağTıkla(f.GridNöbetYerleri, 1, 3)
            Assert.True(f.SabitleToolStripMenuItem.Visible)
            Assert.False(f.SabitiKaldirToolStripMenuItem.Visible)
            f.SabitleToolStripMenuItem.PerformClick()
            Assert.Equal(Color.LightCoral, f.GridNöbetYerleri.Rows(1).Cells(3).Style.BackColor)
            Assert.Equal("SABİT", f.GridÖgretmenler.Rows(0).Cells(5).Value)
            ' Pinning saves a dated record for 04.03.2024 at once.
            Assert.Contains("04.03.2024|11|ALİ YILMAZ", Kayıtlar("Select * from NöbetYeritarih", "tarih", "yerkodu", "nöbetci"))
            SağTıkla(f.GridNöbetYerleri, 1, 3)
            Assert.True(f.SabitiKaldirToolStripMenuItem.Visible)
            f.SabitiKaldirToolStripMenuItem.PerformClick()
            f.MenuÖgrt.Close()
            Assert.NotEqual(Color.LightCoral, f.GridNöbetYerleri.Rows(1).Cells(3).Style.BackColor)
            Assert.Equal("DÖNERLİ", f.GridÖgretmenler.Rows(0).Cells(5).Value)
        Finally
            Kapat()
        End Try
    End Sub

    <Fact>
    Public Sub DöndürmeSabitVeKapalıYerleriAtlar()
        Dim f = Aç()
        Try
            TarihSeç(f)
            f.BtnNöbetYerlestir.PerformClick()
            ' Monday holds ALİ, AYŞE, FATMA and, at the bottom, the closed KANTİN slot.
            f.BtnAsagi.PerformClick()
            ' Moving down, each Monday teacher moves one open slot down and the last wraps to the
            ' top: 11 to 12, 12 to 21, 21 to 11. The X slot stays where it is. Tuesday's teacher
            ' moves from 11 to 12.
            Assert.Equal({"FATMA ÇELİK", "ALİ YILMAZ", "AYŞE KAYA", "X"}, Sütun(f, 3))
            Assert.Equal({"", "MEHMET DEMİR", "", ""}, Sütun(f, 4))
            f.BtnYukari.PerformClick()
            ' Moving up undoes the step.
            Assert.Equal({"ALİ YILMAZ", "AYŞE KAYA", "FATMA ÇELİK", "X"}, Sütun(f, 3))
            Assert.Equal({"ALİ YILMAZ", "MEHMET DEMİR", "", "HASAN ŞAHİN", "", "X", "X"}, Satır(f, 1))

            SağTıkla(f.GridNöbetYerleri, 2, 3)
            f.SabitleToolStripMenuItem.PerformClick()
            f.MenuÖgrt.Close()
            ' The Monday button moves only Monday. The pinned slot 12 stays put, and the others
            ' swap between 11 and 21 around it.
            f.BtnAsagiPZT.PerformClick()
            Assert.Equal({"FATMA ÇELİK", "AYŞE KAYA", "ALİ YILMAZ", "X"}, Sütun(f, 3))
            Assert.Equal({"MEHMET DEMİR", "", "", ""}, Sütun(f, 4))
            f.BtnYukariPZT.PerformClick()
            Assert.Equal({"ALİ YILMAZ", "AYŞE KAYA", "FATMA ÇELİK", "X"}, Sütun(f, 3))

            ' A fifth slot, open on Monday and Thursday, lies past the closed KANTİN and Thursday BAHÇE slots.
            f.Close()
            ' SPOR becomes slot 41, row 5, open on Monday and Thursday.
            Ekle("NöbetYerleri", "sıra", "4", "yeradı", "SPOR", "PAZARTESİ", "1", "SALI", "0", "ÇARŞAMBA", "0", "PERŞEMBE", "1", "CUMA", "0", "CUMARTESİ", "0", "PAZAR", "0")
            ' Reopens the roster from the main form that is still open.
            f = EkranıAç(Of Frm44NöbetYeriBelirleme2)(Application.OpenForms.OfType(Of AnaFrm2).First().BtnNöbetYeri2)
            TarihSeç(f)
            f.BtnNöbetYerlestir.PerformClick()
            Tıkla(f.GridÖgretmenler, 5, 2)
            ÇiftTıkla(f.GridNöbetYerleri, 3, 6)
            For Each c In {3, 6}
                ' Pins the slot 21 cells on Monday and Thursday.
                SağTıkla(f.GridNöbetYerleri, 3, c)
                f.SabitleToolStripMenuItem.PerformClick()
                f.MenuÖgrt.Close()
            Next
            ' On Thursday the open unpinned slots are 11, 31 and 41. Moving up sends the teacher
            ' at 11 to the bottom, 41, and passes over the X at 12 and the pinned 21.
            f.BtnYukariPER.PerformClick()
            Assert.Equal({"", "X", "ZEYNEP ARSLAN", "", "HASAN ŞAHİN"}, Sütun(f, 6))
            f.BtnYukari.PerformClick()
            Assert.Equal({"", "X", "ZEYNEP ARSLAN", "HASAN ŞAHİN", ""}, Sütun(f, 6))
            ' Monday's open unpinned slots are 11, 12 and 41. Up moves 12 to 11, 41 to 12, and
            ' wraps 11 to 41.
            Assert.Equal({"AYŞE KAYA", "", "FATMA ÇELİK", "X", "ALİ YILMAZ"}, Sütun(f, 3))
            f.BtnAsagiPZT.PerformClick()
            Assert.Equal({"ALİ YILMAZ", "AYŞE KAYA", "FATMA ÇELİK", "X", ""}, Sütun(f, 3))
            f.BtnAsagi.PerformClick()
            ' Down over 11, 12, 41 takes 11 to 12 and 12 to 41, and wraps the empty 41 to 11.
            Assert.Equal({"", "ALİ YILMAZ", "FATMA ÇELİK", "X", "AYŞE KAYA"}, Sütun(f, 3))
        Finally
            Kapat()
        End Try
    End Sub

    <Fact>
    Public Sub KaydetSonrakiHaftalaraAktarTemizleVeSil()
        Dim f = Aç()
        Try
            TarihSeç(f)
            f.BtnNöbetYerlestir.PerformClick()
            Assert.Equal("BİLGİ", Yanıtla(Sub() f.BtnKaydet.PerformClick()))
            ' The MY rows are deputy records, kept apart from the slot records.
            Dim sorgu = "Select * from NöbetYeritarih where yerkodu<>'MY'"
            ' Sorted ordinally so the comparison does not depend on the order the records are
            ' saved in.
            Assert.Equal({"04.03.2024|PAZARTESİ|11|1) BAHÇE|ALİ YILMAZ", "04.03.2024|PAZARTESİ|12|1) BAHÇE|AYŞE KAYA",
                          "04.03.2024|PAZARTESİ|21|2) KORİDOR|FATMA ÇELİK", "05.03.2024|SALI|11|1) BAHÇE|MEHMET DEMİR",
                          "07.03.2024|PERŞEMBE|11|1) BAHÇE|HASAN ŞAHİN"},
                         Kayıtlar(sorgu, "tarih", "gün", "yerkodu", "yeradı", "nöbetci").OrderBy(Function(k) k, StringComparer.Ordinal))

            ' Copies the week into the next week and moves to week 2. Five records times two weeks
            ' gives 10.
            f.BtnDigerHaftaAktar.PerformClick()
            Assert.True(f.RBTNhafta2.Checked)
            Dim kayıtlı = Kayıtlar(sorgu, "tarih", "yerkodu", "nöbetci")
            Assert.Equal(10, kayıtlı.Count)
            Assert.Contains("11.03.2024|11|ALİ YILMAZ", kayıtlı)
            ' Week 1's Thursday 07.03 becomes 14.03, seven days later.
            Assert.Contains("14.03.2024|11|HASAN ŞAHİN", kayıtlı)

            f.BtnTemizle.PerformClick()
            Assert.Equal({"", "", "", "", "", "X", "X"}, Satır(f, 1))
            ' Clearing empties the grid only; the saved records stay.
            Assert.Equal(10, Kayıtlar(sorgu, "tarih").Count)

            f.RBTNhafta1.PerformClick()
            ' Switching away and back reloads week 2 from the database.
            f.RBTNhafta2.PerformClick()
            Application.DoEvents()
            Assert.Equal("ALİ YILMAZ", f.GridNöbetYerleri.Rows(1).Cells(3).Value)
            ' The Yes answer confirms the deletion. Only the shown week's records are removed, so
            ' week 1's dates remain.
            Assert.Equal("SİLME ONAYI", Yanıtla(Sub() f.BtnSilÖgrt.PerformClick(), DialogResult.Yes))
            Assert.Equal({"", "", "", "", "", "X", "X"}, Satır(f, 1))
            Assert.Equal({"04.03.2024", "05.03.2024", "07.03.2024"}, Kayıtlar(sorgu, "tarih").Distinct().OrderBy(Function(k) k))
        Finally
            Kapat()
        End Try
    End Sub

    <Fact>
    Public Sub MüdürYardımcılarıMenüdenVeSıraylaYerleşirKaydedilirSilinir()
        Dim f = Aç()
        Try
            TarihSeç(f)
            ' Friday: the first weekly record has none, the second SELİN, the third TARIK
            Assert.Equal({"", "SELİN AK", "TARIK EN"}, {2, 3, 4}.Select(Function(c) CStr(f.GridMüdYrd.Rows(4).Cells(c).Value & "")))
            f.TabControl1.SelectedTab = f.TabPage2
            ' Placement reads the weekly plan. Row 0 is Monday 4.3 and row 7 is Monday 11.3.
            f.BtnMüdYrdYerleştir.PerformClick()
            Dim nöbetçi = Function(r As Integer) CStr(f.GridNöbetciMüdYrd.Rows(r).Cells(3).Value & "")
            ' Week 1 takes record 1 and week 2 record 2. On Friday, record 1 is empty, so the
            ' weeks take records 2 and 3.
            Assert.Equal({"KEMAL ÖZ", "SELİN AK"}, {0, 7}.Select(nöbetçi))
            Assert.Equal({"SELİN AK", "TARIK EN"}, {4, 11}.Select(nöbetçi))
            ' Rows 5 and 12 are Saturdays. The plan has no Saturday, so they stay empty.
            Assert.Equal({"", ""}, {5, 12}.Select(nöbetçi))

            SağTıkla(f.GridNöbetciMüdYrd, 5, 3)
            ' Names the Saturday deputy from the list of deputies.
            f.MenuDegistir.DropDownItems.Cast(Of ToolStripItem).First(Function(m) m.Text = "TARIK EN").PerformClick()
            SağTıkla(f.GridNöbetciMüdYrd, 0, 3)
            ' Deletes Monday 4.3.
            f.MenuSil.PerformClick()
            f.MenuMüdYrd.Close()
            Assert.Equal({"", "TARIK EN"}, {0, 5}.Select(nöbetçi))

            f.TabControl1.SelectedTab = f.TabPage1
            Yanıtla(Sub() f.BtnKaydet.PerformClick())
            Dim sorgu = "Select * from NöbetYeritarih where yerkodu='MY'"
            Dim kayıtlı = Kayıtlar(sorgu, "tarih", "gün", "yeradı", "nöbetci")
            ' Five week 1 days (Tuesday to Saturday) plus five week 2 weekdays give 10 records.
            ' The emptied Monday is not saved.
            Assert.Equal(10, kayıtlı.Count)
            Assert.Contains("09.03.2024|CUMARTESİ|NÖBETÇİ MÜDÜR YARDIMCISI|TARIK EN", kayıtlı)
            Assert.Contains("15.03.2024|CUMA|NÖBETÇİ MÜDÜR YARDIMCISI|TARIK EN", kayıtlı)
            Assert.DoesNotContain(kayıtlı, Function(k) k.StartsWith("04.03.2024"))

            f.TabControl1.SelectedTab = f.TabPage2
            ' After Yes, every deputy record goes, along with the grid cell.
            Assert.Equal("SİLME ONAYI", Yanıtla(Sub() f.BtnSilMüdYrd.PerformClick(), DialogResult.Yes))
            Assert.Empty(Kayıtlar(sorgu, "tarih"))
            Assert.Equal("", nöbetçi(5))
        Finally
            Kapat()
        End Try
    End Sub

    <Fact>
    Public Sub EkDerseAktarmaHerÖgretmeninNöbetiniYazar()
        Dim f = Aç()
        Try
            TarihSeç(f)
            f.BtnNöbetYerlestir.PerformClick()
            SağTıkla(f.GridNöbetYerleri, 1, 3)
            ' Pins tcno 101's Monday cell before the transfer.
            f.SabitleToolStripMenuItem.PerformClick()
            f.MenuÖgrt.Close()
            ' ALİ's second row (another pay code) is written as well
            Ekle("ProgramBilgileri", "tcno", "101", "kod", "500", "nöbetgünü", "CUMA", "nöbetyeri", "2) KORİDOR", "nöbetdurumu", "DÖNERLİ", "nöbetyerkodu", "21")
            ' Writes each teacher's placement back to ProgramBilgileri.
            f.BtnEkdersAktar.PerformClick()
            Dim kayıtlı = Kayıtlar("Select * from ProgramBilgileri", "tcno", "nöbetgünü", "nöbetyeri", "nöbetdurumu", "nöbetyerkodu")
            ' Both of tcno 101's rows get the pinned Monday duty; the Friday row is overwritten.
            Assert.Equal(2, kayıtlı.Where(Function(k) k = "101|PAZARTESİ|1) BAHÇE|SABİT|11").Count())
            Assert.Contains("102|PAZARTESİ|1) BAHÇE|DÖNERLİ|12", kayıtlı)
            Assert.Contains("104|PAZARTESİ|2) KORİDOR|DÖNERLİ|21", kayıtlı)
            ' tcno 106, who had no row, gets one with empty duty fields.
            Assert.Contains("106||||", kayıtlı)
            ' Six teacher rows plus tcno 101's second row give 7.
            Assert.Equal(7, kayıtlı.Count)
            Assert.Equal("SABİT", f.GridÖgretmenler.Rows(0).Cells(5).Value)
        Finally
            Kapat()
        End Try
    End Sub
End Class
