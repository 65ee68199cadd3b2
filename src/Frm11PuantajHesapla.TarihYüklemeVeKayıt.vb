' Partial form code that builds one teacher's rows in GridPuantaj and fills GridHesaplama with
' dates, holidays, leave and duty hours for one grid page. It also saves GridPuantaj into a month
' table in a separate Jet file. The routines pass their state through shared fields rather than
' parameters: the recordsets rs, rs0 and rs1, the running date TRH, and GridHesaplama.CurrentCell,
' whose column tells each Aylık… routine where to write. AylıkTarihYükle must place the date in
' row 1 and select that cell before it calls the loaders. Nested queries use separate recordset
' fields so that an outer loop's recordset stays open.
Partial Public Class Frm11PuantajHesapla
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds a parameterised command whose values fill the ? placeholders in the order given. Each
    ''' value is concatenated with "" and sent as text up to 255 characters, so a Date such as TRH
    ''' reaches the database as its culture-formatted string.
    ''' </summary>
    Private Function KomutHazırla(baglanti As ADODB.Connection, sorgu As String, ParamArray değerler() As Object) As ADODB.Command
        Dim cmd As New ADODB.Command
        cmd.ActiveConnection = baglanti
        cmd.CommandText = sorgu
        For Each değer As Object In değerler
            cmd.Parameters.Append(cmd.CreateParameter("", ADODB.DataTypeEnum.adVarWChar, ADODB.ParameterDirectionEnum.adParamInput, 255, değer & ""))
        Next
        Return cmd
    End Function

    ''' <summary>
    ''' Reads the first kod 500 program record for pTCNO into the shared p… fields, then adds that
    ''' person's header row and calls VeriTürüAl. When no record is found it only sets VeriYok to
    ''' True and adds no rows.
    ''' </summary>
    Public Sub ProgramBilgisiAl()
        rs = New ADODB.Recordset
        Dim rSTR As String = "Select * from ProgramBilgileri where tcno=? and kod='500'"
        rs.Open(KomutHazırla(conn, rSTR, pTCNO), , ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)
        If rs.EOF Then
            VeriYok = True
        Else
            rs.MoveFirst()
            With GridPuantaj
                ' S - 1 is the row count taken before the add, and that index is used as the
                ' appended row's index.
                Dim S As Integer = .Rows.Count + 1
                PKod = "" : pTürü = ""
                PKod = rs.Fields("kod").Value & ""
                pRehberlik = rs.Fields("rehberlikvar").Value & ""
                pKulüp = rs.Fields("kulüpvar").Value & ""
                pFiiliRehberlik = rs.Fields("fiilirehberlik").Value & ""
                pEÖdestek = rs.Fields("eödestek").Value & ""
                If PKod = "500" Then pTürü = "HAF.DS / DVMSIZ"
                Dim rowArray() As String = {"0"}
                .Rows.Add(rowArray)
                .Rows(S - 1).Cells(0).Value = pSıraNo
                .Rows(S - 1).Cells(1).Value = pTCNO
                .Rows(S - 1).Cells(2).Value = pAD
                .Rows(S - 1).Cells(3).Value = pGRV
                .Rows(S - 1).Cells(4).Value = PKod
                .Rows(S - 1).Cells(5).Value = pTürü
                ' This runs only when a program record exists. VeriTürüAl uses rs1, so rs stays
                ' open here and is closed afterwards.
                VeriTürüAl()
            End With

        End If

        rs.Close()
        rs = Nothing
    End Sub
    ''' <summary>
    ''' Appends one row per pay type in ücrettürleri after the current rows. Example: with 5 rows
    ''' and 3 types, rows 5, 6 and 7 are filled. pTürü is left holding the last type's short name.
    ''' </summary>
    Public Sub VeriTürüAl()
        With GridPuantaj
            Dim S As Integer = .Rows.Count + 1
            rs1 = New ADODB.Recordset
            Dim rSTR As String = "Select * from ücrettürleri"
            rs1.Open(rSTR, conn, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)
            If rs1.EOF Then
            Else
                rs1.MoveFirst()
                Do While Not rs1.EOF
                    Dim rowArray() As String = {"TRH"}
                    .Rows.Add(rowArray)
                    .Rows(S - 1).Cells(0).Value = pSıraNo
                    .Rows(S - 1).Cells(1).Value = pTCNO
                    .Rows(S - 1).Cells(2).Value = pAD
                    .Rows(S - 1).Cells(3).Value = pGRV
                    .Rows(S - 1).Cells(4).Value = rs1.Fields("tür_kodu").Value
                    .Rows(S - 1).Cells(5).Value = rs1.Fields("ekders_türü_kısa").Value
                    pTürü = rs1.Fields("ekders_türü_kısa").Value
                    ' S advances together with each Rows.Add so that every new record writes into
                    ' its own freshly added row.
                    S = S + 1
                    rs1.MoveNext()
                Loop
            End If
            rs1.Close()
            rs1 = Nothing
            ' Only these five duty titles get two extra fixed rows, 539 and 540, placed after the
            ' pay-type rows.
            If pGRV = "ÜCRETLİ ÖĞRETMEN" Or pGRV = "ÜCRETLİ ÖĞRETMEN - EMEKLİ" Or pGRV = "UZMAN" Or pGRV = "USTA ÖĞRETİCİ" Or pGRV = "USTA ÖĞRETİCİ - EMEKLİ" Then
                Dim rowArray() As String = {"0"}
                .Rows.Add(rowArray)
                .Rows(S - 1).Cells(0).Value = pSıraNo
                .Rows(S - 1).Cells(1).Value = pTCNO
                .Rows(S - 1).Cells(2).Value = pAD
                .Rows(S - 1).Cells(3).Value = pGRV
                .Rows(S - 1).Cells(4).Value = "539"
                .Rows(S - 1).Cells(5).Value = "EÖ Destek DYK"
                S = S + 1
                Dim rowArray1() As String = {"0"}
                .Rows.Add(rowArray1)
                .Rows(S - 1).Cells(0).Value = pSıraNo
                .Rows(S - 1).Cells(1).Value = pTCNO
                .Rows(S - 1).Cells(2).Value = pAD
                .Rows(S - 1).Cells(3).Value = pGRV
                .Rows(S - 1).Cells(4).Value = "540"
                .Rows(S - 1).Cells(5).Value = "EÖ Destek NOR"

            End If

        End With
    End Sub
    ''' <summary>
    ''' Fills one page of GridHesaplama starting from the week that contains TRH. TRH keeps its
    ''' position between calls, so each call continues where the previous page stopped, until
    ''' TarihBitti is set.
    ''' </summary>
    Public Sub AylıkTarihYükle()
        With GridHesaplama
            Dim TR As String
            If TarihBitti = True Then Exit Sub
            ' Empties rows 1, 2 and 3 onwards in every column except column 0, so cells left over
            ' from the previous page do not remain.
            For K = 1 To .ColumnCount - 1
                .Rows(1).Cells(K).Value = ""
                .Rows(2).Cells(K).Value = ""
                Dim RC As Integer = .Rows.Count - 1
                For R = 3 To RC
                    .Rows(R).Cells(K).Value = ""
                Next
            Next
            TR = Format(TRH, "dd.MM.yyyy")
' Steps TRH back to that week's Monday, which Weekday with vbMonday numbers 1. Example: a Thursday
' (4) is moved back three days.
Gun:        If Weekday(TRH, vbMonday) <= 1 Then GoTo TRH01
            TRH = DateAdd("d", -1, TRH)
            GoTo Gun
TRH01:      For C = 1 To .Columns.Count - 1
                TRH = Format(TRH, "dd.MM.yyyy")
                GünNoz = Weekday(TRH, vbMonday)
                TR = Format(TRH, "dd.MM.yyyy")
                Dim GünAdı As String = ptjModul.GünAdıAl(TRH)
                Dim Yılİlk As String = TRH.Year
                Dim Ayİlk As String = TRH.Month
                Dim Günİlk As String = TRH.Day
                If Len(Ayİlk) = 1 Then Ayİlk = "0" & Ayİlk
                If Len(Günİlk) = 1 Then Günİlk = "0" & Günİlk
                ' The date is padded to yyyymmdd so that numeric order matches date order.
                ' Example: 5 March 2024 becomes 20240305 and 10 November 2024 becomes 20241110.
                Dim HSBİlk As Double = Val(Yılİlk & Ayİlk & Günİlk)
                Dim dateValue As Date
                dateValue = Convert.ToDateTime(PuantajBitTarih)
                Dim Yılİlk2 As String = dateValue.Year
                Dim Ayİlk2 As String = dateValue.Month
                Dim Günİlk2 As String = dateValue.Day
                If Len(Ayİlk2) = 1 Then Ayİlk2 = "0" & Ayİlk2
                If Len(Günİlk2) = 1 Then Günİlk2 = "0" & Günİlk2
                Dim HSBİlk2 As Double = Val(Yılİlk2 & Ayİlk2 & Günİlk2)
                ' Only columns whose header value equals TRH's weekday number receive a date and
                ' advance TRH. Columns whose header is not numeric give Val 0 and are passed over
                ' without using up a day.
                If Val(.Columns(C).HeaderText) = Weekday(TRH, vbMonday) Then
                    .Rows(1).Cells(C).Value = TR
                    ' Selecting this cell is what tells AylıkTatilAl, AylıkRaporAl and
                    ' AylıkGörevKaydıAl which column to write into.
                    .CurrentCell = .Rows(1).Cells(C)
                    AyicidegisiklikKontrol()
                    If AyDegisiklik = True Then
                        TBL = "ayicidegisiklik"
                    Else
                        TBL = "ProgramBilgileri"
                    End If
                    ' AylıkRaporAl runs before AylıkGörevKaydıAl because the latter writes duty
                    ' hours only where the str500 row is still empty. AylıkTatilAl needs row 1
                    ' already holding the date.
                    AylıkTatilAl()
                    AylıkRaporAl()
                    AylıkGörevKaydıAl()
                    TRH = DateAdd("d", 1, TRH)
                End If
                ' HSBİlk still holds the date handled in this column. TarihBitti is therefore set
                ' only when the last column is reached with that date past PuantajBitTarih.
                ' Otherwise the next call carries on from TRH.
                If HSBİlk > HSBİlk2 And C = .ColumnCount - 1 Then TarihBitti = True : Exit For
            Next
        End With
    End Sub
    ''' <summary>
    ''' For each duty record of pTCNO on TRH with a non-empty kod, finds the GridHesaplama row whose
    ''' column 0 equals that kod. It writes the hours into the current column and may mark the
    ''' Str501 row with KES.
    ''' </summary>
    Public Sub AylıkGörevKaydıAl()
        rs1 = New ADODB.Recordset
        Dim rSTR As String = "Select * from görevkayıtları where tcno=? and tarih=?"
        rs1.Open(KomutHazırla(conn, rSTR, pTCNO, TRH), , ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)
        If rs1.EOF Then
        Else
            rs1.MoveFirst()
            Do While Not rs1.EOF
                If rs1.Fields("kod").Value & "" = "" Then
                Else
                    Dim kod As String = rs1.Fields("kod").Value & ""
                    Dim DersSaati As String = rs1.Fields("ekderssaati").Value & ""
                    GündüzKes = rs1.Fields("kes").Value & ""
                    Dim dsg As String = rs1.Fields("dersegirdi").Value & ""
                    GrvDersSaati = rs1.Fields("derssaati").Value & ""
                    ' Indexed by kod minus 500. Example: kod 539 stores its description at index
                    ' 39.
                    PdisiAçıklama(Val(kod) - 500) = rs1.Fields("açıklama").Value & ""
                    Dim RC As Integer = GridHesaplama.Rows.Count - 1
                    For R = 3 To RC
                        If GridHesaplama.Rows(R).Cells(0).Value = kod Then
                            ' Leave or report text already placed in the str500 row by
                            ' AylıkRaporAl takes priority, and the duty hours are then not
                            ' written.
                            If GridHesaplama.Rows(str500).Cells(GridHesaplama.CurrentCell.ColumnIndex).Value = "" Then
                                GridHesaplama.Rows(R).Cells(GridHesaplama.CurrentCell.ColumnIndex).Value = DersSaati
                            End If
                            If GündüzKes = "EVET" Then GridHesaplama.Rows(Str501).Cells(GridHesaplama.CurrentCell.ColumnIndex).Value = "KES"
                            ' Overwrites the str500 cell with the duty's lesson hours. This makes
                            ' the cell non-empty for any later record on the same day.
                            If dsg = "EVET" Then
                                GridHesaplama.Rows(str500).Cells(GridHesaplama.CurrentCell.ColumnIndex).Value = GrvDersSaati
                                GridHesaplama.Rows(Str501).Cells(GridHesaplama.CurrentCell.ColumnIndex).Value = "KES"
                            End If
                            ' Only the first grid row matching the kod is updated.
                            Exit For
                        End If
                    Next
                End If
                rs1.MoveNext()
            Loop
        End If
        rs1.Close()
        rs1 = Nothing
    End Sub
    ''' <summary>
    ''' Writes the day's value from each sevkraporizin record for this person and month into the
    ''' str500 row. The field is chosen by day number, e.g. day 7 reads field "7". With several
    ''' records, the last one read wins.
    ''' </summary>
    Public Sub AylıkRaporAl()
        With GridHesaplama
            GünNo = TRH.Day
            AyNo = TRH.Month
            YılNo = TRH.Year
            izinliTarih = TRH
            rs1 = New ADODB.Recordset
            Dim rSTR As String = "Select * from sevkraporizin where yıl=? and ayno=? and tcno=?"
            rs1.Open(KomutHazırla(conn, rSTR, YılNo, AyNo, pTCNO), , ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)
            If rs1.EOF And rs1.BOF Then
            Else
                rs1.MoveFirst()
                Do While Not rs1.EOF
                    .Rows(str500).Cells(.CurrentCell.ColumnIndex).Value = rs1.Fields(CStr(GünNo)).Value & ""
                    izinliDersSaatiAl()
                    If izinliDersSaati > 0 Then
                        ' Leave hours are prefixed to the text. Example: 4 hours and cell X give
                        ' "4X".
                        .Rows(str500).Cells(.CurrentCell.ColumnIndex).Value = izinliDersSaati & .Rows(str500).Cells(.CurrentCell.ColumnIndex).Value
                    End If
                    rs1.MoveNext()
                Loop
            End If
            rs1.Close()
            rs1 = Nothing
        End With
    End Sub
    ''' <summary>
    ''' Resets the four izinli… outputs, then reads only the first izinlidersler record for pTCNO on
    ''' izinliTarih. Because it uses rs0, the caller's rs1 loop is not disturbed.
    ''' </summary>
    Public Sub izinliDersSaatiAl()
        izinliDersSaati = 0 : izinliNöbetDurumu = "" : izinliDYKDurumu = "" : izinliEgzersizDurumu = ""
        rs0 = New ADODB.Recordset
        Dim rSTR As String = "Select * from izinlidersler where tcno=? and tarih=?"

        rs0.Open(KomutHazırla(conn, rSTR, pTCNO, izinliTarih), , ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)
        If rs0.EOF And rs0.BOF Then
        Else
            izinliDersSaati = Val(rs0.Fields("derssaati").Value & "")
            izinliNöbetDurumu = rs0.Fields("nöbetdurumu").Value & ""
            izinliDYKDurumu = rs0.Fields("dykdurumu").Value & ""
            izinliEgzersizDurumu = rs0.Fields("egzersizdurumu").Value & ""
            rs0.Update()
        End If
        rs0.Close()
        rs0 = Nothing
    End Sub
    ''' <summary>
    ''' Reads the holiday record for TRH's year and month. It copies the five named holiday fields
    ''' into shared fields and the day's field into row 2 of the current column.
    ''' </summary>
    Public Sub AylıkTatilAl()
        If TarihBitti = True Then Exit Sub
        With GridHesaplama
            ' A column whose row 1 has no date is left without holiday data.
            If .Rows(1).Cells(.CurrentCell.ColumnIndex).Value = Nothing Then
            Else
                GünNo = TRH.Day
                AyNo = TRH.Month
                YılNo = TRH.Year
                rs = New ADODB.Recordset
                Dim rSTR As String = "Select * from tatiller where yıl=? and ayno=?"
                rs.Open(KomutHazırla(conn, rSTR, YılNo, AyNo), , ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)
                If rs.EOF And rs.BOF Then
                Else
                    rs.MoveFirst()
                    Do While Not rs.EOF
                        Ekim29 = rs.Fields("29ekim").Value & ""
                        Nisan23 = rs.Fields("23nisan").Value & ""
                        Mayıs19 = rs.Fields("19mayıs").Value & ""
                        Ocak1 = rs.Fields("1ocak").Value & ""
                        Mayıs1 = rs.Fields("1mayıs").Value & ""
                        .Rows(2).Cells(.CurrentCell.ColumnIndex).Value = rs.Fields(CStr(GünNo)).Value & ""
                        rs.MoveNext()
                    Loop
                End If
                rs.Close()
                rs = Nothing
            End If
        End With
    End Sub
    ''' <summary>
    ''' Sets AyDegisiklik when any of the fields tarih1 to tarih7 of this person's in-month change
    ''' records for PuantajYılı and PuantajAyı equals TRH's date. AylıkTarihYükle uses the result to
    ''' choose TBL.
    ''' </summary>
    Public Sub AyicidegisiklikKontrol()
        AyDegisiklik = False
        Dim rSTR0 As String = "Select * from ayicidegisiklik where tcno=? and yıl=? and ay=?"
        rs = New ADODB.Recordset
        rs.Open(KomutHazırla(conn, rSTR0, pTCNO, PuantajYılı, PuantajAyı), , ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)
        If rs.EOF And rs.BOF Then
        Else
            rs.MoveFirst()
            Do While Not rs.EOF
                For I = 1 To 7
                    ' Alan adının dinamik olarak oluşturulması
                    Dim fieldName As String = "tarih" & I
                    ' Compares text, so the match depends on the culture's date format. With a
                    ' day.month.year culture, 05.03.2024 00:00:00 is cut to its first ten
                    ' characters, 05.03.2024.
                    Dim tkh As String = Convert.ToString(TRH)
                    tkh = Mid(tkh, 1, 10)
                    ' Alanın değerinin kontrol edilmesi
                    If rs.Fields(fieldName).Value & "" = tkh Then
                        AyDegisiklik = True
                        ' Leaves both the field loop and the record loop at the first match, since
                        ' one match settles the result.
                        GoTo L2
                    End If
                Next
                rs.MoveNext()
            Loop
