' Keeps the duty grid GridNöbetYerleri and the deputy grid GridNöbetciMüdYrd in step with the
' NöbetYeritarih table, and edits the duty grid in place. Row 0 of GridNöbetYerleri holds each day
' column's date, cells 1 and 2 hold the place code and place name, and columns from 3 on hold the
' names. Saving deletes by date and place code, then reinserts through NöbetYeriTarihKaydet, using
' the shared connection conn and recordset rs1. Rotations shift names within a day column while
' LightCoral and x/X cells stay put, and TabloNöbetGünüYeriAl fills the shared NbtGünü, NbtYeri,
' NbtDrum and NbtYerKodu for BtnEkdersAktar_Click to store.
Imports ADODB
Partial Public Class Frm44NöbetYeriBelirleme2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Snapshot of the roster names, taken by BtnDigerHaftaAktar_Click and written back by
    ''' DizidenNöbetçiAl, indexed as (grid row, grid column - 3); index row 0 stays unused because
    ''' grid row 0 holds the dates.
    ''' </summary>
    Dim NBTçiler(,) As String
    ''' <summary>
    ''' Writes every day column of GridNöbetYerleri to NöbetYeritarih: one delete per cell, keyed by
    ''' the column's date in row 0 and the row's place code in cell 1, then an insert when the cell
    ''' holds a name.
    ''' </summary>
    Public Sub KaydetÖgrt()
        With GridNöbetYerleri
            For SatırSayac = 1 To .Rows.Count - 1
                For XSütun = 3 To .ColumnCount - 1
                    ' The delete runs before the value is checked, so a cell that is now empty or
                    ' x/X also removes whatever was stored earlier for that date and place code.
                    Call NöbetYeriTarihSil(.Rows(0).Cells(XSütun).Value, .Rows(SatırSayac).Cells(1).Value)
                    If .Rows(SatırSayac).Cells(XSütun).Value <> "" Then
                        ' x/X cells fall into the empty branch and are never stored, so after
                        ' saving they have no row in the table.
                        If .Rows(SatırSayac).Cells(XSütun).Value = "x" Or .Rows(SatırSayac).Cells(XSütun).Value = "X" Then

                        Else
                            ' Passes the name as nöbetci, the row 0 date as tarih, the column
                            ' header as gün, cell 1 as yerkodu and cell 2 as yeradı.
                            Call NöbetYeriTarihKaydet(.Rows(SatırSayac).Cells(XSütun).Value, .Rows(0).Cells(XSütun).Value, .Columns(XSütun).HeaderText, .Rows(SatırSayac).Cells(1).Value, .Rows(SatırSayac).Cells(2).Value)
                        End If


                    End If
                Next
            Next
        End With
    End Sub
    ''' <summary>
    ''' Saves the deputy grid under the fixed place code "MY". Its loop starts at row 0, and each
    ''' row carries its own date in cell 1, its day in cell 2 and the name in cell 3.
    ''' </summary>
    Public Sub KaydetMüdYrd()
        With GridNöbetciMüdYrd
            For SatırSayac = 0 To .Rows.Count - 1
                ' Deletes every row stored for that date under "MY" first, so a cleared cell 3
                ' removes the deputy for that day on the next save.
                Call NöbetYeriTarihSilMY(.Rows(SatırSayac).Cells(1).Value, "MY")
                If .Rows(SatırSayac).Cells(3).Value <> "" Then
                    Call NöbetYeriTarihKaydet(.Rows(SatırSayac).Cells(3).Value, .Rows(SatırSayac).Cells(1).Value, .Rows(SatırSayac).Cells(2).Value, "MY", "NÖBETÇİ MÜDÜR YARDIMCISI")
                End If
            Next
        End With
    End Sub
    ''' <summary>
    ''' Runs the DELETE by opening it as a recordset on conn; a ' in either value is doubled to ''
    ''' so it stays inside the SQL literal. The statement is the same as in NöbetYeriTarihSil, and
    ''' callers pass "MY" as the place code.
    ''' </summary>
    Public Sub NöbetYeriTarihSilMY(ByVal xNbtTarih As String, ByVal xYerKodu As String)
        rs1 = New Recordset
        Dim sorgu As String = "delete from NöbetYeritarih where tarih='" & Replace(xNbtTarih, "'", "''") & "' and yerkodu='" & Replace(xYerKodu, "'", "''") & "'"
        rs1.Open(sorgu, conn, CursorTypeEnum.adOpenDynamic, LockTypeEnum.adLockOptimistic)
        rs1 = Nothing
    End Sub
    ''' <summary>
    ''' Removes every NöbetYeritarih row with this date and place code whatever its nöbetci, so one
    ''' call clears all names stored for that slot.
    ''' </summary>
    Public Sub NöbetYeriTarihSil(ByVal xNbtTarih As String, ByVal xYerKodu As String)
        rs1 = New Recordset
        Dim sorgu As String = "delete from NöbetYeritarih where tarih='" & Replace(xNbtTarih, "'", "''") & "' and yerkodu='" & Replace(xYerKodu, "'", "''") & "'"
        rs1.Open(sorgu, conn, CursorTypeEnum.adOpenDynamic, LockTypeEnum.adLockOptimistic)
        rs1 = Nothing
    End Sub
    ''' <summary>
    ''' Looks up the row with the same date, place code and name, then inserts it or rewrites it
    ''' with all five values. When called from KaydetÖgrt or KaydetMüdYrd, the rows for that date
    ''' and place code were just deleted, so the insert branch is the one that runs.
    ''' </summary>
    Public Sub NöbetYeriTarihKaydet(ByVal xNöbetci As String, ByVal xNbtTarih As String, ByVal xNbtGünü As String, ByVal xYerKodu As String, ByVal xYerAdı As String)
        Dim sorgu As String = "Select * from NöbetYeritarih where tarih='" & Replace(xNbtTarih, "'", "''") & "' and yerkodu='" & Replace(xYerKodu, "'", "''") & "' and nöbetci='" & Replace(xNöbetci, "'", "''") & "'"
        rs1 = New Recordset
        rs1.Open(sorgu, conn, CursorTypeEnum.adOpenDynamic, LockTypeEnum.adLockOptimistic)
        ' EOF right after Open means no row matched, so a new row is added with every field set.
        If rs1.EOF Then
            rs1.AddNew()
            rs1.Fields("tarih").Value = xNbtTarih
            rs1.Fields("gün").Value = xNbtGünü
            rs1.Fields("yeradı").Value = xYerAdı
            rs1.Fields("yerkodu").Value = xYerKodu
            rs1.Fields("nöbetci").Value = xNöbetci
            rs1.Update()
        Else
            ' A match already has the same tarih, yerkodu and nöbetci, so only gün and yeradı can
            ' really change here, and only the first matching row is touched.
            rs1.Fields("tarih").Value = xNbtTarih
            rs1.Fields("gün").Value = xNbtGünü
            rs1.Fields("yeradı").Value = xYerAdı
            rs1.Fields("yerkodu").Value = xYerKodu
            rs1.Fields("nöbetci").Value = xNöbetci
            rs1.Update()
        End If
        ' rs1 is closed and set to Nothing here, leaving the shared field empty for the next
        ' caller.
        rs1.Close()
        rs1 = Nothing
    End Sub
    Private Sub BtnKapat_Click(sender As Object, e As EventArgs) Handles BtnKapat.Click
        Close()
    End Sub
    ''' <summary>
    ''' Asks first. On Yes it deletes stored rows only for cells that now hold a name other than
    ''' x/X, so slots that are empty or x/X in the grid keep what is stored for them.
    ''' </summary>
    Private Sub BtnSil_Click(sender As Object, e As EventArgs) Handles BtnSilÖgrt.Click
        Dim cvp As MsgBoxResult = MsgBox("Tablodaki KAYITLI nöbetler silinecek. Emin misiniz?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "SİLME ONAYI")
        If cvp = MsgBoxResult.No Then
            Exit Sub
        Else
            With GridNöbetYerleri
                For SatırSayac = 1 To .Rows.Count - 1
                    For XSütun = 3 To .ColumnCount - 1
                        If .Rows(SatırSayac).Cells(XSütun).Value <> "" Then
                            If .Rows(SatırSayac).Cells(XSütun).Value = "x" Or .Rows(SatırSayac).Cells(XSütun).Value = "X" Then

                            Else

                                Call NöbetYeriTarihSil(.Rows(0).Cells(XSütun).Value, .Rows(SatırSayac).Cells(1).Value)
                            End If

                        End If
                    Next
                Next
            End With
            ' Runs once, after all the deletes, and only on the Yes path.
            Call TabloNöbetçiAl()
        End If
    End Sub
    Private Sub BtnTemizle_Click(sender As Object, e As EventArgs) Handles BtnTemizle.Click
        Call TabloNöbetTemizle()
    End Sub
    ''' <summary>
    ''' Copies the current week's names. Then, for the current week named by HaftaAdi and each later
    ''' week up to 6 whose radio button is enabled, it selects that week, puts the copied names back
    ''' into the grid and calls Kaydet. A HaftaAdi outside the six cases copies the names but
    ''' selects and saves nothing.
    ''' </summary>
    Private Sub BtnDigerHaftaAktar_Click(sender As Object, e As EventArgs) Handles BtnDigerHaftaAktar.Click
        With GridNöbetYerleri
            ' Seven columns, 0 to 6, match the day columns 3 to 9. Rows match the grid, so the
            ' grid row number is used as the index directly.
            ReDim NBTçiler(.Rows.Count - 1, 6)
            For Satır = 1 To .Rows.Count - 1
                For Sütun = 3 To .ColumnCount - 1
                    ' Appending "" turns a Nothing cell into an empty string, so the snapshot
                    ' never holds Nothing.
                    NBTçiler(Satır, Sütun - 3) = .Rows(Satır).Cells(Sütun).Value & ""
                Next
            Next
        End With
        ' Each case begins with the current week itself, so that week is saved again along with
        ' the following ones; a disabled week button is skipped without stopping the walk.
        Select Case HaftaAdi
            Case "1.HAFTA"
                ' Checked is set before DizidenNöbetçiAl runs, so whatever the grid holds after
                ' the week changes is overwritten with the snapshot before Kaydet runs.
                If RBTNhafta1.Enabled = True Then
                    RBTNhafta1.Checked = True
                    Call DizidenNöbetçiAl()
                    Call Kaydet()
                End If
                If RBTNhafta2.Enabled = True Then
                    RBTNhafta2.Checked = True
                    Call DizidenNöbetçiAl()
                    Call Kaydet()
                End If
                If RBTNhafta3.Enabled = True Then
                    RBTNhafta3.Checked = True
                    Call DizidenNöbetçiAl()
                    Call Kaydet()
                End If
                If RBTNhafta4.Enabled = True Then
                    RBTNhafta4.Checked = True
                    Call DizidenNöbetçiAl()
                    Call Kaydet()
                End If
                If RBTNhafta5.Enabled = True Then
                    RBTNhafta5.Checked = True
                    Call DizidenNöbetçiAl()
                    Call Kaydet()
                End If
                If RBTNhafta6.Enabled = True Then
                    RBTNhafta6.Checked = True
                    Call DizidenNöbetçiAl()
                    Call Kaydet()
                End If
            ' Weeks before the current one are never touched; from "2.HAFTA" the walk covers weeks
            ' 2 to 6.
            Case "2.HAFTA"
                If RBTNhafta2.Enabled = True Then
                    RBTNhafta2.Checked = True
                    Call DizidenNöbetçiAl()
                    Call Kaydet()
                End If
                If RBTNhafta3.Enabled = True Then
                    RBTNhafta3.Checked = True
                    Call DizidenNöbetçiAl()
                    Call Kaydet()
                End If
                If RBTNhafta4.Enabled = True Then
                    RBTNhafta4.Checked = True
                    Call DizidenNöbetçiAl()
                    Call Kaydet()
                End If
                If RBTNhafta5.Enabled = True Then
                    RBTNhafta5.Checked = True
                    Call DizidenNöbetçiAl()
                    Call Kaydet()
                End If
                If RBTNhafta6.Enabled = True Then
                    RBTNhafta6.Checked = True
                    Call DizidenNöbetçiAl()
                    Call Kaydet()
                End If
            Case "3.HAFTA"
                If RBTNhafta3.Enabled = True Then
                    RBTNhafta3.Checked = True
                    Call DizidenNöbetçiAl()
                    Call Kaydet()
                End If
                If RBTNhafta4.Enabled = True Then
                    RBTNhafta4.Checked = True
                    Call DizidenNöbetçiAl()
                    Call Kaydet()
                End If
                If RBTNhafta5.Enabled = True Then
                    RBTNhafta5.Checked = True
                    Call DizidenNöbetçiAl()
                    Call Kaydet()
                End If
                If RBTNhafta6.Enabled = True Then
                    RBTNhafta6.Checked = True
                    Call DizidenNöbetçiAl()
                    Call Kaydet()
                End If
            Case "4.HAFTA"
                If RBTNhafta4.Enabled = True Then
                    RBTNhafta4.Checked = True
                    Call DizidenNöbetçiAl()
                    Call Kaydet()
                End If
                If RBTNhafta5.Enabled = True Then
                    RBTNhafta5.Checked = True
                    Call DizidenNöbetçiAl()
                    Call Kaydet()
                End If
                If RBTNhafta6.Enabled = True Then
                    RBTNhafta6.Checked = True
                    Call DizidenNöbetçiAl()
                    Call Kaydet()
                End If
            Case "5.HAFTA"
                If RBTNhafta5.Enabled = True Then
                    RBTNhafta5.Checked = True
                    Call DizidenNöbetçiAl()
                    Call Kaydet()
                End If
                If RBTNhafta6.Enabled = True Then
                    RBTNhafta6.Checked = True
                    Call DizidenNöbetçiAl()
                    Call Kaydet()
                End If
            Case "6.HAFTA"
                If RBTNhafta6.Enabled = True Then
                    RBTNhafta6.Checked = True
                    Call DizidenNöbetçiAl()
                    Call Kaydet()
                End If
        End Select
    End Sub
    ''' <summary>
    ''' Only cell values come back from NBTçiler; cell colours such as LightCoral are left as the
    ''' grid has them.
    ''' </summary>
    Sub DizidenNöbetçiAl()
        With GridNöbetYerleri
            For Satır = 1 To .Rows.Count - 1
                For Sütun = 3 To .ColumnCount - 1
                    .Rows(Satır).Cells(Sütun).Value = NBTçiler(Satır, Sütun - 3)
                Next
            Next Satır
        End With
    End Sub
    Sub DiğerHaftalaraAktar()
    End Sub
    ''' <summary>
    ''' Rotates every day column down by one slot among its movable rows, which are rows that are
    ''' neither LightCoral nor x/X. With rows 1 to 4 holding A, B, C, D and none fixed, the result
    ''' is D, A, B, C. With row 2 LightCoral it is D, B, A, C, since B stays and A jumps over it.
    ''' </summary>
    Private Sub BtnAsagi_Click(sender As Object, e As EventArgs) Handles BtnAsagi.Click
        With GridNöbetYerleri
            Dim SonSatır As Integer = 1
            Dim boşluk As Integer = 1
            Dim atanacak As String = ""
            For Sütun = 3 To .ColumnCount - 1
                NbtGünü = .Columns(Sütun).HeaderText
                ' Each column starts again from the last row; row 0, the date row, is never read
                ' or written by the walk.
                SonSatır = .Rows.Count - 1
                boşluk = 1

                ' The wrapped name comes from the last row that is neither LightCoral nor x/X.
                Do While SonSatır > 1 And (.Rows(SonSatır).Cells(Sütun).Style.BackColor = Color.LightCoral Or .Rows(SonSatır).Cells(Sütun).Value = "x" Or .Rows(SonSatır).Cells(Sütun).Value = "X")
                    SonSatır -= 1
                Loop
                ' Held aside because the walk below overwrites that row first.
                atanacak = .Rows(SonSatır).Cells(Sütun).Value
                ' The source row SonSatır - boşluk must stay at 1 or higher, so the date row is
                ' never used as a source.
                While (SonSatır - boşluk > 0)
                    If SonSatır <= 0 Then Exit While
                    ' SonSatır is the row being filled; a LightCoral target is passed over instead
                    ' of filled.
                    If .Rows(SonSatır).Cells(Sütun).Style.BackColor = Color.LightCoral Then
                        SonSatır -= 1
                    Else
                        ' boşluk grows past LightCoral and x/X rows above the target, so a name
                        ' can jump over several fixed rows in one move.
                        If .Rows(SonSatır - boşluk).Cells(Sütun).Style.BackColor = Color.LightCoral Then
                            boşluk += 1
                        Else
                            If .Rows(SonSatır - boşluk).Cells(Sütun).Value = "x" Or .Rows(SonSatır - boşluk).Cells(Sütun).Value = "X" Then
                                boşluk += 1
                            Else
                                ' An x/X target is skipped and left in place.
                                If .Rows(SonSatır).Cells(Sütun).Value = "x" Or .Rows(SonSatır).Cells(Sütun).Value = "X" Then
                                    SonSatır -= 1
                                Else
                                    ' After the move, the emptied source row becomes the next
                                    ' target and the gap resets to 1.
                                    .Rows(SonSatır).Cells(Sütun).Value = .Rows(SonSatır - boşluk).Cells(Sütun).Value
                                    .Rows(SonSatır - boşluk).Cells(Sütun).Value = ""
                                    SonSatır -= boşluk
                                    boşluk = 1
                                    ' Refresh repaints the grid between moves without handling
                                    ' other pending clicks while the column is half rotated.
                                    .Refresh()
                                End If
                            End If
                        End If
                    End If
                End While
                ' The row where the walk stopped receives the name held aside. When every row from
                ' the last up to row 2 is fixed, SonSatır is 1 and row 1 is written back with its
                ' own value.
                .Rows(SonSatır).Cells(Sütun).Value = atanacak
                .Refresh()
            Next
        End With
    End Sub

    ''' <summary>
    ''' Mirror of BtnAsagi_Click: every day column moves up by one among rows that are neither
    ''' LightCoral nor x/X, and the first movable name wraps to the bottom. Rows A, B, C, D become
    ''' B, C, D, A.
    ''' </summary>
    Private Sub BtnYukari_Click(sender As Object, e As EventArgs) Handles BtnYukari.Click
        With GridNöbetYerleri
            Dim SonSatır As Integer = 1
            Dim boşluk As Integer = 1
            Dim atanacak As String = ""
            For Sütun = 3 To .ColumnCount - 1
                NbtGünü = .Columns(Sütun).HeaderText
                SonSatır = 1
                boşluk = 1
                ' Skips leading LightCoral and x/X rows so the wrapped name comes from the first
                ' row that is neither; it stops at the last row.
                Do
                    atanacak = .Rows(SonSatır).Cells(Sütun).Value
                    If SonSatır < .Rows.Count - 1 And (.Rows(SonSatır).Cells(Sütun).Style.BackColor = Color.LightCoral Or .Rows(SonSatır).Cells(Sütun).Value = "x" Or .Rows(SonSatır).Cells(Sütun).Value = "X") Then
                        SonSatır += 1
                    Else
                        Exit Do
                    End If
                Loop
                ' The source row SonSatır + boşluk may reach the last row but never go past it.
                While (SonSatır + boşluk <= .Rows.Count - 1)
                    If SonSatır = .Rows.Count - 1 Then Exit While
                    If .Rows(SonSatır).Cells(Sütun).Style.BackColor = Color.LightCoral Then
                        SonSatır += 1
                    Else
                        ' Here the x/X test on the source comes before the LightCoral test, the
                        ' reverse of the downward walk; either test widens the gap, so the order
                        ' does not change the result.
                        If .Rows(SonSatır + boşluk).Cells(Sütun).Value = "x" Or .Rows(SonSatır + boşluk).Cells(Sütun).Value = "X" Then
                            boşluk += 1
                        Else

                            If .Rows(SonSatır + boşluk).Cells(Sütun).Style.BackColor = Color.LightCoral Then
                                boşluk += 1
                            Else
                                If .Rows(SonSatır).Cells(Sütun).Value = "x" Or .Rows(SonSatır).Cells(Sütun).Value = "X" Then
                                    SonSatır += 1
                                Else
                                    ' The source is emptied and becomes the next row to fill.
                                    .Rows(SonSatır).Cells(Sütun).Value = .Rows(SonSatır + boşluk).Cells(Sütun).Value
                                    .Rows(SonSatır + boşluk).Cells(Sütun).Value = ""
                                    SonSatır += boşluk
                                    boşluk = 1
                                    .Refresh()
                                End If
                            End If
                        End If
                    End If
                End While
                ' The wrapped name lands in the row where the walk stopped; if the skip above
                ' already reached the last row, that row gets its own value back.
                .Rows(SonSatır).Cells(Sütun).Value = atanacak
                .Refresh()
            Next
        End With
    End Sub

    ''' <summary>
    ''' Each pair of day buttons passes a fixed grid column, 3 through 9, to the single-column
    ''' rotations.
    ''' </summary>
    Private Sub BtnAsagiPZT_Click(sender As Object, e As EventArgs) Handles BtnAsagiPZT.Click
        Call AşagiDöndür(3)
    End Sub
    ''' <summary>
    ''' Same downward rotation as BtnAsagi_Click, limited to column xSütunNo; callers pass one of
    ''' the day columns 3 to 9.
    ''' </summary>
    Sub AşagiDöndür(ByVal xSütunNo As Integer)
        With GridNöbetYerleri
            Dim SonSatır As Integer = 1
            Dim boşluk As Integer = 1
            Dim atanacak As String = ""
            Dim Sütun = xSütunNo
            ' NbtGünü is the shared field that TabloNöbetGünüYeriAl also sets; after a rotation it
            ' holds this column's header.
            NbtGünü = .Columns(Sütun).HeaderText
            SonSatır = .Rows.Count - 1
            boşluk = 1

            ' On a grid with only row 0 and row 1, SonSatır starts at 1, the walk below never
            ' runs, and nothing moves.
            Do While SonSatır > 1 And (.Rows(SonSatır).Cells(Sütun).Style.BackColor = Color.LightCoral Or .Rows(SonSatır).Cells(Sütun).Value = "x" Or .Rows(SonSatır).Cells(Sütun).Value = "X")
                SonSatır -= 1
            Loop
            atanacak = .Rows(SonSatır).Cells(Sütun).Value
            While (SonSatır - boşluk > 0)
                If SonSatır <= 0 Then Exit While
                If .Rows(SonSatır).Cells(Sütun).Style.BackColor = Color.LightCoral Then
                    SonSatır -= 1
                Else
                    If .Rows(SonSatır - boşluk).Cells(Sütun).Style.BackColor = Color.LightCoral Then
                        boşluk += 1
                    Else
                        If .Rows(SonSatır - boşluk).Cells(Sütun).Value = "x" Or .Rows(SonSatır - boşluk).Cells(Sütun).Value = "X" Then
                            boşluk += 1
                        Else
                            If .Rows(SonSatır).Cells(Sütun).Value = "x" Or .Rows(SonSatır).Cells(Sütun).Value = "X" Then
                                SonSatır -= 1
                            Else
                                .Rows(SonSatır).Cells(Sütun).Value = .Rows(SonSatır - boşluk).Cells(Sütun).Value
                                .Rows(SonSatır - boşluk).Cells(Sütun).Value = ""
                                SonSatır -= boşluk
                                boşluk = 1
                                .Refresh()
                            End If
                        End If
                    End If
                End If
            End While
            .Rows(SonSatır).Cells(Sütun).Value = atanacak
            .Refresh()
        End With
    End Sub

    Private Sub BtnYukariPZT_Click(sender As Object, e As EventArgs) Handles BtnYukariPZT.Click
        Call YukariDöndür(3)
    End Sub
    ''' <summary>
    ''' Upward rotation of the single column xSütunNo, the one-column form of BtnYukari_Click.
    ''' </summary>
    Public Sub YukariDöndür(ByVal xSütunNo As Integer)
        With GridNöbetYerleri
            Dim SonSatır As Integer = 1
            Dim boşluk As Integer = 1
            Dim atanacak As String = ""
            Dim Sütun = xSütunNo
            NbtGünü = .Columns(Sütun).HeaderText
            SonSatır = 1
            boşluk = 1
            ' Same skip as in BtnYukari_Click.
            Do
                atanacak = .Rows(SonSatır).Cells(Sütun).Value
                If SonSatır < .Rows.Count - 1 And (.Rows(SonSatır).Cells(Sütun).Style.BackColor = Color.LightCoral Or .Rows(SonSatır).Cells(Sütun).Value = "x" Or .Rows(SonSatır).Cells(Sütun).Value = "X") Then
                    SonSatır += 1
                Else
                    Exit Do
                End If
            Loop
            ' With rows A, B and C and none fixed, the loop moves B to row 1 and C to row 2 and
            ' stops at row 3, which then gets A.
            While (SonSatır + boşluk <= .Rows.Count - 1)
                If SonSatır = .Rows.Count - 1 Then Exit While
                If .Rows(SonSatır).Cells(Sütun).Style.BackColor = Color.LightCoral Then
                    SonSatır += 1
                Else
                    If .Rows(SonSatır + boşluk).Cells(Sütun).Value = "x" Or .Rows(SonSatır + boşluk).Cells(Sütun).Value = "X" Then
                        boşluk += 1
                    Else

                        If .Rows(SonSatır + boşluk).Cells(Sütun).Style.BackColor = Color.LightCoral Then
                            boşluk += 1
                        Else
                            If .Rows(SonSatır).Cells(Sütun).Value = "x" Or .Rows(SonSatır).Cells(Sütun).Value = "X" Then
                                SonSatır += 1
                            Else
                                .Rows(SonSatır).Cells(Sütun).Value = .Rows(SonSatır + boşluk).Cells(Sütun).Value
                                .Rows(SonSatır + boşluk).Cells(Sütun).Value = ""
                                SonSatır += boşluk
                                boşluk = 1
                                .Refresh()
                            End If
                        End If
                    End If
                End If
            End While
            .Rows(SonSatır).Cells(Sütun).Value = atanacak
            .Refresh()
        End With
    End Sub

    ''' <summary>
    ''' Runs BtnGöster after every width change of any column, whether the change came from the user
    ''' or from code.
    ''' </summary>
    Private Sub GridNöbetYerleri_ColumnWidthChanged(sender As Object, e As DataGridViewColumnEventArgs) Handles GridNöbetYerleri.ColumnWidthChanged
        Call BtnGöster()
    End Sub

    Private Sub BtnAsagiSAL_Click(sender As Object, e As EventArgs) Handles BtnAsagiSAL.Click
        Call AşagiDöndür(4)
    End Sub

    Private Sub BtnYukariSAL_Click(sender As Object, e As EventArgs) Handles BtnYukariSAL.Click
        Call YukariDöndür(4)
    End Sub

    Private Sub BtnAsagiCAR_Click(sender As Object, e As EventArgs) Handles BtnAsagiCAR.Click
        Call AşagiDöndür(5)
    End Sub

    Private Sub BtnYukariCAR_Click(sender As Object, e As EventArgs) Handles BtnYukariCAR.Click
        Call YukariDöndür(5)
    End Sub

    Private Sub BtnAsagiPER_Click(sender As Object, e As EventArgs) Handles BtnAsagiPER.Click
        Call AşagiDöndür(6)
    End Sub

    Private Sub BtnYukariPER_Click(sender As Object, e As EventArgs) Handles BtnYukariPER.Click
        Call YukariDöndür(6)
    End Sub

    Private Sub BtnAsagiCUM_Click(sender As Object, e As EventArgs) Handles BtnAsagiCUM.Click
        Call AşagiDöndür(7)
    End Sub

    Private Sub BtnYukariCUM_Click(sender As Object, e As EventArgs) Handles BtnYukariCUM.Click
        Call YukariDöndür(7)
    End Sub

    Private Sub BtnAsagiCMT_Click(sender As Object, e As EventArgs) Handles BtnAsagiCMT.Click
        Call AşagiDöndür(8)
    End Sub

    Private Sub BtnYukariCMT_Click(sender As Object, e As EventArgs) Handles BtnYukariCMT.Click
        Call YukariDöndür(8)
    End Sub

    Private Sub BtnAsagiPAZ_Click(sender As Object, e As EventArgs) Handles BtnAsagiPAZ.Click
        Call AşagiDöndür(9)
    End Sub

    Private Sub BtnYukariPAZ_Click(sender As Object, e As EventArgs) Handles BtnYukariPAZ.Click
        Call YukariDöndür(9)
    End Sub
    Private Sub Frm44NöbetYeriBelirleme2_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        Dim pW As Integer = Me.Width
        Dim pH As Integer = Me.Height
        ' Width is scaled by 4 / 11.4 and converted to Integer, so a form 1140 pixels wide gives a
        ' box 400 wide; the height copies the form's height.
        GBoxÖgrt.Size = New Size(Me.Width * 4 / 11.4, pH)
    End Sub
    ''' <summary>
    ''' For each teacher row, finds the teacher's name in the roster grid, shows the found day,
    ''' place, status and place code in cells 3 to 6, and stores the same four values in
    ''' ProgramBilgileri.
    ''' </summary>
    Private Sub BtnEkdersAktar_Click(sender As Object, e As EventArgs) Handles BtnEkdersAktar.Click
        With GridÖgretmenler
            For sn = 0 To .Rows.Count - 1
                Dim xTcNo As String = .Rows(sn).Cells(1).Value
                Dim xAD As String = .Rows(sn).Cells(2).Value
                ' The name is the text searched for in the roster cells, and the tcno is the key.
                Call TabloNöbetGünüYeriAl(xAD)
                ' These values come from the shared fields that TabloNöbetGünüYeriAl just set, so
                ' that call must stay directly before these lines.
                .Rows(sn).Cells(3).Value = NbtGünü
                .Rows(sn).Cells(4).Value = NbtYeri
                .Rows(sn).Cells(5).Value = NbtDrum
                .Rows(sn).Cells(6).Value = NbtYerKodu

                rs0 = New Recordset
                Dim sorgu As String = "Select * from ProgramBilgileri where tcno='" & Replace(xTcNo, "'", "''") & "'"
                rs0.Open(sorgu, conn, CursorTypeEnum.adOpenDynamic, LockTypeEnum.adLockOptimistic)
                ' An empty result inserts a row keyed by tcno. Otherwise only the four duty fields
                ' of every existing row of the teacher change. Empty values from a teacher missing
                ' in the roster are written too, clearing an earlier stored duty.
                If rs0.EOF And rs0.BOF Then
                    rs0.AddNew()
                    rs0.Fields("tcno").Value = xTcNo
                    rs0.Fields("nöbetgünü").Value = NbtGünü
                    rs0.Fields("nöbetyeri").Value = NbtYeri
                    rs0.Fields("nöbetdurumu").Value = NbtDrum
                    rs0.Fields("nöbetyerkodu").Value = NbtYerKodu
                    rs0.Update()
                Else
                    Do While rs0.EOF <> True
                        rs0.Fields("nöbetgünü").Value = NbtGünü
                        rs0.Fields("nöbetyeri").Value = NbtYeri
                        rs0.Fields("nöbetdurumu").Value = NbtDrum
                        rs0.Fields("nöbetyerkodu").Value = NbtYerKodu
                        rs0.Update()
                        rs0.MoveNext()
                    Loop
                End If
                ' The recordset is closed inside the loop, so each teacher gets its own query.
                rs0.Close()
                RS0 = Nothing
            Next
        End With
    End Sub
    ''' <summary>
    ''' Scans the roster row by row from row 1, and within a row from column 3 rightward, and stops
    ''' at the first cell equal to xAD; a name placed twice reports only the earlier slot in that
    ''' order.
    ''' </summary>
    Public Sub TabloNöbetGünüYeriAl(xAD As String)
        ' The four fields are cleared first, so a name that is not found leaves them all empty
        ' rather than holding the previous teacher's values.
        NbtGünü = ""
        NbtYeri = ""
        NbtDrum = ""
        NbtYerKodu = ""

        With GridNöbetYerleri
            For satır = 1 To .Rows.Count - 1
                For s = 3 To .ColumnCount - 1
                    ' The whole cell value must equal xAD; a cell that only contains the name does
                    ' not match.
                    If .Rows(satır).Cells(s).Value = xAD Then
                        NbtGünü = .Columns(s).HeaderText
                        NbtYerKodu = .Rows(satır).Cells(1).Value
                        NbtYeri = .Rows(satır).Cells(2).Value
                        ' A LightCoral cell is reported as "SABİT" and any other colour as
                        ' "DÖNERLİ", the same colour the rotations hold in place.
                        NbtDrum = If(.Rows(satır).Cells(s).Style.BackColor = Color.LightCoral, "SABİT", "DÖNERLİ")
                        Exit Sub
                    End If
                Next
            Next
        End With

    End Sub

    ''' <summary>
    ''' Opens the options dialog. Only on OK does it fill GridNöbetTablosu with teachers and then
    ''' deputies, then print with the row height, font size and HaftaSonuYok flag chosen there.
    ''' </summary>
    Private Sub BtnYazdirTekTablo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnYazdirTekTablo.Click
        Dim frm As New Frm44NöbetTektabloSeçenekleri
        Dim dlr = frm.ShowDialog()

        If dlr = System.Windows.Forms.DialogResult.OK Then
            TekNöbetTablosuÖgretmenAl()
            TekNöbetTablosuMüdYrdAl()
            YazdirTekTablo(frm.SatırYüksekligi, frm.FontSize, frm.HaftaSonuYok)
        End If
        ' A form shown with ShowDialog is hidden, not disposed, when it closes, which is why its
        ' properties can still be read above; Dispose then runs on both the OK path and the other
        ' paths.
        frm.Dispose()

    End Sub

    ''' <summary>
    ''' Columns 0 and 1 are left as they are, and cell 1 is read as each row's name. Every cell from
    ''' column 2 on is replaced with what TekTabloyaNöbetciAl returns for that name and the column's
    ''' header text.
    ''' </summary>
    Sub TekNöbetTablosuÖgretmenAl()
        With GridNöbetTablosu
            For Sütun = 2 To .ColumnCount - 1
                Dim kolon_adı = .Columns(Sütun).HeaderText
                For Satır = 0 To .Rows.Count - 1
                    Dim xAdı As String = .Rows(Satır).Cells(1).Value
                    .Rows(Satır).Cells(Sütun).Value = TekTabloyaNöbetciAl(xAdı, kolon_adı)
                Next
            Next
        End With
    End Sub

End Class
