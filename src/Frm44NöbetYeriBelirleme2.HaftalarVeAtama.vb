' Splits the date range chosen in the two date pickers into Monday–Sunday weeks, shows up to six
' of them on radio buttons and labels, and fills the duty-place grid with the selected week's
' dates and with names from the NöbetYeritarih table. It also rebuilds the deputy-principal grid
' over full weeks. The teacher grid and the places grid are linked: a click in one selects the
' matching teacher in the other, and a double-click assigns or removes a teacher and rewrites that
' teacher's row. The Nbt* fields hold the current teacher selection; clicks write them and the
' double-click handler reads them. After a date change the order is: count days, build the weeks,
' re-check week 1 to reload its grid, then build and fill the deputy-principal grid.
Partial Public Class Frm44NöbetYeriBelirleme2
    Inherits System.Windows.Forms.Form

    '********************* NÖBET YERİ BELİRLEME **********************
    '---------------------------------------------------------------------------------------
    Dim NbtÖgrt As String
    ''' <summary>
    ''' Together with NbtÖgrt, these hold the selected teacher's day, place, status and place code,
    ''' copied from columns 3–6 of GridÖgretmenler or from a places-grid cell.
    ''' </summary>
    Dim NbtGünü As String
    Dim NbtYeri As String
    Dim NbtDrum As String
    Dim NbtYerKodu As String
    ''' <summary>
    ''' Only ever reset to 0 by HaftaYükle.
    ''' </summary>
    Dim TBindex As Long
    ''' <summary>
    ''' Set by HaftaTarihAlÖgrt; HaftaTarihAlMüdYrd declares a local of the same name, which hides
    ''' this field there.
    ''' </summary>
    Dim HaftaAdi As String

    ''' <summary>
    ''' The fields are cleared first, so a TC number with no ProgramBilgileri record leaves all four
    ''' empty.
    ''' </summary>
    Public Sub NöbetGünüAl(TcNox As String)
        NbtGünü = "" : NbtYeri = "" : NbtDrum = "" : NbtYerKodu = ""
        rs0 = New ADODB.Recordset
        Dim Sql$
        ' Single quotes are doubled so the value stays inside the SQL string literal.
        Sql = "Select * from ProgramBilgileri where tcno='" & Replace(TcNox, "'", "''") & "'"
        rs0.Open(Sql, conn, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)
        If Not rs0.EOF Then
            rs0.MoveFirst()
            Do While Not rs0.EOF
                NbtGünü = rs0.Fields("nöbetgünü").Value & ""
                NbtYeri = rs0.Fields("nöbetyeri").Value & ""
                NbtDrum = rs0.Fields("nöbetdurumu").Value & ""
                NbtYerKodu = rs0.Fields("nöbetyerkodu").Value & ""
                ' Leaves after the first record, so only the first match is used even when several
                ' rows share the TC number.
                Exit Do
            Loop
        End If
        rs0.Close()
        rs0 = Nothing
    End Sub
    ''' <summary>
    ''' Walks day by day from the start date to the end date and closes a week on each Sunday (GünNo
    ''' 7) or on the end date. For example, a start on a Wednesday and an end on the following
    ''' week's Tuesday gives week 1 = Wednesday–Sunday and week 2 = Monday–Tuesday.
    ''' </summary>
    Public Sub HaftaYükle()
        '---------------------------------------------
        Dim xXtarih2 As Date
        Dim xtarih3 As Date
        Dim xtarih4 As Date
        TBindex = 0
        ' Disables and blanks all six weeks so none from a previous range stay visible.
        RBTNenbFalse()

        xtarih3 = DTbaşTarih.Value
        xtarih4 = DTsonTarih.Value
        xXtarih2 = Convert.ToDateTime(DTbaşTarih.Value)

        ' Passing the value through a dd.MM.yyyy string keeps only the date part, which the
        ' equality check against DTsonTarih.Value.Date relies on.
        xXtarih2 = Format(xXtarih2, "dd.MM.yyyy")
        ' Weekday with 2 numbers Monday as 1 and Sunday as 7.
        GünNo = Weekday(xXtarih2, 2)
        ' The first week starts at the start date itself, not at its Monday, so a partial first
        ' week is shown as it is.
        xtarih3 = xXtarih2
        Dim haftano As Integer
        haftano = 1