L2:
        End If
        rs.Close()
        rs = Nothing
    End Sub
    Private Sub BtnPuantajKaydet_Click(sender As Object, e As EventArgs) Handles BtnPuantajKaydet.Click
        ' Any error jumps to hata, which skips the remaining rows, undoes the deletes and inserts
        ' of this save and closes what is open.
        On Error GoTo hata
        connA = New ADODB.Connection
        Dim psw As String = ""
        connA.Open("Provider=Microsoft.Jet.OLEDB.4.0;Jet OLEDB:Database Password= " & psw & " ;Data Source=" & Puantajyolu)
        ' The month table's name is PuantajYılı and PuantajAyı joined by an underscore.
        AktifTabloAdı = PuantajYılı & "_" & PuantajAyı
        Cursor = Cursors.WaitCursor
        ' Table and field creation runs before BeginTrans, so a later rollback leaves the created
        ' schema in place.
        PuantajTablosuKontrol()
        ' Removes the stored rows of every teacher in the grid before inserting, so saving the
        ' same month again replaces rows rather than duplicating them; the transaction keeps them
        ' when an insert fails.
        connA.BeginTrans()
        VeriSil()
        rs = New ADODB.Recordset
        Dim rSTR As String = "Select * from " & AktifTabloAdı
        rs.Open(rSTR, connA, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)
        Dim TR As String
        With GridPuantaj
            Dim RC As Integer = .Rows.Count - 1
