''' <summary>
''' Builds a weekly duty roster for staff whose role text starts with "MÜDÜR YARD" or "PANSİYON
''' MÜD". Loading fills GridMüdYrd from Ögretmenler, with each person's duty day from
''' ProgramBilgileri. It then adds one numbered row per listed person to GridNöbetTablo and drops
''' each person into the first empty cell of the column headed by their day. Values saved in
''' NöbetYerleriMüdYrd then overwrite rows whose label matches. Double-clicking a day cell toggles
''' the selected person in or out and rewrites the saved table.
''' </summary>
Public Class Frm44NöbMüdYrd2
    ''' <summary>
    ''' Hold the selected person's id, name and day; MüdYrdYükle, TabloNöbetciAL and both click
    ''' handlers overwrite them, so they reflect whichever ran last.
    ''' </summary>
    Dim NbtMYrd, NbtTcNo, NbtGünü As String
    Private Sub Frm44NöbMüdYrd2_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Icon = AnaFrm2.Icon
        ' Must run first, since TabloNöbetciAL sizes the roster from GridMüdYrd's rows, and
        ' TabloYükle runs last so saved assignments replace the automatic ones.
        MüdYrdYükle()
        TabloNöbetciAL()
        TabloYükle()

    End Sub
    Public Sub TabloYükle()
        Dim pGrid As DataGridView
        Dim sorgu As String
        pGrid = GridNöbetTablo

        Dim kytSay, kytSay1 As Integer

        rs = New ADODB.Recordset
        sorgu = "Select * from NöbetYerleriMüdYrd"
        rs.Open(sorgu, conn, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)
        If rs.BOF And rs.EOF Then

        Else
            rs.MoveFirst()
            Do While Not rs.EOF
                For kytSay = 0 To pGrid.Rows.Count - 1
                    ' Rows are matched by label (for example "2. NÖBETCİ MÜDÜR YARDIMCISI"); saved
                    ' records whose label has no row in the grid are ignored.
                    If pGrid.Rows(kytSay).Cells(1).Value = rs.Fields("nöbetci").Value & "" Then
                        For kytSay1 = 2 To pGrid.ColumnCount - 1
                            ' Each column header from index 2 on is used as a field name, so the
                            ' table must have a field with that exact name; & "" turns Null into
                            ' an empty string.
                            pGrid.Rows(kytSay).Cells(kytSay1).Value = rs.Fields(pGrid.Columns(kytSay1).HeaderText).Value & ""
                        Next
                    End If
                Next
                rs.MoveNext()
            Loop
        End If

        rs.Close()
        rs = Nothing
        pGrid = Nothing
    End Sub

    Public Sub TabloNöbetciAL()
        Dim pGrid As DataGridView
        Dim kytSay, smr, kytSay1 As Integer

        pGrid = GridNöbetTablo

        For kytSay = 0 To GridMüdYrd.Rows.Count - 1
            ' Next 1-based row number: with 3 rows already present, smr is 4 and the new row lands
            ' at index 3.
            smr = pGrid.Rows.Count + 1
            Dim Satır(0) As String
            Satır(0) = smr.ToString
            pGrid.Rows.Add(Satır)
            pGrid.Rows(smr - 1).Cells(1).Value = smr & ". NÖBETCİ MÜDÜR YARDIMCISI"
        Next

        For kytSay = 0 To GridMüdYrd.Rows.Count - 1
            NbtTcNo = GridMüdYrd.Rows(kytSay).Cells(1).Value
            NbtMYrd = GridMüdYrd.Rows(kytSay).Cells(2).Value
            NbtGünü = GridMüdYrd.Rows(kytSay).Cells(3).Value

            For kytSay1 = 2 To pGrid.ColumnCount - 1
                If pGrid.Columns(kytSay1).HeaderText = NbtGünü Then
                    For kytSay2 = 0 To pGrid.Rows.Count - 1
                        ' Fills the first empty cell, top to bottom, in the column whose header
                        ' equals the person's day; a day matching no header places the person
                        ' nowhere.
                        If pGrid.Rows(kytSay2).Cells(kytSay1).Value = "" Then
                            pGrid.Rows(kytSay2).Cells(kytSay1).Value = NbtMYrd
                            Exit For
                        End If
                    Next
                End If
            Next
        Next
        pGrid = Nothing


    End Sub
    Public Sub MüdYrdYükle()
        Dim pGrid As DataGridView
        Dim sorgu As String
        pGrid = GridMüdYrd
        pGrid.Rows.Clear()
        Dim smr As Integer
        ' Starts at 1 after the clear and rises only for matching staff, so it stays equal to the
        ' new row's index plus one.
        smr = pGrid.Rows.Count + 1
        rs = New ADODB.Recordset
        sorgu = "Select * from Ögretmenler"
        rs.Open(sorgu, conn, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)
        If rs.EOF Then

        Else

            rs.MoveFirst()
            Do While Not rs.EOF
                ' Mid is 1-based, so these compare the first 10 and first 12 characters of the
                ' role; a Null role becomes "" and never matches.
                If Mid(rs.Fields("görevi").Value & "", 1, 10) = "MÜDÜR YARD" Or
                   Mid(rs.Fields("görevi").Value & "", 1, 12) = "PANSİYON MÜD" Then

                    Dim Satır(0) As String
                    Satır(0) = smr.ToString
                    pGrid.Rows.Add(Satır)
                    pGrid.Rows(smr - 1).Cells(1).Value = rs.Fields("tcno").Value & ""
                    pGrid.Rows(smr - 1).Cells(2).Value = rs.Fields("adısoyadı").Value & ""
                    pGrid.Rows(smr - 1).Cells(3).Value = NöbetGünüAl(rs.Fields("tcno").Value & "")
                    smr = smr + 1
                End If
                rs.MoveNext()
            Loop


        End If

        rs.Close()
        rs = Nothing

        If pGrid.Rows.Count > 0 Then
            ' Preselecting the first row gives the double-click handler a current person even
            ' before any click in this grid.
            pGrid.CurrentCell = pGrid.Rows(0).Cells(2)
            NbtTcNo = pGrid.Rows(pGrid.CurrentCell.RowIndex).Cells(1).Value
            NbtMYrd = pGrid.Rows(pGrid.CurrentCell.RowIndex).Cells(2).Value
            NbtGünü = pGrid.Rows(pGrid.CurrentCell.RowIndex).Cells(3).Value
        End If

        pGrid = Nothing
    End Sub
    Public Function NöbetGünüAl(ByVal TcNo As String) As String
        Dim sorgu As String
        NöbetGünüAl = ""
        rs0 = New ADODB.Recordset
        ' Single quotes in the id are doubled so the value stays one string literal.
        sorgu = "Select * from ProgramBilgileri where tcno='" & Replace(TcNo & "", "'", "''") & "'"
        rs0.Open(sorgu, conn, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)

        If rs0.EOF Then

        Else
            rs0.MoveFirst()
            Do While Not rs0.EOF
                NöbetGünüAl = rs0.Fields("nöbetgünü").Value & ""
                ' Only the first matching record's day is returned; with no record the result
                ' stays "".
                Exit Do
            Loop
        End If
        rs0.Close()
        rs0 = Nothing

    End Function

    Private Sub GridMüdYrd_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles GridMüdYrd.CellContentClick
        ' Reads the row from CurrentCell rather than e, so it follows the grid's current
        ' selection.
        NbtTcNo = GridMüdYrd.Rows(GridMüdYrd.CurrentCell.RowIndex).Cells(1).Value
        NbtMYrd = GridMüdYrd.Rows(GridMüdYrd.CurrentCell.RowIndex).Cells(2).Value
        NbtGünü = GridMüdYrd.Rows(GridMüdYrd.CurrentCell.RowIndex).Cells(3).Value

    End Sub

    Private Sub GridNöbetTablo_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles GridNöbetTablo.CellContentClick

    End Sub

    Private Sub GridNöbetTablo_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles GridNöbetTablo.CellDoubleClick
        Dim pGrid As DataGridView
        pGrid = GridNöbetTablo
        ' Columns 0 and 1 hold the number and label; only day columns can be toggled.
        If pGrid.CurrentCell.ColumnIndex > 1 Then

            If pGrid.Rows(pGrid.CurrentCell.RowIndex).Cells(pGrid.CurrentCell.ColumnIndex).Value = "" Then

                NbtTcNo = GridMüdYrd.Rows(GridMüdYrd.CurrentCell.RowIndex).Cells(1).Value
                NbtMYrd = GridMüdYrd.Rows(GridMüdYrd.CurrentCell.RowIndex).Cells(2).Value
                NbtGünü = GridMüdYrd.Rows(GridMüdYrd.CurrentCell.RowIndex).Cells(3).Value

                ' Rejects a person already present anywhere in this day's column, warning without
                ' changing or saving anything.
                For kytSay = 0 To pGrid.Rows.Count - 1
                    If pGrid.Rows(kytSay).Cells(pGrid.CurrentCell.ColumnIndex).Value = NbtMYrd Then
                        MsgBox(NbtMYrd & " zaten kayıtlı.", vbCritical, "UYARI")
                        Exit Sub
                    End If
                Next

                pGrid.Rows(pGrid.CurrentCell.RowIndex).Cells(pGrid.CurrentCell.ColumnIndex).Value = NbtMYrd
            Else
                ' A filled cell is cleared rather than replaced, whoever is selected.
                pGrid.Rows(pGrid.CurrentCell.RowIndex).Cells(pGrid.CurrentCell.ColumnIndex).Value = ""

            End If
            pGrid = Nothing
            ' Runs after both assigning and clearing, so every change is persisted immediately.
            Kaydet()

        Else
            pGrid = Nothing
        End If

    End Sub

    Public Sub Kaydet()
        Dim pGrid As DataGridView
        Dim sorgu As String
        ' The table is deleted and rebuilt, so each save mirrors the grid exactly instead of
        ' adding to earlier saves.
        TabloSil(conn, "NöbetYerleriMüdYrd")
        DataTabloOlustur()
        rs = New ADODB.Recordset
        sorgu = "Select * from NöbetYerleriMüdYrd"
        rs.Open(sorgu, conn, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)
        pGrid = GridNöbetTablo
        For say = 0 To pGrid.Rows.Count - 1
            rs.AddNew()
            rs.Fields("sıra").Value = pGrid.Rows(say).Cells(0).Value
            rs.Fields("nöbetci").Value = pGrid.Rows(say).Cells(1).Value
            For say2 = 2 To pGrid.ColumnCount - 1
                ' Relies on headers matching the day columns that DataTabloOlustur ensures exist.
                rs.Fields(pGrid.Columns(say2).HeaderText).Value = pGrid.Rows(say).Cells(say2).Value
            Next
            rs.Update()
        Next

        pGrid = Nothing

        rs.Close()
        rs = Nothing

    End Sub
    Public Sub DataTabloOlustur()
        TabloAdı = "NöbetYerleriMüdYrd"
        If TabloKontrol(conn, TabloAdı) = False Then
            ' A new table starts with only sıra; the label and seven day columns are then passed
            ' to KolonKontrolEt_Ekle one by one.
            conn.Execute("Create TABLE " & TabloAdı & " (sıra Text)")
        End If
        KolonKontrolEt_Ekle(conn, TabloAdı, "nöbetci")
        KolonKontrolEt_Ekle(conn, TabloAdı, "PAZARTESİ")
        KolonKontrolEt_Ekle(conn, TabloAdı, "SALI")
        KolonKontrolEt_Ekle(conn, TabloAdı, "ÇARŞAMBA")
        KolonKontrolEt_Ekle(conn, TabloAdı, "PERŞEMBE")
        KolonKontrolEt_Ekle(conn, TabloAdı, "CUMA")
        KolonKontrolEt_Ekle(conn, TabloAdı, "CUMARTESİ")
        KolonKontrolEt_Ekle(conn, TabloAdı, "PAZAR")
    End Sub

    Private Sub BtnKapat_Click(sender As Object, e As EventArgs) Handles BtnKapat.Click
        Me.Close()
    End Sub

End Class
