' Lets the user assign teachers to duty places on weekdays, using two grids that are kept in step
' and written back to the database. On load, teachers are read with their saved duty day, place,
' status and place code, except those whose role starts with the two principal titles. The place
' grid is built with one row per slot of each place, and each teacher is then dropped into the
' first free slot that matches their day and place code. Clicks select a teacher in both grids and
' show them in the labels, double-clicks move a teacher or take them off duty, and the context
' menu pins or unpins a teacher. The Nbt fields are scratch state that many methods overwrite, so
' they only hold meaningful values right after the call that filled them, and Kaydet rewrites
' every teacher's record after each change.
Imports System.ComponentModel

Public Class Frm44NöbetYeriBelirleme
    ''' <summary>
    ''' Scratch fields for one teacher's TC number, name, duty day, place text, status and place
    ''' code; NöbetGünüAl, ÖgretmenSec, the click handlers and Kaydet each overwrite whatever the
    ''' previous call left here.
    ''' </summary>
    Private NbtTCNO As String
    Private NbtÖgrt As String
    Private NbtGünü As String
    Private NbtYeri As String
    Private NbtDrum As String
    Private NbtYerKodu As String
    ''' <summary>
    ''' Order matters: the teacher grid must be filled before NöbetleriTabloyaAl reads it, and the
    ''' place grid must exist before teachers can be put into its slots.
    ''' </summary>
    Private Sub Frm44NöbetYeriBelirleme_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Icon = My.Forms.AnaFrm2.Icon
        ÖgretmenYükle()
        NöbetYerleriEkle()
        NöbetleriTabloyaAl()


        'SEÇİM YAPMADAN ÖNCE
        With GridÖgretmenler
            If .Rows.Count > 0 Then
                ' Selecting the name cell of the first row does what a click would do, so the
                ' labels and the highlighted slot show the first teacher when the form opens; with
                ' no teachers this block is skipped and the labels stay unchanged.
                .CurrentCell = .Rows(0).Cells(2)
                NbtÖgrt = .Rows(.CurrentCell.RowIndex).Cells(2).Value
                NbtGünü = .Rows(.CurrentCell.RowIndex).Cells(3).Value
                NbtYeri = .Rows(.CurrentCell.RowIndex).Cells(4).Value
                NbtDrum = .Rows(.CurrentCell.RowIndex).Cells(5).Value
                NbtYerKodu = .Rows(.CurrentCell.RowIndex).Cells(6).Value

                LBLsecilenÖgrt.Text = NbtÖgrt
                LBLsecilenGün.Text = NbtGünü
                LBLsecilenYer.Text = NbtYeri
                LBLsecilenDurum.Text = NbtDrum
                LBLsecilenYerKodu.Text = NbtYerKodu

                TabloÖgretmenSec(NbtÖgrt)

            End If
        End With
    End Sub
    ''' <summary>
    ''' Builds the place grid from NöbetYerleri. A place gets as many rows as its largest count
    ''' across the seven day fields, with at least one row, and a day cell is marked X in any row
    ''' beyond that day's count.
    ''' </summary>
    Public Sub NöbetYerleriEkle()


        With GridNöbetYerleri
            ' i is a 1-based row counter, and Rows(i - 1) is the row just added; this holds only
            ' while rows are appended to the end of an unsorted grid, so sorting waits until all
            ' rows are in.
            Dim i = .Rows.Count + 1

            Dim Renk1 As Color = Color.LemonChiffon
            Dim Renk = Color.AliceBlue

            rs = New ADODB.Recordset

            Dim SQLcümlesi As String
            SQLcümlesi = "Select * from NöbetYerleri"

            rs.Open(SQLcümlesi, conn, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)
            If rs.EOF Then
            Else
                rs.MoveFirst()

                Dim YerRengi As Color = Renk1

                Do While rs.EOF <> True

                    ' Example: PAZARTESİ=2, SALI=0 and the other fields empty give NbtSayi 2. Null
                    ' or empty fields become 0 through Val of the text, and the start value of 1
                    ' keeps a place with no counts visible as a single row.
                    Dim NbtSayi = 1

                    If Val(rs.Fields("PAZARTESİ").Value & "") > NbtSayi Then NbtSayi = Val(rs.Fields("PAZARTESİ").Value & "")
                    If Val(rs.Fields("SALI").Value & "") > NbtSayi Then NbtSayi = Val(rs.Fields("SALI").Value & "")
                    If Val(rs.Fields("ÇARŞAMBA").Value & "") > NbtSayi Then NbtSayi = Val(rs.Fields("ÇARŞAMBA").Value & "")
                    If Val(rs.Fields("PERŞEMBE").Value & "") > NbtSayi Then NbtSayi = Val(rs.Fields("PERŞEMBE").Value & "")
                    If Val(rs.Fields("CUMA").Value & "") > NbtSayi Then NbtSayi = Val(rs.Fields("CUMA").Value & "")
                    If Val(rs.Fields("CUMARTESİ").Value & "") > NbtSayi Then NbtSayi = Val(rs.Fields("CUMARTESİ").Value & "")
                    If Val(rs.Fields("PAZAR").Value & "") > NbtSayi Then NbtSayi = Val(rs.Fields("PAZAR").Value & "")

                    For h = 1 To NbtSayi
                        Dim row As String() = New String() {i.ToString}
                        .Rows.Add(row)

                        ' The slot code is the place's sıra text followed by the slot number, so
                        ' sıra 3 gives 31 and 32; NöbetleriTabloyaAl and the double-click handler
                        ' match teachers to rows by this code.
                        .Rows(i - 1).Cells(1).Value = rs.Fields("sıra").Value & h
                        ' The place text shown here, and later saved as a teacher's place, is the
                        ' sıra, a parenthesis and the place name, e.g. 3) name.
                        .Rows(i - 1).Cells(2).Value = rs.Fields("sıra").Value & ") " & rs.Fields("yeradı").Value & ""
                        .Rows(i - 1).DefaultCellStyle.BackColor = YerRengi


                        ' Columns 0 to 2 get light blue. From column 3 on, each header is used as
                        ' a field name of NöbetYerleri, so the day headers must match those field
                        ' names exactly.
                        For n = 0 To .ColumnCount - 1
                            If n > 2 Then
                                ' With the example above, slot 1 marks SALI as X because 0 < 1,
                                ' and slot 2 marks SALI but not PAZARTESİ, because 2 < 2 is false.
                                If Val(rs.Fields(.Columns(n).HeaderText).Value & "") < h Then
                                    .Rows(i - 1).Cells(n).Value = "X"
                                    .Rows(i - 1).Cells(n).Style.BackColor = Color.Gray
                                End If
                            Else
                                .Rows(i - 1).Cells(n).Style.BackColor = Color.LightBlue
                            End If
                        Next

                        i = i + 1

                    Next


                    ' The colour alternates per place, not per row, so all slots of one place
                    ' share a colour and neighbouring places differ.
                    If YerRengi = Renk1 Then
                        YerRengi = Renk
                    Else
                        YerRengi = Renk1
                    End If


                    rs.MoveNext()
                Loop
            End If
            rs.Close()
            rs = Nothing

            ' Sorting by the code column orders slots as text. Sorting is then disabled so a
            ' header click cannot reorder the grid; later lookups go by code, not by position.
            .Sort(.Columns(1), System.ComponentModel.ListSortDirection.Ascending)
            For n = 0 To .ColumnCount - 1
                .Columns(n).SortMode = DataGridViewColumnSortMode.NotSortable
            Next
        End With
    End Sub
    ''' <summary>
    ''' Reloads the teacher grid from Ögretmenler, calling NöbetGünüAl for each teacher and copying
    ''' the fields it sets into columns 3 to 6.
    ''' </summary>
    Public Sub ÖgretmenYükle()

        With GridÖgretmenler
            .Rows.Clear()
            Dim i = .Rows.Count + 1
            rs = New ADODB.Recordset

            Dim SQLcümlesi As String
            SQLcümlesi = "Select * from Ögretmenler"

            rs.Open(SQLcümlesi, conn, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)
            If rs.EOF Then
            Else
                rs.MoveFirst()

                Do While rs.EOF <> True


                    ' Teachers whose role starts with either ten-character prefix are left out,
                    ' and i is not advanced for them, so the counter stays in step with the grid.
                    If Mid(rs.Fields("görevi").Value & "", 1, 10) = "MÜDÜR YARD" Or Mid(rs.Fields("görevi").Value & "", 1, 10) = "OKUL MÜDÜR" Then
                    Else

                        Dim row As String() = New String() {i.ToString}
                        .Rows.Add(row)

                        .Rows(i - 1).Cells(1).Value = rs.Fields("tcno").Value & ""
                        .Rows(i - 1).Cells(2).Value = rs.Fields("adısoyadı").Value & ""
                        ' NöbetGünüAl fills the Nbt fields for this TC number, and the next lines
                        ' read them; they are empty when no record exists.
                        NöbetGünüAl(rs.Fields("tcno").Value & "")
                        .Rows(i - 1).Cells(3).Value = NbtGünü
                        .Rows(i - 1).Cells(4).Value = NbtYeri
                        .Rows(i - 1).Cells(5).Value = NbtDrum
                        .Rows(i - 1).Cells(6).Value = NbtYerKodu

                        ' An empty status is shown as DÖNERLİ only for teachers with a duty day,
                        ' since the next branch clears it again for those without one.
                        If NbtDrum = "" Then .Rows(i - 1).Cells(5).Value = "DÖNERLİ"

                        ' Both an empty day and the text Nöbet tutmuyor, which Kaydet writes for
                        ' empty days, mean no duty and give a yellow row.
                        If .Rows(i - 1).Cells(3).Value = "" Or .Rows(i - 1).Cells(3).Value = "Nöbet tutmuyor" Then
                            .Rows(i - 1).DefaultCellStyle.BackColor = Color.Yellow
                            .Rows(i - 1).Cells(5).Value = ""
                        Else
                            .Rows(i - 1).DefaultCellStyle.BackColor = Color.White


                        End If

                        ' SABİT is checked last, so a pinned teacher's row is coral whatever
                        ' colour was chosen above; the check reads the field, which still holds
                        ' this teacher's status.
                        If NbtDrum = "SABİT" Then
                            .Rows(i - 1).DefaultCellStyle.BackColor = Color.LightCoral
                        End If


                        i = i + 1

                    End If
                    rs.MoveNext()
                Loop
            End If
            rs.Close()
            rs = Nothing
        End With

    End Sub
    ''' <summary>
    ''' Places every listed teacher into the place grid: it finds the column whose header equals the
    ''' teacher's day, then the first row with the teacher's place code whose cell is still empty.
    ''' </summary>
    Public Sub NöbetleriTabloyaAl()
        With GridÖgretmenler
            For satır = 0 To .Rows.Count - 1

                NbtÖgrt = .Rows(satır).Cells(2).Value
                NbtGünü = .Rows(satır).Cells(3).Value
                NbtYeri = .Rows(satır).Cells(4).Value
                NbtDrum = .Rows(satır).Cells(5).Value
                NbtYerKodu = .Rows(satır).Cells(6).Value

                For sütun = 2 To GridNöbetYerleri.ColumnCount - 1
                    If GridNöbetYerleri.Columns(sütun).HeaderText = NbtGünü Then
                        For satırbul = 0 To GridNöbetYerleri.Rows.Count - 1
                            If GridNöbetYerleri.Rows(satırbul).Cells(1).Value = NbtYerKodu Then
                                ' X cells are not empty, so closed slots are skipped, and an unset
                                ' cell value compares equal to an empty string in VB, so new cells
                                ' count as free. If every slot of that place and day is taken, the
                                ' teacher does not appear in this grid.
                                If GridNöbetYerleri.Rows(satırbul).Cells(sütun).Value = "" Then
                                    GridNöbetYerleri.Rows(satırbul).Cells(sütun).Value = NbtÖgrt
                                    ' Coral in the place grid marks a pinned teacher, and the
                                    ' right-click handler reads that colour to choose between pin
                                    ' and unpin.
                                    If NbtDrum = "SABİT" Then
                                        GridNöbetYerleri.Rows(satırbul).Cells(sütun).Style.BackColor = Color.LightCoral
                                    End If
                                    Exit For
                                End If
                            End If
                        Next
                    End If
                Next


            Next
        End With

    End Sub
    ''' <summary>
    ''' Loads one teacher's duty day, place, status and place code from ProgramBilgileri into the
    ''' Nbt fields. The fields are cleared first so that a teacher without a record does not inherit
    ''' the previous teacher's values.
    ''' </summary>
    Public Sub NöbetGünüAl(TcNo As String)

        NbtGünü = ""
        NbtYeri = ""
        NbtDrum = ""
        NbtYerKodu = ""

        rs0 = New ADODB.Recordset
        Dim SQLcümlesi As String
        SQLcümlesi = "Select * from ProgramBilgileri where tcno=?"

        Dim Komut As New ADODB.Command
        Komut.ActiveConnection = conn
        Komut.CommandText = SQLcümlesi
        ' The TC number is passed as a parameter rather than joined into the SQL text.
        Komut.Parameters.Append(Komut.CreateParameter("tcno", ADODB.DataTypeEnum.adVarWChar, ADODB.ParameterDirectionEnum.adParamInput, 255, TcNo))

        rs0.Open(Komut, , ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)
        If rs0.EOF Then
        Else
            rs0.MoveFirst()

            ' Only the first matching record is read; Exit Do leaves the loop after one pass.
            Do While rs0.EOF <> True

                NbtGünü = rs0.Fields("nöbetgünü").Value & ""
                NbtYeri = rs0.Fields("nöbetyeri").Value & ""
                NbtDrum = rs0.Fields("nöbetdurumu").Value & ""
                NbtYerKodu = rs0.Fields("nöbetyerkodu").Value & ""

                Exit Do

            Loop
        End If
        rs0.Close()
        rs0 = Nothing

    End Sub

    Private Sub GridÖgretmenler_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles GridÖgretmenler.CellContentClick

    End Sub

    Private Sub GridNöbetYerleri_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles GridNöbetYerleri.CellContentClick

    End Sub

    ''' <summary>
    ''' Clicking an assigned slot finds that teacher by name in the teacher grid and shows their
    ''' data in the labels. X cells, empty cells, the first three columns and header clicks do
    ''' nothing.
    ''' </summary>
    Private Sub GridNöbetYerleri_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles GridNöbetYerleri.CellClick
        With GridNöbetYerleri
            If e.RowIndex < 0 Then Exit Sub
            If .CurrentCell.ColumnIndex > 2 Then
                If .Rows(.CurrentCell.RowIndex).Cells(.CurrentCell.ColumnIndex).Value = "X" Then Exit Sub
                If .Rows(.CurrentCell.RowIndex).Cells(.CurrentCell.ColumnIndex).Value <> "" Then

                    ' ÖgretmenSec loads the rest of the fields from the first teacher row with
                    ' this name, so the labels show the status and place stored there.
                    NbtÖgrt = .Rows(.CurrentCell.RowIndex).Cells(.CurrentCell.ColumnIndex).Value
                    ÖgretmenSec(NbtÖgrt)

                    LBLsecilenÖgrt.Text = NbtÖgrt
                    LBLsecilenGün.Text = NbtGünü
                    LBLsecilenYer.Text = NbtYeri
                    LBLsecilenDurum.Text = NbtDrum
                    LBLsecilenYerKodu.Text = NbtYerKodu
                End If
            End If
        End With
    End Sub

    ''' <summary>
    ''' Double-click has three cases: on an empty slot it moves the teacher shown in the labels
    ''' there, on an X cell it warns, and on an occupied slot it takes that teacher off duty. Except
    ''' for header clicks and the first three columns, it then saves all teachers, including after
    ''' the warning.
    ''' </summary>
    Private Sub GridNöbetYerleri_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles GridNöbetYerleri.CellDoubleClick
        With GridNöbetYerleri
            ' A header double-click comes here too; it would act on the current cell.
            If e.RowIndex < 0 Then Exit Sub
            If .CurrentCell.ColumnIndex > 2 Then
                If .Rows(.CurrentCell.RowIndex).Cells(.CurrentCell.ColumnIndex).Value = "" Then
                    'DEĞİŞTİRİLECEK ÖĞRETMEN SEÇİLİYSE

                    ''''''''''ÖĞRETMENİ BU TABLOYU SİLİYORUM SONRA TEKRAR YERLEŞTİRİYORUM
                    NbtÖgrt = LBLsecilenÖgrt.Text
                    ' The labels, not the Nbt fields, are the source here, because they hold
                    ' whichever teacher the user last selected.
                    NbtGünü = LBLsecilenGün.Text
                    NbtYeri = LBLsecilenYer.Text
                    NbtDrum = LBLsecilenDurum.Text
                    NbtYerKodu = LBLsecilenYerKodu.Text


                    'BUNUN TABLODAKİNİ SİLDİRİYORUM
                    TabloÖgrtSil(NbtÖgrt)
                    ' The teacher's old slot is cleared before the new one is written.
                    ' TabloÖgrtSil stops at the first cell with that name, so a teacher placed
                    ' once is not left in two slots.
                    .Rows(.CurrentCell.RowIndex).Cells(.CurrentCell.ColumnIndex).Value = NbtÖgrt


                    ' The new assignment is read back from the grid: the day comes from the column
                    ' header, the code and place text from the row, and the status is reset to
                    ' DÖNERLİ, so a pinned teacher moved this way loses the pin.
                    NbtÖgrt = .Rows(.CurrentCell.RowIndex).Cells(.CurrentCell.ColumnIndex).Value
                    'GÜNÜ DE SEÇİLEN YERİN GÜNÜNDEN ALALIM
                    NbtGünü = .Columns(.CurrentCell.ColumnIndex).HeaderText
                    NbtYerKodu = .Rows(.CurrentCell.RowIndex).Cells(1).Value
                    NbtDrum = "DÖNERLİ"
                    NbtYeri = .Rows(.CurrentCell.RowIndex).Cells(2).Value

                    LBLsecilenÖgrt.Text = NbtÖgrt
                    LBLsecilenGün.Text = NbtGünü
                    LBLsecilenYer.Text = NbtYeri
                    LBLsecilenDurum.Text = NbtDrum
                    LBLsecilenYerKodu.Text = NbtYerKodu


                    ÖgretmenNöbetDegistir(NbtÖgrt, NbtGünü, NbtYeri, NbtDrum, NbtYerKodu)

                ElseIf .Rows(.CurrentCell.RowIndex).Cells(.CurrentCell.ColumnIndex).Value = "X" Then
                    MsgBox("Kapalı bölge. Nöbet yerleri bölümünden nöbet yerinin nöbetçi sayısını arttırın.", vbCritical, "UYARI")
                Else

                    ' An occupied slot is emptied. The teacher's row gets an empty day, place,
                    ' status and code, which turns it yellow, and Kaydet then stores Nöbet
                    ' tutmuyor for that teacher.
                    NbtÖgrt = .Rows(.CurrentCell.RowIndex).Cells(.CurrentCell.ColumnIndex).Value
                    'GÜNÜ DE SEÇİLEN YERİN GÜNÜNDEN ALALIM
                    NbtGünü = .Columns(.CurrentCell.ColumnIndex).HeaderText
                    NbtYerKodu = .Rows(.CurrentCell.RowIndex).Cells(1).Value
                    NbtDrum = "DÖNERLİ"
                    NbtYeri = .Rows(.CurrentCell.RowIndex).Cells(2).Value

                    LBLsecilenÖgrt.Text = NbtÖgrt
                    LBLsecilenGün.Text = NbtGünü
                    LBLsecilenYer.Text = NbtYeri
                    LBLsecilenDurum.Text = NbtDrum
                    LBLsecilenYerKodu.Text = NbtYerKodu

                    ÖgretmenNöbetDegistir(NbtÖgrt, "", "", "", "")
                    .Rows(.CurrentCell.RowIndex).Cells(.CurrentCell.ColumnIndex).Value = ""
                    .Rows(.CurrentCell.RowIndex).Cells(.CurrentCell.ColumnIndex).Style.BackColor = Color.Empty
                End If
                ' Kaydet rewrites every teacher, not only the changed one. It also leaves the Nbt
                ' fields holding the last teacher row's values, while the labels keep the
                ' selection.
                Kaydet()
            End If
        End With
    End Sub
    ''' <summary>
    ''' Clears the first cell from column 3 onward that holds this name and resets its colour;
    ''' columns are scanned before rows, so if the name appears more than once, the earliest day
    ''' column wins.
    ''' </summary>
    Public Sub TabloÖgrtSil(ÖgrtAd As String)

        With GridNöbetYerleri
            For sütun = 3 To .ColumnCount - 1
                For satırbul = 0 To .Rows.Count - 1
                    If .Rows(satırbul).Cells(sütun).Value = ÖgrtAd Then
                        .Rows(satırbul).Cells(sütun).Value = ""
                        .Rows(satırbul).Cells(sütun).Style.BackColor = Color.Empty
                        Exit Sub
                    End If
                Next
            Next
        End With
    End Sub
    ''' <summary>
    ''' Moves the teacher grid's selection to the first row with this name and loads that row into
    ''' the Nbt fields; if no row matches, the fields keep what they held before.
    ''' </summary>
    Public Sub ÖgretmenSec(ÖgrtAd As String)
        With GridÖgretmenler
            For satır = 0 To .Rows.Count - 1
                If .Rows(satır).Cells(2).Value = ÖgrtAd Then
                    .CurrentCell = .Rows(satır).Cells(2)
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
    ''' Writes the new day, place, status and code into every teacher row with this name and
    ''' recolours it by the same rules as ÖgretmenYükle; the selection ends on the last matching
    ''' row.
    ''' </summary>
    Public Sub ÖgretmenNöbetDegistir(ÖgrtAd As String, Gün As String, Yer As String, Durum As String, YerKodu As String)
        With GridÖgretmenler
            For satır = 0 To .Rows.Count - 1
                If .Rows(satır).Cells(2).Value = ÖgrtAd Then
                    .Rows(satır).Cells(3).Value = Gün
                    .Rows(satır).Cells(4).Value = Yer
                    .Rows(satır).Cells(5).Value = Durum
                    .Rows(satır).Cells(6).Value = YerKodu

                    .CurrentCell = .Rows(satır).Cells(2)

                    If .Rows(.CurrentCell.RowIndex).Cells(3).Value = "" Or .Rows(.CurrentCell.RowIndex).Cells(3).Value = "Nöbet tutmuyor" Then
                        .Rows(.CurrentCell.RowIndex).DefaultCellStyle.BackColor = Color.Yellow
                        'nöbet tutmuyor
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
    ''' <summary>
    ''' Shows the clicked teacher in the labels and, through TabloÖgretmenSec, highlights their slot
    ''' in the place grid; header clicks are ignored.
    ''' </summary>
    Private Sub GridÖgretmenler_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles GridÖgretmenler.CellClick
        With GridÖgretmenler
            If e.RowIndex < 0 Then Exit Sub
            NbtÖgrt = .Rows(.CurrentCell.RowIndex).Cells(2).Value
            NbtGünü = .Rows(.CurrentCell.RowIndex).Cells(3).Value
            NbtYeri = .Rows(.CurrentCell.RowIndex).Cells(4).Value
            NbtDrum = .Rows(.CurrentCell.RowIndex).Cells(5).Value
            NbtYerKodu = .Rows(.CurrentCell.RowIndex).Cells(6).Value

            LBLsecilenÖgrt.Text = NbtÖgrt
            LBLsecilenGün.Text = NbtGünü
            LBLsecilenYer.Text = NbtYeri
            LBLsecilenDurum.Text = NbtDrum
            LBLsecilenYerKodu.Text = NbtYerKodu

            TabloÖgretmenSec(NbtÖgrt)
        End With

    End Sub
    ''' <summary>
    ''' Scans every slot and moves the selection to each match in turn, so the last match in row
    ''' order ends up selected; with no match, the selection stays where it was.
    ''' </summary>
    Public Sub TabloÖgretmenSec(ÖgrtAd As String)
        With GridNöbetYerleri
            For satır = 0 To .Rows.Count - 1
                For sütun = 3 To .ColumnCount - 1
                    If .Rows(satır).Cells(sütun).Value = ÖgrtAd Then
                        .CurrentCell = .Rows(satır).Cells(sütun)
                    End If
                Next
            Next
        End With

    End Sub
    ''' <summary>
    ''' Writes each teacher row back to ProgramBilgileri by TC number. It inserts a record when none
    ''' exists and otherwise updates every record with that number.
    ''' </summary>
    Public Sub Kaydet()
        With GridÖgretmenler
            For satır = 0 To .Rows.Count - 1

                NbtTCNO = .Rows(satır).Cells(1).Value
                NbtÖgrt = .Rows(satır).Cells(2).Value
                NbtGünü = .Rows(satır).Cells(3).Value
                NbtYeri = .Rows(satır).Cells(4).Value
                NbtDrum = .Rows(satır).Cells(5).Value
                NbtYerKodu = .Rows(satır).Cells(6).Value

                ' An empty day is stored and shown as Nöbet tutmuyor. The place is emptied both in
                ' the grid and in the saved values, while the status and code are saved as read
                ' above.
                If NbtGünü = "" Then
                    .Rows(satır).Cells(3).Value = "Nöbet tutmuyor"
                    NbtGünü = "Nöbet tutmuyor"
                    NbtYeri = ""
                    .Rows(satır).Cells(4).Value = ""
                    .Rows(satır).Cells(5).Value = ""
                End If


                rs0 = New ADODB.Recordset
                Dim SQLcümlesi As String
                SQLcümlesi = "Select * from ProgramBilgileri where tcno=?"

                Dim Komut As New ADODB.Command
                Komut.ActiveConnection = conn
                Komut.CommandText = SQLcümlesi
                Komut.Parameters.Append(Komut.CreateParameter("tcno", ADODB.DataTypeEnum.adVarWChar, ADODB.ParameterDirectionEnum.adParamInput, 255, NbtTCNO))

                rs0.Open(Komut, , ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)
                If rs0.EOF Then
                    ' Besides the duty values, a new record gets fixed defaults: kod 500, and YOK
                    ' for rehberlikvar and kulüpvar.
                    rs0.AddNew()
                    rs0.Fields("tcno").Value = NbtTCNO
                    rs0.Fields("kod").Value = "500"
                    rs0.Fields("rehberlikvar").Value = "YOK"
                    rs0.Fields("kulüpvar").Value = "YOK"
                    rs0.Fields("nöbetgünü").Value = NbtGünü
                    rs0.Fields("nöbetyeri").Value = NbtYeri
                    rs0.Fields("nöbetdurumu").Value = NbtDrum
                    rs0.Fields("nöbetyerkodu").Value = NbtYerKodu
                    rs0.Update()

                Else
                    rs0.MoveFirst()
                    ' Every record with this TC number receives the same duty values.
                    Do While rs0.EOF <> True

                        rs0.Fields("nöbetgünü").Value = NbtGünü
                        rs0.Fields("nöbetyeri").Value = NbtYeri
                        rs0.Fields("nöbetdurumu").Value = NbtDrum
                        rs0.Fields("nöbetyerkodu").Value = NbtYerKodu
                        rs0.Update()

                        rs0.MoveNext()
                    Loop

                End If

                rs0.Close()
                rs0 = Nothing

            Next
        End With

    End Sub

    ''' <summary>
    ''' Pins the teacher in the current slot: it colours the cell coral, sets the status to SABİT in
    ''' the teacher grid and saves. Empty cells, X cells and the first three columns are ignored.
    ''' </summary>
    Private Sub SabitleToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SabitleToolStripMenuItem.Click
        With GridNöbetYerleri
            If .CurrentCell.ColumnIndex > 2 Then
                If .Rows(.CurrentCell.RowIndex).Cells(.CurrentCell.ColumnIndex).Value = "X" Then Exit Sub

                If .Rows(.CurrentCell.RowIndex).Cells(.CurrentCell.ColumnIndex).Value <> "" Then

                    NbtÖgrt = .Rows(.CurrentCell.RowIndex).Cells(.CurrentCell.ColumnIndex).Value
                    'GÜNÜ DE SEÇİLEN YERİN GÜNÜNDEN ALALIM
                    NbtGünü = .Columns(.CurrentCell.ColumnIndex).HeaderText
                    NbtYerKodu = .Rows(.CurrentCell.RowIndex).Cells(1).Value
                    NbtDrum = "SABİT"
                    NbtYeri = .Rows(.CurrentCell.RowIndex).Cells(2).Value

                    .Rows(.CurrentCell.RowIndex).Cells(.CurrentCell.ColumnIndex).Style.BackColor = Color.LightCoral

                    LBLsecilenÖgrt.Text = NbtÖgrt
                    LBLsecilenGün.Text = NbtGünü
                    LBLsecilenYer.Text = NbtYeri
                    LBLsecilenDurum.Text = NbtDrum
                    LBLsecilenYerKodu.Text = NbtYerKodu

                    ÖgretmenNöbetDegistir(NbtÖgrt, NbtGünü, NbtYeri, NbtDrum, NbtYerKodu)

                    Kaydet()

                End If
            End If
        End With

    End Sub

    ''' <summary>
    ''' Unpins: it sets the status back to DÖNERLİ, gives the cell the colour of the code cell in
    ''' the same row, which NöbetYerleriEkle set to light blue, and saves.
    ''' </summary>
    Private Sub SabitiKaldirToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SabitiKaldirToolStripMenuItem.Click
        With GridNöbetYerleri
            If .CurrentCell.ColumnIndex > 2 Then
                If .Rows(.CurrentCell.RowIndex).Cells(.CurrentCell.ColumnIndex).Value = "X" Then Exit Sub

                If .Rows(.CurrentCell.RowIndex).Cells(.CurrentCell.ColumnIndex).Value <> "" Then

                    NbtÖgrt = .Rows(.CurrentCell.RowIndex).Cells(.CurrentCell.ColumnIndex).Value
                    'GÜNÜ DE SEÇİLEN YERİN GÜNÜNDEN ALALIM
                    NbtGünü = .Columns(.CurrentCell.ColumnIndex).HeaderText
                    NbtYerKodu = .Rows(.CurrentCell.RowIndex).Cells(1).Value
                    NbtDrum = "DÖNERLİ"
                    NbtYeri = .Rows(.CurrentCell.RowIndex).Cells(2).Value

                    .Rows(.CurrentCell.RowIndex).Cells(.CurrentCell.ColumnIndex).Style.BackColor = .Rows(.CurrentCell.RowIndex).Cells(1).Style.BackColor

                    LBLsecilenÖgrt.Text = NbtÖgrt
                    LBLsecilenGün.Text = NbtGünü
                    LBLsecilenYer.Text = NbtYeri
                    LBLsecilenDurum.Text = NbtDrum
                    LBLsecilenYerKodu.Text = NbtYerKodu

                    ÖgretmenNöbetDegistir(NbtÖgrt, NbtGünü, NbtYeri, NbtDrum, NbtYerKodu)
                    Kaydet()

                End If
            End If
        End With

    End Sub

    ''' <summary>
    ''' On a right-click over an assigned slot, selects the slot, shows its teacher in the labels
    ''' and opens the context menu with only the item that fits: unpin for coral cells, pin
    ''' otherwise.
    ''' </summary>
    Private Sub GridNöbetYerleri_CellMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles GridNöbetYerleri.CellMouseClick
        If e.Button = Windows.Forms.MouseButtons.Right Then
            ' Both items are hidden first, so that on an early exit neither stays visible from an
            ' earlier right-click.
            SabitleToolStripMenuItem.Visible = False
            SabitiKaldirToolStripMenuItem.Visible = False

            With GridNöbetYerleri
                If e.RowIndex < 0 OrElse e.ColumnIndex < 0 Then Exit Sub
                ' The pin and unpin handlers act on CurrentCell, so it is moved to the
                ' clicked cell first.
                .CurrentCell = .Rows(e.RowIndex).Cells(e.ColumnIndex)
                If .CurrentCell.ColumnIndex > 2 Then
                    If .Rows(.CurrentCell.RowIndex).Cells(.CurrentCell.ColumnIndex).Value = "X" Then Exit Sub

                    If .Rows(.CurrentCell.RowIndex).Cells(.CurrentCell.ColumnIndex).Value <> "" Then
                        NbtÖgrt = .Rows(.CurrentCell.RowIndex).Cells(.CurrentCell.ColumnIndex).Value
                        'GÜNÜ DE SEÇİLEN YERİN GÜNÜNDEN ALALIM
                        NbtGünü = .Columns(.CurrentCell.ColumnIndex).HeaderText
                        NbtYerKodu = .Rows(.CurrentCell.RowIndex).Cells(1).Value
                        NbtYeri = .Rows(.CurrentCell.RowIndex).Cells(2).Value


                        LBLsecilenÖgrt.Text = NbtÖgrt
                        LBLsecilenGün.Text = NbtGünü
                        LBLsecilenYer.Text = NbtYeri
                        LBLsecilenYerKodu.Text = NbtYerKodu

                        ÖgretmenSec(NbtÖgrt)
                        ' The status is not held in the place grid, so it comes from the teacher
                        ' row that ÖgretmenSec just loaded into NbtDrum.
                        LBLsecilenDurum.Text = NbtDrum
                        ' DoEvents lets the label and selection changes paint before the menu
                        ' opens.
                        Application.DoEvents()

                        ' Coral is the only pinned marker here, so any other code that paints a
                        ' slot coral changes which menu item appears.
                        If .Rows(.CurrentCell.RowIndex).Cells(.CurrentCell.ColumnIndex).Style.BackColor = Color.LightCoral Then
                            SabitiKaldirToolStripMenuItem.Visible = True
                        Else
                            SabitleToolStripMenuItem.Visible = True
                        End If

                        ContextMenuStrip1.Show(MousePosition)
                    End If
                End If
            End With
        End If

    End Sub
End Class