10:         For R = 2 To RC
                ' Rows with kod 500 are the header rows added by ProgramBilgisiAl, and they are
                ' not stored.
                If Convert.ToString(.Rows(R).Cells(4).Value) = "500" Then GoTo 20
                ' Rows whose third-from-last column is zero or not numeric are skipped, because
                ' Val returns 0 for both.
                If Val(.Rows(R).Cells(.ColumnCount - 3).Value) = 0 Then GoTo 20
                rs.AddNew()
                rs.Fields("sıra").Value = .Rows(R).Cells(0).Value & ""
                rs.Fields("tcno").Value = .Rows(R).Cells(1).Value & ""
                rs.Fields("adsoyad").Value = .Rows(R).Cells(2).Value & ""
                rs.Fields("görevi").Value = .Rows(R).Cells(3).Value & ""
                rs.Fields("kod").Value = .Rows(R).Cells(4).Value & ""
                rs.Fields("ekderstürü").Value = .Rows(R).Cells(5).Value & ""
                rs.Fields("Aciklama").Value = .Rows(R).Cells(.ColumnCount - 1).Value & ""
                For C = 6 To .ColumnCount - 4
                    ' The field name is the column header followed by row 0's value, the same rule
                    ' PuantajTablosuKontrol uses to create the field. Example: 0103 and Cum give
                    ' 0103Cum.
                    TR = .Columns(C).HeaderText & .Rows(0).Cells(C).Value & ""
                    rs.Fields(TR).Value = .Rows(R).Cells(C).Value & ""
                Next
                rs.Update()
