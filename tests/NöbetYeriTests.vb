Imports System.Drawing

''' <summary>
''' Duty posts (Frm44NöbetYeriBelirleme) and the deputy duty table (Frm44NöbMüdYrd2), opened from the
''' main form's buttons and driven through their grids' events.
''' </summary>
Public Class NöbetYeriTests

    ' Staff: two teachers with saved duties (one pinned), one without a ProgramBilgileri row, one
    ' without duty, two deputies and the principal. Posts: BAHÇE has 2 slots on Monday and 1 on
    ' Tuesday to Friday; KORİDOR 1 slot on Monday to Friday.
    Private Function Hazırla() As AnaFrm2
        Dim f = Başlat(YeniDosya("nobet"))
        ' Seven staff with three kinds of role. Only the four ÖĞRETMEN and the PANSİYON MÜDÜR
        ' YARDIMCISI reach the teacher grid; the plain deputy and the principal are left out of
        ' it.
        For Each ö In {({"AHMET YILMAZ", "111", "ÖĞRETMEN"}), ({"AYŞE KAYA", "222", "ÖĞRETMEN"}), ({"MEHMET DEMİR", "333", "ÖĞRETMEN"}),
                       ({"FATMA ÇELİK", "444", "ÖĞRETMEN"}), ({"ALİ ŞAHİN", "555", "MÜDÜR YARDIMCISI"}),
                       ({"ZEYNEP ARSLAN", "666", "PANSİYON MÜDÜR YARDIMCISI"}), ({"HASAN KOÇ", "777", "OKUL MÜDÜRÜ"})}
            Ekle("Ögretmenler", "adısoyadı", ö(0), "tcno", ö(1), "görevi", ö(2))
        Next
        ' Slot codes are sıra followed by the slot number. Two slots on Monday give BAHÇE the rows
        ' 11 and 12, and row 12 is X on every day but Monday. BAHÇE has no PAZAR count and KORİDOR
        ' has no CUMARTESİ count, yet both cells show X, like an explicit 0.
        Ekle("NöbetYerleri", "sıra", "1", "yeradı", "BAHÇE", "PAZARTESİ", "2", "SALI", "1", "ÇARŞAMBA", "1", "PERŞEMBE", "1", "CUMA", "1", "CUMARTESİ", "0")
        Ekle("NöbetYerleri", "sıra", "2", "yeradı", "KORİDOR", "PAZARTESİ", "1", "SALI", "1", "ÇARŞAMBA", "1", "PERŞEMBE", "1", "CUMA", "1")
        ' The yerkodu 11 puts tcno 111 in slot row 11 under PAZARTESİ when the screen opens.
        ' DÖNERLİ leaves him free to be pinned later.
        Ekle("ProgramBilgileri", "tcno", "111", "kod", "500", "nöbetgünü", "PAZARTESİ", "nöbetyeri", "1) BAHÇE", "nöbetdurumu", "DÖNERLİ", "nöbetyerkodu", "11")
        ' SABİT paints this teacher LightCoral, both in the teacher grid and in the slot cell at
        ' 21 on Tuesday.
        Ekle("ProgramBilgileri", "tcno", "222", "kod", "500", "nöbetgünü", "SALI", "nöbetyeri", "2) KORİDOR", "nöbetdurumu", "SABİT", "nöbetyerkodu", "21")
        ' A row saying "Nöbet tutmuyor" ends up like having no row at all, as for tcno 333: a
        ' yellow line with no status.
        Ekle("ProgramBilgileri", "tcno", "444", "kod", "500", "nöbetgünü", "Nöbet tutmuyor")
        ' Both deputies get a duty day but no post. They fill the deputy screen. tcno 666 is also
        ' listed in the teacher grid, where its status shows DÖNERLİ although none is saved.
        Ekle("ProgramBilgileri", "tcno", "555", "kod", "500", "nöbetgünü", "ÇARŞAMBA")
        Ekle("ProgramBilgileri", "tcno", "666", "kod", "500", "nöbetgünü", "PERŞEMBE")
        Return f
    End Function

    Private Function NöbetYeriAç(f As AnaFrm2) As Frm44NöbetYeriBelirleme
        Return EkranıAç(Of Frm44NöbetYeriBelirleme)(f.BtnNöbetYeri)
    End Function

    Private Function MüdYrdAç(f As AnaFrm2) As Frm44NöbMüdYrd2
        Return EkranıAç(Of Frm44NöbMüdYrd2)(f.BtnMüdYrd)
    End Function

    ' nöbetgünü|nöbetyeri|nöbetdurumu|nöbetyerkodu of the teacher's saved rows.
    Private Function Kayıt(tcno As String) As List(Of String)
        ' Each saved row comes back as its four fields joined by "|". A cleared duty therefore
        ' reads "Nöbet tutmuyor|||".
        Return Kayıtlar("Select * from ProgramBilgileri where tcno='" & tcno & "'", "nöbetgünü", "nöbetyeri", "nöbetdurumu", "nöbetyerkodu")
    End Function

    ''' <summary>
    ''' Finds the slot row by the code in column 1 and the day column by its header.
    ''' </summary>
    Private Function Hücre(grid As DataGridView, kod As String, gün As String) As DataGridViewCell
        Return grid.Rows(Satır(grid, 1, kod)).Cells(Sütun(grid, gün))
    End Function

    <Fact>
    Public Sub NöbetYeri_Açılış_ÖğretmenlerYuvalarVeKayıtlıNöbetlerGelir()
        Dim f = Hazırla()
        Try
            Dim n = NöbetYeriAç(f)
            Dim ö = n.GridÖgretmenler
            ' The list follows insertion order. It has five names because tcno 555 and 777 are
            ' filtered out.
            Assert.Equal({"AHMET YILMAZ", "AYŞE KAYA", "MEHMET DEMİR", "FATMA ÇELİK", "ZEYNEP ARSLAN"},
                         ö.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells(2).Value & ""))
            ' Columns 2 to 6 hold name, duty day, post, status and slot code.
            Assert.Equal({"AYŞE KAYA", "SALI", "2) KORİDOR", "SABİT", "21"}, Enumerable.Range(2, 5).Select(Function(c) ö.Rows(1).Cells(c).Value & ""))
            Assert.Equal(Color.LightCoral, ö.Rows(1).DefaultCellStyle.BackColor)
            Assert.Equal("DÖNERLİ", ö.Rows(4).Cells(5).Value)      ' a day but no saved status
            Assert.Equal({Color.Yellow, Color.Yellow}, {ö.Rows(2).DefaultCellStyle.BackColor, ö.Rows(3).DefaultCellStyle.BackColor})
            Assert.Equal({"", ""}, {ö.Rows(2).Cells(5).Value, ö.Rows(3).Cells(5).Value})  ' no duty: no status

            Dim y = n.GridNöbetYerleri
            ' BAHÇE has two Monday slots, so it gets a second row, 12. KORİDOR has one row.
            ' Together that makes three.
            Assert.Equal({"11", "12", "21"}, y.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells(1).Value & ""))
            ' Columns 3 to 9 run Monday to Sunday. Row 12 is open only on Monday.
            Assert.Equal({"", "X", "X", "X", "X", "X", "X"}, Enumerable.Range(3, 7).Select(Function(c) y.Rows(1).Cells(c).Value & ""))
            Assert.Equal({"X", "X"}, {Hücre(y, "11", "CUMARTESİ").Value, Hücre(y, "21", "PAZAR").Value})
            Assert.Equal("AHMET YILMAZ", Hücre(y, "11", "PAZARTESİ").Value)
            Assert.Equal("AYŞE KAYA", Hücre(y, "21", "SALI").Value)
            Assert.Equal(Color.LightCoral, Hücre(y, "21", "SALI").Style.BackColor)
            ' Counts cells right of column 2 that hold neither nothing nor X. Only tcno 111 and
            ' 222 have a yerkodu, so only they are placed; tcno 666 has a day but no slot.
            Assert.Equal(2, y.Rows.Cast(Of DataGridViewRow).SelectMany(Function(r) r.Cells.Cast(Of DataGridViewCell)).Count(Function(c) c.ColumnIndex > 2 AndAlso c.Value & "" <> "" AndAlso c.Value & "" <> "X"))
            Assert.StartsWith("1. ", n.Label1.Text)
        Finally
            Kapat()
        End Try
    End Sub

    <Fact>
    Public Sub NöbetYeri_ÇiftTıklama_ÖğretmeniTaşırSilerVeKaydeder()
        Dim f = Hazırla()
        Try
            Dim n = NöbetYeriAç(f)
            Dim y = n.GridNöbetYerleri
            ' Clicking the name cell chooses the teacher that the next double click on a slot will
            ' place.
            Tıkla(n.GridÖgretmenler, 0, 2)                          ' AHMET YILMAZ, at 11 on Monday
            ÇiftTıkla(y, Satır(y, 1, "12"), Sütun(y, "PAZARTESİ"))  ' moved to the second slot
            ' A teacher holds one cell at a time, so the move empties the old cell.
            Assert.Equal("", Hücre(y, "11", "PAZARTESİ").Value)
            Assert.Equal("AHMET YILMAZ", Hücre(y, "12", "PAZARTESİ").Value)
            ' Only the yerkodu changes, from 11 to 12; day, post and status are kept.
            Assert.Equal({"PAZARTESİ|1) BAHÇE|DÖNERLİ|12"}, Kayıt("111"))

            ÇiftTıkla(y, Satır(y, 1, "12"), Sütun(y, "PAZARTESİ"))  ' removed
            ' Double-clicking the cell the selected teacher already holds removes the teacher
            ' instead of placing again.
            Assert.Equal("", Hücre(y, "12", "PAZARTESİ").Value)
            Assert.Equal("Nöbet tutmuyor", n.GridÖgretmenler.Rows(0).Cells(3).Value)
            ' Removal writes "Nöbet tutmuyor" as the day and clears post, status and code.
            Assert.Equal({"Nöbet tutmuyor|||"}, Kayıt("111"))
        Finally
            Kapat()
        End Try
    End Sub

    <Fact>
    Public Sub NöbetYeri_KaydıOlmayanÖğretmenYerleşinceProgramBilgileriSatırıAçılır()
        Dim f = Hazırla()
        Try
            Dim n = NöbetYeriAç(f)
            Dim y = n.GridNöbetYerleri
            Tıkla(n.GridÖgretmenler, 2, 2)                          ' MEHMET DEMİR, no row
            ÇiftTıkla(y, Satır(y, 1, "11"), Sütun(y, "CUMA"))
            Assert.Equal("MEHMET DEMİR", Hücre(y, "11", "CUMA").Value)
            ' A new placement is saved as DÖNERLİ.
            Assert.Equal({"CUMA|1) BAHÇE|DÖNERLİ|11"}, Kayıt("333"))
            Dim r As New ADODB.Recordset
            r.Open("Select * from ProgramBilgileri where tcno='333'", ptjModul.conn, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)
            ' Placing a teacher who had no row creates one with kod 500 and YOK in both guidance
            ' fields.
            Assert.Equal({"500", "YOK", "YOK"}, {r.Fields("kod").Value, r.Fields("rehberlikvar").Value, r.Fields("kulüpvar").Value})
            r.Close()
        Finally
            Kapat()
        End Try
    End Sub

    <Fact>
    Public Sub NöbetYeri_KapalıYuvaUyarıylaReddedilir()
        Dim f = Hazırla()
        Try
            Dim n = NöbetYeriAç(f)
            Dim y = n.GridNöbetYerleri
            Tıkla(n.GridÖgretmenler, 2, 2)                          ' MEHMET DEMİR
            ' Slot 12 is X on Tuesday, so the drop is refused with a single UYARI box.
            Dim kutular = Uyarılar(Sub() ÇiftTıkla(y, Satır(y, 1, "12"), Sütun(y, "SALI")))
            Assert.Equal({"UYARI"}, kutular)
            Assert.Equal("X", Hücre(y, "12", "SALI").Value)
            ' Column 4 is the post. It stays empty, as do the saved fields below.
            Assert.Equal("", n.GridÖgretmenler.Rows(2).Cells(4).Value & "")
            Assert.Equal({"Nöbet tutmuyor|||"}, Kayıt("333"))
        Finally
            Kapat()
        End Try
    End Sub

    <Fact>
    Public Sub NöbetYeri_SağTıklamaTıklananHücredekiÖğretmeniSabitlerVeSerbestBırakır()
        Dim f = Hazırla()
        Try
            Dim n = NöbetYeriAç(f)
            Dim y = n.GridNöbetYerleri
            ' The current cell belongs to another teacher, so the menu must act on the
            ' right-clicked cell, not the current one.
            Tıkla(y, Satır(y, 1, "21"), Sütun(y, "SALI"))            ' AYŞE KAYA is current
            SağTıkla(y, Satır(y, 1, "11"), Sütun(y, "PAZARTESİ"))    ' right click on AHMET YILMAZ
            ' The label shows the status of the teacher in the right-clicked cell.
            Assert.Equal("DÖNERLİ", n.LBLsecilenDurum.Text)
            ' For a DÖNERLİ teacher only the pin item is offered, and for a SABİT one only the
            ' unpin item.
            Assert.True(n.SabitleToolStripMenuItem.Available)
            Assert.False(n.SabitiKaldirToolStripMenuItem.Available)
            n.SabitleToolStripMenuItem.PerformClick()
            n.ContextMenuStrip1.Close()
            Assert.Equal(Color.LightCoral, Hücre(y, "11", "PAZARTESİ").Style.BackColor)
            Assert.Equal({"PAZARTESİ|1) BAHÇE|SABİT|11"}, Kayıt("111"))
            ' Pinning one teacher leaves the other teacher's saved row as it was.
            Assert.Equal({"SALI|2) KORİDOR|SABİT|21"}, Kayıt("222"))

            y.CurrentCell = Hücre(y, "12", "SALI")                   ' an X cell is current
            SağTıkla(y, Satır(y, 1, "21"), Sütun(y, "SALI"))         ' right click on AYŞE KAYA
            Assert.True(n.SabitiKaldirToolStripMenuItem.Available)
            Assert.False(n.SabitleToolStripMenuItem.Available)
            n.SabitiKaldirToolStripMenuItem.PerformClick()
            n.ContextMenuStrip1.Close()
            Assert.Equal({"SALI|2) KORİDOR|DÖNERLİ|21"}, Kayıt("222"))
            ' Unpinning updates both the database and the teacher grid.
            Assert.Equal("DÖNERLİ", n.GridÖgretmenler.Rows(1).Cells(5).Value)
        Finally
            Kapat()
        End Try
    End Sub

    <Fact>
    Public Sub NöbetYeri_SeçilenÖğretmeninKoduGörünürTaşınanSabitinEskiHücresiSabitGörünmez()
        Dim f = Hazırla()
        Try
            Dim n = NöbetYeriAç(f)
            Dim y = n.GridNöbetYerleri
            Tıkla(n.GridÖgretmenler, 1, 2)                          ' AYŞE KAYA, pinned at 21 on Tuesday
            ' Selecting a teacher shows the saved slot code.
            Assert.Equal("21", n.LBLsecilenYerKodu.Text)
            ÇiftTıkla(y, Satır(y, 1, "21"), Sütun(y, "CUMA"))
            ' Moving a pinned teacher keeps the code 21 but saves the new Friday cell as DÖNERLİ.
            Assert.Equal({"CUMA|2) KORİDOR|DÖNERLİ|21"}, Kayıt("222"))
            Tıkla(n.GridÖgretmenler, 2, 2)                          ' MEHMET DEMİR into her old cell
            ÇiftTıkla(y, Satır(y, 1, "21"), Sütun(y, "SALI"))
            SağTıkla(y, Satır(y, 1, "21"), Sütun(y, "SALI"))
            ' The next occupant of the old Tuesday cell is offered Sabitle, so the old cell does
            ' not keep the pinned look.
            Assert.True(n.SabitleToolStripMenuItem.Available)
            n.ContextMenuStrip1.Close()
        Finally
            Kapat()
        End Try
    End Sub

    <Fact>
    Public Sub MüdYrd_Açılış_YardımcılarGünlerineYerleşirKayıtlıTabloÜsteGelir()
        Dim f = Hazırla()
        Try
            ' A saved row 2 that has only a Friday entry.
            Ekle("NöbetYerleriMüdYrd", "sıra", "2", "nöbetci", "2. NÖBETCİ MÜDÜR YARDIMCISI", "CUMA", "ALİ ŞAHİN")
            Dim m = MüdYrdAç(f)
            ' The grid lists the two deputies with their duty days and leaves out the principal.
            Assert.Equal({"ALİ ŞAHİN|ÇARŞAMBA", "ZEYNEP ARSLAN|PERŞEMBE"},
                         m.GridMüdYrd.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells(2).Value & "|" & r.Cells(3).Value))
            Dim t = m.GridNöbetTablo
            Assert.Equal({"1. NÖBETCİ MÜDÜR YARDIMCISI", "2. NÖBETCİ MÜDÜR YARDIMCISI"}, t.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells(1).Value & ""))
            ' Row 1 is built from each deputy's duty day.
            Assert.Equal({"ALİ ŞAHİN", "ZEYNEP ARSLAN"}, {t.Rows(0).Cells(Sütun(t, "ÇARŞAMBA")).Value, t.Rows(0).Cells(Sütun(t, "PERŞEMBE")).Value})
            ' Columns 2 to 8 run Monday to Sunday. The saved row 2 shows its Friday name as
            ' stored.
            Assert.Equal({"", "", "", "", "ALİ ŞAHİN", "", ""}, Enumerable.Range(2, 7).Select(Function(c) t.Rows(1).Cells(c).Value & ""))
        Finally
            Kapat()
        End Try
    End Sub

    <Fact>
    Public Sub MüdYrd_ÇiftTıklama_YardımcıyıGüneKoyarSilerVeTabloyuKaydeder()
        Dim f = Hazırla()
        Try
            Dim m = MüdYrdAç(f)
            Dim t = m.GridNöbetTablo
            Tıkla(m.GridMüdYrd, 1, 2)                               ' ZEYNEP ARSLAN
            ÇiftTıkla(t, 1, Sütun(t, "PAZARTESİ"))
            Assert.Equal("ZEYNEP ARSLAN", t.Rows(1).Cells(Sütun(t, "PAZARTESİ")).Value)
            ' A single placement saves both table rows, including the opening's Wednesday entry in
            ' row 1.
            Assert.Equal({"", "ZEYNEP ARSLAN"}, Değerler("NöbetYerleriMüdYrd", "PAZARTESİ"))
            Assert.Equal({"ALİ ŞAHİN", ""}, Değerler("NöbetYerleriMüdYrd", "ÇARŞAMBA"))

            ÇiftTıkla(t, 0, Sütun(t, "ÇARŞAMBA"))                    ' ALİ ŞAHİN removed
            ' Double-clicking a filled cell empties it.
            Assert.Equal("", t.Rows(0).Cells(Sütun(t, "ÇARŞAMBA")).Value)
            Assert.Equal({"", ""}, Değerler("NöbetYerleriMüdYrd", "ÇARŞAMBA"))
            ' Both rows stay saved with their labels even when a day is emptied.
            Assert.Equal({"1. NÖBETCİ MÜDÜR YARDIMCISI", "2. NÖBETCİ MÜDÜR YARDIMCISI"}, Değerler("NöbetYerleriMüdYrd", "nöbetci"))
        Finally
            Kapat()
        End Try
    End Sub

    <Fact>
    Public Sub MüdYrd_AynıGüneİkinciKezKonamaz()
        Dim f = Hazırla()
        Try
            Dim m = MüdYrdAç(f)
            Dim t = m.GridNöbetTablo
            Tıkla(m.GridMüdYrd, 0, 2)                               ' ALİ ŞAHİN, already on Wednesday
            ' The same deputy cannot be placed twice on one day, even in a different row.
            Dim kutular = Uyarılar(Sub() ÇiftTıkla(t, 1, Sütun(t, "ÇARŞAMBA")))
            Assert.Equal({"UYARI"}, kutular)
            Assert.Equal("", t.Rows(1).Cells(Sütun(t, "ÇARŞAMBA")).Value & "")
            ' The refused drop saves nothing at all, so the table stays empty.
            Assert.Empty(Değerler("NöbetYerleriMüdYrd", "nöbetci"))
        Finally
            Kapat()
        End Try
    End Sub
End Class