Dongu0:
        ' The end date always closes the current week, even when it is not a Sunday.
        If xXtarih2 = DTsonTarih.Value.Date Then GoTo Dongu1
        If GünNo = 1 Then xtarih3 = xXtarih2
        ' Any day that is neither Sunday nor the end date just advances to the next day.
        If GünNo <> 7 Then GoTo Dongu2
Dongu1:
        If GünNo = 1 Then xtarih3 = xXtarih2

        xtarih4 = xXtarih2
        ' Only six weeks have controls; a seventh or later week is counted but not displayed.
        Select Case haftano
            Case 1
                RBTNhafta1.Enabled = True
                LBLhafta1.Text = xtarih3 & vbCrLf & xtarih4
            Case 2
                RBTNhafta2.Enabled = True
                LBLhafta2.Text = xtarih3 & vbCrLf & xtarih4
            Case 3
                RBTNhafta3.Enabled = True
                LBLhafta3.Text = xtarih3 & vbCrLf & xtarih4
            Case 4
                RBTNhafta4.Enabled = True
                LBLhafta4.Text = xtarih3 & vbCrLf & xtarih4
            Case 5
                RBTNhafta5.Enabled = True
                LBLhafta5.Text = xtarih3 & vbCrLf & xtarih4
            Case 6
                RBTNhafta6.Enabled = True
                LBLhafta6.Text = xtarih3 & vbCrLf & xtarih4
        End Select

        Dim xGünSayısı As Integer
        xGünSayısı = DateDiff("d", DateValue(xtarih3), DateValue(xtarih4), FirstDayOfWeek.Sunday) + 1
        haftano = haftano + 1

        ' Stops once the closed week ended on the end date; if the time parts differ, the check at
        ' Dongu2 ends the loop a step later.
        If xXtarih2 = Convert.ToDateTime(DTsonTarih.Value) Then Exit Sub