20:         Next

        End With
        rs.Close()
        rs = Nothing
        connA.CommitTrans()
        connA.Close()
        connA = Nothing
        Cursor = Cursors.Default
        MsgBox(AktifTabloAdı & " puantajı KAYDEDİLDİ.", vbInformation, "BİLGİ")
        Exit Sub
hata:   Cursor = Cursors.Default
        Realhata(Err.Number, Err.Description)
        ' Clears the pending error so that Resume Next can carry out the cleanup even when some
        ' step fails or rs was never opened.
        On Error GoTo -1
        On Error Resume Next
        connA.RollbackTrans()
        rs.Close()
        connA.Close()
    End Sub
    ''' <summary>
    ''' Creates the month table in the timesheet file when it is missing, and any missing field:
    ''' sıra, tcno, adsoyad, görevi, kod, ekderstürü, Aciklama, then one field per day column
    ''' (header and day name, e.g. 0103Cum), as TablolarınKontrolü does for the main database.
    ''' </summary>
    Public Sub PuantajTablosuKontrol()
        If Not TabloKontrol(connA, AktifTabloAdı) Then connA.Execute("Create TABLE " & AktifTabloAdı & " (sıra Text)")
        For Each Alan As String In {"tcno", "adsoyad", "görevi", "kod", "ekderstürü", "Aciklama"}
            KolonKontrolEt_Ekle(connA, AktifTabloAdı, Alan)
        Next
        With GridPuantaj
            For C = 6 To .ColumnCount - 4
                KolonKontrolEt_Ekle(connA, AktifTabloAdı, .Columns(C).HeaderText & .Rows(0).Cells(C).Value & "")
            Next
        End With
    End Sub
    ''' <summary>
    ''' Deletes stored rows by each grid row's tcno, starting at row 2, on connA and therefore
    ''' inside the caller's transaction. A teacher with several grid rows is deleted again for each
    ''' row; the repeats find nothing and remove nothing.
    ''' </summary>
    Public Sub VeriSil()
        With GridPuantaj
            Dim RC As Integer = .Rows.Count - 1
            Dim TC As String
            Dim SQLDelete0 As String
            For R = 2 To RC
                TC = .Rows(R).Cells(1).Value
                SQLDelete0 = "delete from " & AktifTabloAdı & " where tcno=?"
                rs = New ADODB.Recordset
                ' Opening a recordset on the delete command is what runs the statement. rs is
                ' replaced on every pass and then again by the caller.
                rs.Open(KomutHazırla(connA, SQLDelete0, TC), , ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)
            Next

        End With
    End Sub
End Class