Dongu2:
        xXtarih2 = DateAdd("d", 1, xXtarih2)
        ' Also ends the walk at once when the start date is after the end date, so no week is
        ' enabled.
        If xXtarih2 > Convert.ToDateTime(DTsonTarih.Value) Then Exit Sub
        xXtarih2 = Format(xXtarih2, "dd.MM.yyyy")
        GünNo = Weekday(xXtarih2, 2)
        GoTo Dongu0
    End Sub
    ''' <summary>
    ''' Counts both ends of the range, so equal dates give 1 day.
    ''' </summary>
    Public Sub GünHesapla()
        Dim bst As Date = DTbaşTarih.Value
        Dim bts As Date = DTsonTarih.Value

        Dim GünSayısı As Integer = DateDiff(DateInterval.Day, bst, bts, FirstDayOfWeek.Sunday) + 1
        ' The week count is by 7-day blocks, not calendar weeks: Wednesday to the next Tuesday is
        ' 7 days and 1 here, while HaftaYükle shows 2 weeks.
        Dim HaftaSayısı As Integer = Math.Ceiling(GünSayısı / 7)

        LBLhaftaSayısı.Text = HaftaSayısı
        LBLgünsay.Text = GünSayısı

        If GünSayısı >= 5 Then

        End If
    End Sub
    ''' <summary>
    ''' Every week control is disabled with its label emptied, so only weeks that HaftaYükle enables
    ''' again can be chosen.
    ''' </summary>
    Public Sub RBTNenbFalse()
        RBTNhafta1.Enabled = False
        RBTNhafta2.Enabled = False
        RBTNhafta3.Enabled = False
        RBTNhafta4.Enabled = False
        RBTNhafta5.Enabled = False
        RBTNhafta6.Enabled = False
        LBLhafta1.Text = ""
        LBLhafta2.Text = ""
        LBLhafta3.Text = ""
        LBLhafta4.Text = ""
        LBLhafta5.Text = ""
        LBLhafta6.Text = ""
    End Sub
    ''' <summary>
    ''' Rebuilds the weeks and both grids whenever the start date changes.
    ''' </summary>
    Private Sub DTbaşTarih_ValueChanged(sender As Object, e As EventArgs) Handles DTbaşTarih.ValueChanged
        GünHesapla()
        HaftaYükle()
        ' Setting False then True makes RBTNhafta1 raise CheckedChanged even when it was already
        ' checked, so week 1 is reloaded into the places grid.
        RBTNhafta1.Checked = False
        RBTNhafta1.Checked = True
        '---------------------------------------------------------------------
        HaftaTarihAlMüdYrd(DTbaşTarih.Value.ToShortDateString(), DTsonTarih.Value.ToShortDateString())
        TabloMüdYrdAl()
    End Sub
    ''' <summary>
    ''' Same sequence as the start-date handler, so both pickers leave the form in the same state.
    ''' </summary>
    Private Sub DTsonTarih_ValueChanged(sender As Object, e As EventArgs) Handles DTsonTarih.ValueChanged
        GünHesapla()
        HaftaYükle()
        RBTNhafta1.Checked = False
        RBTNhafta1.Checked = True
        '---------------------------------------------------------------------
        HaftaTarihAlMüdYrd(DTbaşTarih.Value.ToShortDateString(), DTsonTarih.Value.ToShortDateString())
        TabloMüdYrdAl()
    End Sub
    ''' <summary>
    ''' Row 0 holds the dates and columns 0–2 describe the place, so only cells from row 1 and
    ''' column 3 are cleared; cells marked x or X are closed places and are kept.
    ''' </summary>
    Public Sub TabloNöbetTemizle()
        With GridNöbetYerleri
            For R = 1 To .Rows.Count - 1
                For C = 3 To .ColumnCount - 1
                    '===============================================
                    If .Rows(R).Cells(C).Value = "x" Or .Rows(R).Cells(C).Value = "X" Then Continue For
                    '===============================================
                    .Rows(R).Cells(C).Value = ""
                Next
            Next
        End With
    End Sub
    ''' <summary>
    ''' Clearing first means a cell with no stored record ends up blank instead of keeping an older
    ''' week's name.
    ''' </summary>
    Public Sub TabloNöbetçiAl()
        TabloNöbetTemizle()

        With GridNöbetYerleri
            For R = 1 To .Rows.Count - 1
                For C = 3 To .ColumnCount - 1
                    '===============================================
                    If .Rows(R).Cells(C).Value = "x" Or .Rows(R).Cells(C).Value = "X" Then Continue For
                    '===============================================
                    .Rows(R).Cells(C).Value = NöbetciÖgretmen(.Rows(0).Cells(C).Value, .Rows(R).Cells(1).Value)
                Next
            Next
        End With
    End Sub
    ''' <summary>
    ''' Each row's date text from column 1 is looked up with the fixed place code "MY", and the name
    ''' goes into column 3.
    ''' </summary>
    Public Sub TabloMüdYrdAl()

        With GridNöbetciMüdYrd
            For R = 0 To .Rows.Count - 1
                .Rows(R).Cells(3).Value = NöbetciÖgretmen(.Rows(R).Cells(1).Value, "MY")
            Next
        End With
    End Sub
    ''' <summary>
    ''' Returns the nöbetci value of the last matching record, or "" when none matches; the date is
    ''' compared as text, so it must be written the way the grids write it (ToShortDateString).
    ''' </summary>
    Public Function NöbetciÖgretmen(ByVal xNbtTarihi As String, xNbtKodu As String) As String
        Dim Ogrtismi As String = ""
        Dim Sql As String
        Sql = "Select * from NöbetYeritarih where tarih='" & Replace(xNbtTarihi, "'", "''") & "' and yerkodu='" & Replace(xNbtKodu, "'", "''") & "'"
        rs1 = New ADODB.Recordset
        rs1.Open(Sql, conn, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)
        If Not rs1.EOF Then
            rs1.MoveFirst()
            While Not rs1.EOF
                Ogrtismi = rs1.Fields("nöbetci").Value & ""
                rs1.MoveNext()
            End While
        End If
        rs1.Close()
        rs1 = Nothing
        Return Ogrtismi
    End Function
    ''' <summary>
    ''' Rewinds the start date to its Monday and adds one row per day until the date is past the end
    ''' date and back on a Monday, so only whole weeks appear. Wednesday to the next Tuesday gives
    ''' 14 rows, Monday to Sunday twice.
    ''' </summary>
    Public Sub HaftaTarihAlMüdYrd(xilkTRH As String, xSonTRH As String)
        '-----------------------------------------------------
        Dim HaftaAdi As String
        '----------------------------------------------------------

        With GridNöbetciMüdYrd
            ' Rows are cleared before the guards, so an early exit still leaves the grid empty.
            .Rows.Clear()
            If .ColumnCount <= 0 Then Exit Sub
            If xilkTRH = "" Then Exit Sub

            Dim xGünSatırı As Integer
            'xGridGünAdları
            Dim Tarih As Date = Convert.ToDateTime(xilkTRH)
            ' With FirstDayOfWeek.Monday, Weekday is 1 only on Monday, so this steps back to that
            ' week's Monday.
            Do While Weekday(Tarih, FirstDayOfWeek.Monday) > 1
                Tarih = DateAdd("d", -1, Tarih)
            Loop

            HaftaAdi = ""

Dongu0:      'xGridGünAdları
            ' The first cell gets a 1-based row number, one more than the current row count.
            xGünSatırı = .Rows.Count + 1
            .Rows.Add(xGünSatırı.ToString())
            .Rows(xGünSatırı - 1).Cells(1).Value = Tarih.ToShortDateString()
            .Rows(xGünSatırı - 1).Cells(2).Value = GünAdıAlUzun(Tarih)

            Tarih = DateAdd("d", 1, Tarih)
            '___________________________________________________
            If Tarih <= CDate(xSonTRH) Then GoTo Dongu0
            ' Keeps adding days after the end date until a Monday is reached, so the last week is
            ' completed through Sunday.
            If Weekday(Tarih, FirstDayOfWeek.Monday) > 1 Then GoTo Dongu0
            '___________________________________________________
        End With

    End Sub
    ''' <summary>
    ''' Stores the week name in HaftaAdi, rewinds the given date to its Monday and writes
    ''' consecutive dates into row 0 from column 3 on, one day per column, so a partial first week
    ''' still shows from its Monday.
    ''' </summary>
    Public Sub HaftaTarihAlÖgrt(ByVal xHaftaAdi As String, ilkTRH As String)
        '-----------------------------------------------------
        '   ilkTRH --------------   sonTRH       yazılıyor
        '-----------------------------------------------------
        Dim ilk As String
        Dim GünAdı As String
        '----------------------------------------------------------
        If ilkTRH = "" Then Exit Sub
        Dim HaftadaDolu As Boolean = False
        HaftaAdi = xHaftaAdi
        With GridNöbetYerleri       'NöbetYerleri
            If .Rows.Count <= 0 Then Exit Sub
            ilk = ilkTRH
            Dim Tarih As Date = Convert.ToDateTime(ilkTRH)
            Do While Weekday(Tarih, FirstDayOfWeek.Monday) > 1
                Tarih = DateAdd("d", -1, Tarih)
            Loop
            GünAdı = GünAdıAlUzun(Tarih)
            'ÇERÇEVE OLUŞTUR : Tarih 6
            For Sütun = 3 To .ColumnCount - 1           'sütunsayısı olsun
                .Rows(0).Cells(Sütun).Value = Tarih.ToShortDateString()
                Dim ENTtarih As Integer = DateDiff("d", DateValue(DTbaşTarih.Value), DateValue(Tarih), FirstDayOfWeek.Sunday) + 1
                Dim SONtarih As Integer = DateDiff("d", DateValue(DTsonTarih.Value), DateValue(Tarih), FirstDayOfWeek.Sunday)

                Tarih = DateAdd("d", 1, Tarih)
            Next
            'ÇERÇEVE OLUŞTUR : Tarih 6
        End With
    End Sub
    ''' <summary>
    ''' These handlers do not test Checked, so they run on both check and uncheck. Each takes the
    ''' first 10 characters of its label, which is the week's start date when the date text is 10
    ''' characters long.
    ''' </summary>
    Private Sub RBTNhafta1_CheckedChanged(sender As Object, e As EventArgs) Handles RBTNhafta1.CheckedChanged
        HaftaTarihAlÖgrt(RBTNhafta1.Text, Mid(LBLhafta1.Text, 1, 10))
        TabloNöbetçiAl()
    End Sub
    Private Sub RBTNhafta2_CheckedChanged(sender As Object, e As EventArgs) Handles RBTNhafta2.CheckedChanged
        HaftaTarihAlÖgrt(RBTNhafta2.Text, Mid(LBLhafta2.Text, 1, 10))
        TabloNöbetçiAl()
    End Sub
    Private Sub RBTNhafta3_CheckedChanged(sender As Object, e As EventArgs) Handles RBTNhafta3.CheckedChanged
        HaftaTarihAlÖgrt(RBTNhafta3.Text, Mid(LBLhafta3.Text, 1, 10))
        TabloNöbetçiAl()
    End Sub
    Private Sub RBTNhafta4_CheckedChanged(sender As Object, e As EventArgs) Handles RBTNhafta4.CheckedChanged
        HaftaTarihAlÖgrt(RBTNhafta4.Text, Mid(LBLhafta4.Text, 1, 10))
        TabloNöbetçiAl()
    End Sub
    Private Sub RBTNhafta5_CheckedChanged(sender As Object, e As EventArgs) Handles RBTNhafta5.CheckedChanged
        HaftaTarihAlÖgrt(RBTNhafta5.Text, Mid(LBLhafta5.Text, 1, 10))
        TabloNöbetçiAl()
    End Sub
    Private Sub RBTNhafta6_CheckedChanged(sender As Object, e As EventArgs) Handles RBTNhafta6.CheckedChanged
        HaftaTarihAlÖgrt(RBTNhafta6.Text, Mid(LBLhafta6.Text, 1, 10))
        TabloNöbetçiAl()
    End Sub
    ''' <summary>
    ''' Fills the open cells from the teacher grid in memory instead of from the database.
    ''' </summary>
    Private Sub BtnNöbetYerlestir_Click(sender As Object, e As EventArgs) Handles BtnNöbetYerlestir.Click
        Dim xNbtKodu As String
        Dim xNbtGünü As String
        With GridNöbetYerleri
            For R = 1 To .Rows.Count - 1
                For C = 3 To .ColumnCount - 1
                    xNbtKodu = .Rows(R).Cells(1).Value
                    ' The column header is matched against a teacher's duty day, and the row's
                    ' column 1 against the place code.
                    xNbtGünü = .Columns(C).HeaderText
                    '========================================================
                    If .Rows(R).Cells(C).Value = "x" Or .Rows(R).Cells(C).Value = "X" Then Continue For
                    '========================================================
                    .Rows(R).Cells(C).Value = NöbetçiÖgretmenAl(xNbtGünü, xNbtKodu)
                Next
            Next
        End With
    End Sub
    ''' <summary>
    ''' Returns the name (column 2) of the first teacher whose day (column 3) and place code (column
    ''' 6) both match, or "" when none does; a second teacher with the same day and code is never
    ''' placed.
    ''' </summary>
    Public Function NöbetçiÖgretmenAl(xNbtGünü As String, xNbtKodu As String) As String

        Dim AdıSoyadı As String = ""
        With GridÖgretmenler
            For i As Integer = 0 To .Rows.Count - 1
                If .Rows(i).Cells(3).Value = xNbtGünü And .Rows(i).Cells(6).Value = xNbtKodu Then
                    AdıSoyadı = .Rows(i).Cells(2).Value
                    Exit For
                End If
            Next
        End With
        Return AdıSoyadı
    End Function
    Private Sub GridÖgretmenler_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles GridÖgretmenler.CellContentClick

    End Sub
    ''' <summary>
    ''' Loads the clicked teacher into the Nbt* fields and moves the places grid's focus to a cell
    ''' holding that name.
    ''' </summary>
    Private Sub GridÖgretmenler_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles GridÖgretmenler.CellClick
        With GridÖgretmenler
            NbtÖgrt = .Rows(.CurrentCell.RowIndex).Cells(2).Value
            NbtGünü = .Rows(.CurrentCell.RowIndex).Cells(3).Value
            NbtYeri = .Rows(.CurrentCell.RowIndex).Cells(4).Value
            NbtDrum = .Rows(.CurrentCell.RowIndex).Cells(5).Value
            NbtYerKodu = .Rows(.CurrentCell.RowIndex).Cells(6).Value

            TabloÖgretmenSec(NbtÖgrt)
        End With

    End Sub
    ''' <summary>
    ''' There is no early exit, so the last matching cell, scanning row by row, becomes current.
    ''' </summary>
    Public Sub TabloÖgretmenSec(ÖgrtAd As String)
        With GridNöbetYerleri
            For R = 1 To .Rows.Count - 1
                For C = 3 To .ColumnCount - 1
                    If .Rows(R).Cells(C).Value = ÖgrtAd Then .CurrentCell = .Rows(R).Cells(C)
                Next
            Next
        End With
    End Sub
    ''' <summary>
    ''' Columns 0–2 are place details and are ignored; a filled cell selects that teacher in the
    ''' teacher grid.
    ''' </summary>
    Private Sub GridNöbetYerleri_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles GridNöbetYerleri.CellClick
        With GridNöbetYerleri
            If .CurrentCell.ColumnIndex <= 2 Then Exit Sub
            If .Rows(.CurrentCell.RowIndex).Cells(.CurrentCell.ColumnIndex).Value = "X" Then Exit Sub
            If .Rows(.CurrentCell.RowIndex).Cells(.CurrentCell.ColumnIndex).Value <> "" Then
                NbtÖgrt = .Rows(.CurrentCell.RowIndex).Cells(.CurrentCell.ColumnIndex).Value

                ÖgretmenSec(NbtÖgrt)
            End If

        End With
    End Sub
    ''' <summary>
    ''' Selects the first row with the name and copies its columns 2–6 into the Nbt* fields, as the
    ''' teacher-grid click does.
    ''' </summary>
    Public Sub ÖgretmenSec(ÖgrtAd As String)

        With GridÖgretmenler
            For R = 0 To .Rows.Count - 1
                If .Rows(R).Cells(2).Value = ÖgrtAd Then
                    .CurrentCell = .Rows(R).Cells(2)
                    NbtÖgrt = .Rows(.CurrentCell.RowIndex).Cells(2).Value
                    NbtGünü = .Rows(.CurrentCell.RowIndex).Cells(3).Value
                    NbtYeri = .Rows(.CurrentCell.RowIndex).Cells(4).Value
                    NbtDrum = .Rows(.CurrentCell.RowIndex).Cells(5).Value
                    NbtYerKodu = .Rows(.CurrentCell.RowIndex).Cells(6).Value
                    Exit For
                End If
            Next
        End With
    End Sub
    ''' <summary>
    ''' An empty cell receives the selected teacher (status DÖNERLİ, day from the header, code and
    ''' place from columns 1 and 2), an x cell gives a warning, and a filled cell frees its teacher.
    ''' Row 0 holds dates and is skipped.
    ''' </summary>
    Private Sub GridNöbetYerleri_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles GridNöbetYerleri.CellDoubleClick

        With GridNöbetYerleri
            If .CurrentCell.ColumnIndex <= 2 Then Exit Sub
            If .CurrentCell.RowIndex <= 0 Then Exit Sub
            If .Rows(.CurrentCell.RowIndex).Cells(.CurrentCell.ColumnIndex).Value = "" Then
                '----------------------------------
                TabloÖgrtSil(NbtÖgrt)
                .Rows(.CurrentCell.RowIndex).Cells(.CurrentCell.ColumnIndex).Value = NbtÖgrt
                NbtÖgrt = .Rows(.CurrentCell.RowIndex).Cells(.CurrentCell.ColumnIndex).Value
                NbtGünü = .Columns(.CurrentCell.ColumnIndex).HeaderText
                NbtYerKodu = .Rows(.CurrentCell.RowIndex).Cells(1).Value
                NbtDrum = "DÖNERLİ"
                NbtYeri = .Rows(.CurrentCell.RowIndex).Cells(2).Value
                '----------------------------------
                ÖgretmenNöbetDegistir(NbtÖgrt, NbtGünü, NbtYeri, NbtDrum, NbtYerKodu)
            ElseIf .Rows(.CurrentCell.RowIndex).Cells(.CurrentCell.ColumnIndex).Value = "X" Or .Rows(.CurrentCell.RowIndex).Cells(.CurrentCell.ColumnIndex).Value = "x" Then
                MsgBox("Kapalı bölge. Nöbet yerleri bölümünden nöbet yerinin nöbetçi sayısını arttırın.", MsgBoxStyle.Critical, "UYARI")
            Else

                ' These fields are set from the cell being freed, but the teacher row below is
                ' cleared with empty values.
                NbtÖgrt = .Rows(.CurrentCell.RowIndex).Cells(.CurrentCell.ColumnIndex).Value
                NbtGünü = .Columns(.CurrentCell.ColumnIndex).HeaderText
                NbtYerKodu = .Rows(.CurrentCell.RowIndex).Cells(1).Value
                NbtDrum = "DÖNERLİ"
                NbtYeri = .Rows(.CurrentCell.RowIndex).Cells(2).Value

                ÖgretmenNöbetDegistir(NbtÖgrt, "", "", "", "")

                .Rows(.CurrentCell.RowIndex).Cells(.CurrentCell.ColumnIndex).Value = ""
            End If

        End With
    End Sub
    ''' <summary>
    ''' Scans column by column and clears only the first cell holding the name.
    ''' </summary>
    Public Sub TabloÖgrtSil(ÖgrtAd As String)
        With GridNöbetYerleri
            For C = 3 To .ColumnCount - 1
                For R = 1 To .Rows.Count - 1
                    If .Rows(R).Cells(C).Value = ÖgrtAd Then
                        .Rows(R).Cells(C).Value = ""
                        Exit Sub
                    End If
                Next
            Next
        End With
    End Sub
    ''' <summary>
    ''' Rewrites every row with the name. An empty day or "Nöbet tutmuyor" colours it yellow,
    ''' otherwise white, and status SABİT overrides both with LightCoral; the empty values passed
    ''' when a cell is freed give yellow.
    ''' </summary>
    Public Sub ÖgretmenNöbetDegistir(ÖgrtAd As String, Gün As String, Yer As String, Durum As String, YerKodu As String)

        With GridÖgretmenler
            For R = 0 To .Rows.Count - 1
                If .Rows(R).Cells(2).Value = ÖgrtAd Then
                    .Rows(R).Cells(3).Value = Gün
                    .Rows(R).Cells(4).Value = Yer
                    .Rows(R).Cells(5).Value = Durum
                    .Rows(R).Cells(6).Value = YerKodu
                    '---------------------------------------------------
                    .CurrentCell = .Rows(R).Cells(2)
                    If .Rows(.CurrentCell.RowIndex).Cells(3).Value = "" Or .Rows(.CurrentCell.RowIndex).Cells(3).Value = "Nöbet tutmuyor" Then
                        .Rows(.CurrentCell.RowIndex).DefaultCellStyle.BackColor = Color.Yellow
                    Else
                        .Rows(.CurrentCell.RowIndex).DefaultCellStyle.BackColor = Color.White
                    End If
                    If .Rows(.CurrentCell.RowIndex).Cells(5).Value = "SABİT" Then
                        .Rows(.CurrentCell.RowIndex).DefaultCellStyle.BackColor = Color.LightCoral
                    End If
                End If
            Next
        End With
    End Sub
    '==========================================================================
    '************************** NÖBET YERİ KAYDET *************************
    '==========================================================================
    Private Sub BtnKaydet_Click(sender As Object, e As EventArgs) Handles BtnKaydet.Click
        ' The message appears only after both saves have returned.
        Kaydet()
        MsgBox("Kayıt tamamlandı. ", MsgBoxStyle.Information, "BİLGİ")
    End Sub
    ''' <summary>
    ''' Saves the teacher assignments first, then the deputy-principal ones.
    ''' </summary>
    Public Sub Kaydet()
        KaydetÖgrt()
        KaydetMüdYrd()
    End Sub

End Class
