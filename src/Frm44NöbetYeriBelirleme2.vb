' Sets up a form from several database tables. On load it fills three grids. GridNöbetYerleri gets
' one row per slot of each NöbetYerleri record. GridÖgretmenler gets teachers with their day,
' place and status. GridMüdYrd gets seven weekday rows with one column per NöbetYerleriMüdYrd
' record. Each loader puts a new ADODB recordset in rs, walks it from first to last record, and
' closes it before the next loader runs. NöbetYerleriEkle also appends one row per distinct place
' to GridNöbetTablosu, plus a final assistant-principal row. Button placement over the day columns
' runs last, because it reads header positions of columns that must already exist.
Partial Public Class Frm44NöbetYeriBelirleme2
    Inherits System.Windows.Forms.Form

    Friend WithEvents GridNöbetSirkü As DataGridView
    Friend WithEvents BtnYazİmzaSirküsü As Button
    Friend WithEvents DataGridViewTextBoxColumn22 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn23 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn24 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn26 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn27 As DataGridViewTextBoxColumn

    ''' <summary>
    ''' The call order matters here. NöbetYerleriEkle copies the existing header texts of
    ''' GridNöbetYerleri into its first row and uses them as field names. BtnGöster runs last
    ''' because it positions buttons from that grid's header cells.
    ''' </summary>
    Private Sub Frm44NöbetYeriBelirleme2_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Icon = AnaFrm2.Icon
        Dim WForm, HForm As Integer
        WForm = Me.Width
        HForm = Me.Height
        ' The teacher group box takes 4/11.4 of the form width and the full form height; a form
        ' 1140 pixels wide gives a box 400 pixels wide.
        GBoxÖgrt.Size = New Size(Me.Width * 4 / 11.4, HForm)
        NöbetYerleriEkle()
        ÖgretmenYükle()
        MüdYrdYükle()
        MenüMüdYrdAl()
        With GridNöbetciMüdYrd
            ' Rows and columns are both cleared first, so the grid ends up with exactly the four
            ' columns defined below, whatever it held before.
            .Rows.Clear() : .Columns.Clear()
            Dim TxtKolon As DataGridViewTextBoxColumn = New DataGridViewTextBoxColumn()
            TxtKolon = New DataGridViewTextBoxColumn With {.HeaderText = "SR", .FillWeight = 15, .ReadOnly = True}
            TxtKolon.DefaultCellStyle.BackColor = Color.LightBlue
            .Columns.Add(TxtKolon)

            TxtKolon = New DataGridViewTextBoxColumn With {.HeaderText = "TARİH", .FillWeight = 30, .ReadOnly = True}
            TxtKolon.DefaultCellStyle.BackColor = Color.LightBlue
            .Columns.Add(TxtKolon)
            TxtKolon = New DataGridViewTextBoxColumn With {.HeaderText = "GÜN", .FillWeight = 30, .ReadOnly = True}
            TxtKolon.DefaultCellStyle.BackColor = Color.LightBlue
            .Columns.Add(TxtKolon)
            ' Only the name column keeps the default background. Fill weights 15, 30, 30 and 90
            ' give it 90/165, about 55% of the width, when the grid fills its width.
            TxtKolon = New DataGridViewTextBoxColumn With {.HeaderText = "NÖBETÇİ MÜDÜR YARDIMCISI", .FillWeight = 90, .ReadOnly = True}
            .Columns.Add(TxtKolon)
        End With
        ' The range starts today and ends tomorrow. Both dates are passed to HaftaTarihAlMüdYrd as
        ' culture-formatted short date strings.
        DTbaşTarih.Value = Now.Date()
        DTsonTarih.Value = DateAdd("d", 1, DTbaşTarih.Value)
        HaftaYükle()
        ' Only the first ten characters of LBLhafta1's text are passed on; anything after them is
        ' dropped.
        HaftaTarihAlÖgrt(RBTNhafta1.Text, Mid(LBLhafta1.Text, 1, 10))
        HaftaTarihAlMüdYrd(DTbaşTarih.Value.ToShortDateString, DTsonTarih.Value.ToShortDateString)
        TabloMüdYrdAl()
        BtnGöster()
    End Sub
    ''' <summary>
    ''' Builds GridMüdYrd as seven weekday rows, Monday first. It then adds one column per
    ''' NöbetYerleriMüdYrd record, holding that record's value for each weekday.
    ''' </summary>
    Sub MüdYrdYükle()
        With GridMüdYrd
            .Rows.Clear() : .Columns.Clear()
            Dim TxtKolon As DataGridViewTextBoxColumn = New DataGridViewTextBoxColumn()
            TxtKolon = New DataGridViewTextBoxColumn With {.HeaderText = "SR", .FillWeight = 15, .ReadOnly = True}
            TxtKolon.DefaultCellStyle.BackColor = Color.LightBlue
            .Columns.Add(TxtKolon)
            TxtKolon = New DataGridViewTextBoxColumn With {.HeaderText = "GÜN", .FillWeight = 30, .ReadOnly = True}
            TxtKolon.DefaultCellStyle.BackColor = Color.LightBlue
            .Columns.Add(TxtKolon)
            Dim Sorgu As String
            ' Row i-1 gets the number i in column 0 and a weekday name in column 1. These names
            ' must match field names of NöbetYerleriMüdYrd, because the loop below reads fields by
            ' them.
            For i = 1 To 7
                Dim satır() As String = {i.ToString}
                .Rows.Add(satır)
                .Rows(i - 1).Cells(1).Value = "SR"
                If i = 1 Then .Rows(i - 1).Cells(1).Value = "PAZARTESİ"
                If i = 2 Then .Rows(i - 1).Cells(1).Value = "SALI"
                If i = 3 Then .Rows(i - 1).Cells(1).Value = "ÇARŞAMBA"
                If i = 4 Then .Rows(i - 1).Cells(1).Value = "PERŞEMBE"
                If i = 5 Then .Rows(i - 1).Cells(1).Value = "CUMA"
                If i = 6 Then .Rows(i - 1).Cells(1).Value = "CUMARTESİ"
                If i = 7 Then .Rows(i - 1).Cells(1).Value = "PAZAR"
            Next
            rs = New ADODB.Recordset
            Sorgu = "Select * from NöbetYerleriMüdYrd"
            rs.Open(Sorgu, conn, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)
            ' An empty table leaves only the SR and GÜN columns.
            If rs.EOF Then
            Else
                rs.MoveFirst()
                Do While rs.EOF = False
                    Dim sira As Integer = .ColumnCount - 1
                    Dim YeniKolon As DataGridViewTextBoxColumn = New DataGridViewTextBoxColumn()
                    ' The header number is the column count minus one, taken before adding. The
                    ' first record sees two columns and gets "MY1", the second gets "MY2", and so
                    ' on.
                    YeniKolon = New DataGridViewTextBoxColumn With {.HeaderText = "MY" & CStr(sira), .FillWeight = 60, .ReadOnly = True}
                    .Columns.Add(YeniKolon)
                    For j = 0 To .Rows.Count - 1
                        For i = sira + 1 To .ColumnCount - 1
                            If .Rows(j).Cells(i).Value & "" = "" Then
                                ' Only the column just added (index sira + 1) is filled, so each
                                ' record fills its own column. The field is read by the weekday
                                ' name in cell 1.
                                .Rows(j).Cells(i).Value = rs.Fields(.Rows(j).Cells(1).Value).Value
                            End If
                        Next
                    Next
                    sira += 1 : rs.MoveNext()
                Loop
            End If
            rs.Close()
            rs = Nothing
            ' Focuses the first cell so the grid opens on its first weekday row.
            If .Rows.Count > 0 Then
                .CurrentCell = .Rows(0).Cells(0)
            End If
        End With
    End Sub
    ''' <summary>
    ''' Places a pair of buttons over each header cell of columns 3 to 9 of GridNöbetYerleri. The
    ''' Asagi button covers the left half and the Yukari button the right half, each half the
    ''' header's width and height.
    ''' </summary>
    Sub BtnGöster()
        Dim MetinYeri As New Point
        Dim MetinBoyutu As New Size
        Dim konum As Integer = 0
        With GridNöbetYerleri
            If .Columns.Count < 3 Then Exit Sub
            konum = 3
            ' Column rectangles are relative to the grid, so the grid's Location is added to get
            ' coordinates in the grid's parent. The buttons line up only when they share that
            ' parent. The extra 2 pixels set them just below the header's top edge.
            MetinYeri = .GetColumnDisplayRectangle(konum, False).Location
            MetinYeri.X += (.Location.X)
            MetinYeri.Y += (.Location.Y + 2)
            ' Halving gives a Double, which is rounded into the integer Size fields, with halves
            ' rounded to the even number. A header 25 high and 81 wide yields a button 12 by 40.
            MetinBoyutu.Height = .Columns(konum).HeaderCell.Size.Height / 2
            MetinBoyutu.Width = .Columns(konum).HeaderCell.Size.Width / 2
            BtnAsagiPZT.Location = MetinYeri
            BtnAsagiPZT.Size = MetinBoyutu
            MetinYeri = .GetColumnDisplayRectangle(konum, False).Location
            ' The second button starts half a header width further right. With the column at X=300
            ' inside a grid at X=10 and a header 80 wide, the first button sits at X=310 and the
            ' second at X=350.
            MetinYeri.X += (.Location.X + .Columns(konum).HeaderCell.Size.Width / 2)
            MetinYeri.Y += (.Location.Y + 2)
            MetinBoyutu.Height = .Columns(konum).HeaderCell.Size.Height / 2
            MetinBoyutu.Width = .Columns(konum).HeaderCell.Size.Width / 2
            BtnYukariPZT.Location = MetinYeri
            BtnYukariPZT.Size = MetinBoyutu
            ' The same pattern repeats for column indexes 4 through 9, with the button names
            ' following the column order.
            konum = 4
            MetinYeri = .GetColumnDisplayRectangle(konum, False).Location
            MetinYeri.X += (.Location.X)
            MetinYeri.Y += (.Location.Y + 2)
            MetinBoyutu.Height = .Columns(konum).HeaderCell.Size.Height / 2
            MetinBoyutu.Width = .Columns(konum).HeaderCell.Size.Width / 2
            BtnAsagiSAL.Location = MetinYeri
            BtnAsagiSAL.Size = MetinBoyutu
            MetinYeri = .GetColumnDisplayRectangle(konum, False).Location
            MetinYeri.X += (.Location.X + .Columns(konum).HeaderCell.Size.Width / 2)
            MetinYeri.Y += (.Location.Y + 2)
            MetinBoyutu.Height = .Columns(konum).HeaderCell.Size.Height / 2
            MetinBoyutu.Width = .Columns(konum).HeaderCell.Size.Width / 2
            BtnYukariSAL.Location = MetinYeri
            BtnYukariSAL.Size = MetinBoyutu

            konum = 5
            MetinYeri = .GetColumnDisplayRectangle(konum, False).Location
            MetinYeri.X += (.Location.X)
            MetinYeri.Y += (.Location.Y + 2)
            MetinBoyutu.Height = .Columns(konum).HeaderCell.Size.Height / 2
            MetinBoyutu.Width = .Columns(konum).HeaderCell.Size.Width / 2
            BtnAsagiCAR.Location = MetinYeri
            BtnAsagiCAR.Size = MetinBoyutu
            MetinYeri = .GetColumnDisplayRectangle(konum, False).Location
            MetinYeri.X += (.Location.X + .Columns(konum).HeaderCell.Size.Width / 2)
            MetinYeri.Y += (.Location.Y + 2)
            MetinBoyutu.Height = .Columns(konum).HeaderCell.Size.Height / 2
            MetinBoyutu.Width = .Columns(konum).HeaderCell.Size.Width / 2
            BtnYukariCAR.Location = MetinYeri
            BtnYukariCAR.Size = MetinBoyutu

            konum = 6
            MetinYeri = .GetColumnDisplayRectangle(konum, False).Location
            MetinYeri.X += (.Location.X)
            MetinYeri.Y += (.Location.Y + 2)
            MetinBoyutu.Height = .Columns(konum).HeaderCell.Size.Height / 2
            MetinBoyutu.Width = .Columns(konum).HeaderCell.Size.Width / 2
            BtnAsagiPER.Location = MetinYeri
            BtnAsagiPER.Size = MetinBoyutu
            MetinYeri = .GetColumnDisplayRectangle(konum, False).Location
            MetinYeri.X += (.Location.X + .Columns(konum).HeaderCell.Size.Width / 2)
            MetinYeri.Y += (.Location.Y + 2)
            MetinBoyutu.Height = .Columns(konum).HeaderCell.Size.Height / 2
            MetinBoyutu.Width = .Columns(konum).HeaderCell.Size.Width / 2
            BtnYukariPER.Location = MetinYeri
            BtnYukariPER.Size = MetinBoyutu

            konum = 7
            MetinYeri = .GetColumnDisplayRectangle(konum, False).Location
            MetinYeri.X += (.Location.X)
            MetinYeri.Y += (.Location.Y + 2)
            MetinBoyutu.Height = .Columns(konum).HeaderCell.Size.Height / 2
            MetinBoyutu.Width = .Columns(konum).HeaderCell.Size.Width / 2
            BtnAsagiCUM.Location = MetinYeri
            BtnAsagiCUM.Size = MetinBoyutu
            MetinYeri = .GetColumnDisplayRectangle(konum, False).Location
            MetinYeri.X += (.Location.X + .Columns(konum).HeaderCell.Size.Width / 2)
            MetinYeri.Y += (.Location.Y + 2)
            MetinBoyutu.Height = .Columns(konum).HeaderCell.Size.Height / 2
            MetinBoyutu.Width = .Columns(konum).HeaderCell.Size.Width / 2
            BtnYukariCUM.Location = MetinYeri
            BtnYukariCUM.Size = MetinBoyutu

            konum = 8
            MetinYeri = .GetColumnDisplayRectangle(konum, False).Location
            MetinYeri.X += (.Location.X)
            MetinYeri.Y += (.Location.Y + 2)
            MetinBoyutu.Height = .Columns(konum).HeaderCell.Size.Height / 2
            MetinBoyutu.Width = .Columns(konum).HeaderCell.Size.Width / 2
            BtnAsagiCMT.Location = MetinYeri
            BtnAsagiCMT.Size = MetinBoyutu
            MetinYeri = .GetColumnDisplayRectangle(konum, False).Location
            MetinYeri.X += (.Location.X + .Columns(konum).HeaderCell.Size.Width / 2)
            MetinYeri.Y += (.Location.Y + 2)
            MetinBoyutu.Height = .Columns(konum).HeaderCell.Size.Height / 2
            MetinBoyutu.Width = .Columns(konum).HeaderCell.Size.Width / 2
            BtnYukariCMT.Location = MetinYeri
            BtnYukariCMT.Size = MetinBoyutu

            konum = 9
            MetinYeri = .GetColumnDisplayRectangle(konum, False).Location
            MetinYeri.X += (.Location.X)
            MetinYeri.Y += (.Location.Y + 2)
            MetinBoyutu.Height = .Columns(konum).HeaderCell.Size.Height / 2
            MetinBoyutu.Width = .Columns(konum).HeaderCell.Size.Width / 2
            BtnAsagiPAZ.Location = MetinYeri
            BtnAsagiPAZ.Size = MetinBoyutu
            MetinYeri = .GetColumnDisplayRectangle(konum, False).Location
            MetinYeri.X += (.Location.X + .Columns(konum).HeaderCell.Size.Width / 2)
            MetinYeri.Y += (.Location.Y + 2)
            MetinBoyutu.Height = .Columns(konum).HeaderCell.Size.Height / 2
            MetinBoyutu.Width = .Columns(konum).HeaderCell.Size.Width / 2
            BtnYukariPAZ.Location = MetinYeri
            BtnYukariPAZ.Size = MetinBoyutu
        End With
    End Sub
    ''' <summary>
    ''' Adds a label row, then one row per slot for each NöbetYerleri record. Every distinct place
    ''' label is also recorded in GridNöbetTablosu.
    ''' </summary>
    Sub NöbetYerleriEkle()
        Dim Sira, topgün As Integer
        Dim satır() As String
        Dim Renk1, Renk2, RenkYeni As Color
        Dim Sorgu As String
        With GridNöbetYerleri
            ' Sira is kept at Rows.Count + 1 so that Rows(Sira - 1) is the row just appended. This
            ' holds only while nothing else adds rows during this method.
            Sira = .Rows.Count + 1
            Sira = .Rows.Count + 1
            Dim satır0() As String = {Sira.ToString}
            .Rows.Add(satır0)
            .Rows(Sira - 1).Cells(0).Value = "SIRA"
            .Rows(Sira - 1).Cells(1).Value = "YER KODU"
            .Rows(Sira - 1).Cells(2).Value = "NÖBET YERİ"
            .Rows(Sira - 1).DefaultCellStyle.BackColor = Color.LightBlue
            ' The label row is frozen so it stays visible when the grid scrolls. It is row 0 only
            ' when the grid starts empty.
            .Rows(0).Frozen = True
            ' Headers of columns 3 onward are copied into the label row. The same header texts are
            ' used below as field names of NöbetYerleri, so each must name a field there.
            For k = 3 To .ColumnCount - 1
                .Rows(0).Cells(k).Value = .Columns(k).HeaderText
            Next
            Renk1 = Color.LemonChiffon
            Renk2 = Color.AliceBlue
            Sira = .Rows.Count + 1
            rs = New ADODB.Recordset
            Sorgu = "Select * from NöbetYerleri"
            rs.Open(Sorgu, conn, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)
            If rs.EOF Then
            Else
                rs.MoveFirst()
                RenkYeni = Renk1
                Do While rs.EOF = False
                    ' The slot count is the largest of the seven day values, with a minimum of 1;
                    ' empty fields count as 0 through Val. For example, PAZARTESİ 2, SALI 3 and
                    ' the rest empty give three rows.
                    topgün = 1
                    If Val(rs.Fields("PAZARTESİ").Value & "") > topgün Then
                        topgün = Val(rs.Fields("PAZARTESİ").Value & "")
                    End If
                    If Val(rs.Fields("SALI").Value & "") > topgün Then
                        topgün = Val(rs.Fields("SALI").Value & "")
                    End If
                    If Val(rs.Fields("ÇARŞAMBA").Value & "") > topgün Then
                        topgün = Val(rs.Fields("ÇARŞAMBA").Value & "")
                    End If
                    If Val(rs.Fields("PERŞEMBE").Value & "") > topgün Then
                        topgün = Val(rs.Fields("PERŞEMBE").Value & "")
                    End If
                    If Val(rs.Fields("CUMA").Value & "") > topgün Then
                        topgün = Val(rs.Fields("CUMA").Value & "")
                    End If
                    If Val(rs.Fields("CUMARTESİ").Value & "") > topgün Then
                        topgün = Val(rs.Fields("CUMARTESİ").Value & "")
                    End If
                    If Val(rs.Fields("PAZAR").Value & "") > topgün Then
                        topgün = Val(rs.Fields("PAZAR").Value & "")
                    End If
                    For i = 1 To topgün
                        ' Column 0 shows Sira - 1, a running number that skips the label row.
                        ' Column 1 joins the record's sıra and the slot number, so sıra 4 with
                        ' slot 2 gives "42".
                        satır = New String() {(Sira - 1).ToString}
                        .Rows.Add(satır)
                        .Rows(Sira - 1).Cells(1).Value = rs.Fields("sıra").Value & i
                        .Rows(Sira - 1).Cells(2).Value = rs.Fields("sıra").Value & ") " & rs.Fields("yeradı").Value & ""
                        ' All slot rows of one record share a color, and the color alternates from
                        ' one record to the next.
                        .Rows(Sira - 1).DefaultCellStyle.BackColor = RenkYeni
                        ' The place label is added to GridNöbetTablosu only if no row there
                        ' already has it in column 1. When a match is found, the jump skips the
                        ' add.
                        For j = 0 To GridNöbetTablosu.Rows.Count - 1
                            If GridNöbetTablosu.Rows(j).Cells(1).Value = rs.Fields("sıra").Value & ") " & rs.Fields("yeradı").Value & "" Then
                                GoTo YAZILMIŞ
                            End If
                        Next
                        Dim j1 = GridNöbetTablosu.Rows.Count + 1
                        Dim satır2() As String = {CStr(j1)}
                        GridNöbetTablosu.Rows.Add(satır2)
                        GridNöbetTablosu.Rows(j1 - 1).Cells(1).Value = rs.Fields("sıra").Value & ") " & rs.Fields("yeradı").Value & ""
YAZILMIŞ:
                        For k = 0 To .ColumnCount - 1
                            If k > 2 Then
                                ' A day whose count is below the slot number is blocked with a
                                ' gray "X". With PAZARTESİ 2 and SALI 3, the third row is blocked
                                ' for Monday but open for Tuesday.
                                If Val(rs.Fields(.Columns(k).HeaderText).Value & "") < i Then
                                    .Rows(Sira - 1).Cells(k).Value = "X"
                                    .Rows(Sira - 1).Cells(k).Style.BackColor = Color.Gray
                                End If
                            Else
                                .Rows(Sira - 1).Cells(k).Style.BackColor = Color.LightBlue
                            End If
                        Next
                        Sira += 1
                    Next
                    If RenkYeni = Renk1 Then
                        RenkYeni = Renk2
                    Else
                        RenkYeni = Renk1
                    End If
                    rs.MoveNext()
                Loop
            End If
            rs.Close()
            rs = Nothing

            ' Sorting is turned off on every column so the label row and the grouped slot rows
            ' keep their order.
            For k = 0 To .ColumnCount - 1
                .Columns(k).SortMode = DataGridViewColumnSortMode.NotSortable
            Next
        End With
        ' The assistant-principal row is appended after every place row, with no check for an
        ' existing one.
        Dim exj = GridNöbetTablosu.Rows.Count + 1
        Dim satır1() As String = {CStr(exj)}
        GridNöbetTablosu.Rows.Add(satır1)
        GridNöbetTablosu.Rows(exj - 1).Cells(1).Value = "NÖBETÇİ MÜDÜR YARDIMCISI" ' Ç O K   Ö N E M L İ
    End Sub
    ''' <summary>
    ''' Lists teachers from Ögretmenler with their day, place, status and place code. Records whose
    ''' görevi starts with "MÜDÜR YARD" or "OKUL MÜDÜR" are skipped.
    ''' </summary>
    Sub ÖgretmenYükle()
        With GridÖgretmenler
            .Rows.Clear()
            ' sira grows only when a row is added, so Rows(sira - 1) stays the new row even when
            ' records are skipped.
            Dim sira As Integer = .Rows.Count + 1
            Dim Sorgu As String
            rs = New ADODB.Recordset
            Sorgu = "Select * from Ögretmenler"
            rs.Open(Sorgu, conn, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)
            If rs.EOF Then
            Else
                rs.MoveFirst()
                Do While rs.EOF = False
                    If Mid(rs.Fields("görevi").Value & "", 1, 10) = "MÜDÜR YARD" Or Mid(rs.Fields("görevi").Value & "", 1, 10) = "OKUL MÜDÜR" Then
                    Else
                        Dim satır0() As String = {(sira).ToString}
                        .Rows.Add(satır0)
                        .Rows(sira - 1).Cells(1).Value = rs.Fields("tcno").Value & ""
                        .Rows(sira - 1).Cells(2).Value = rs.Fields("adısoyadı").Value & ""
                        ' Cells 3 to 6 are filled from NbtGünü, NbtYeri, NbtDrum and NbtYerKodu
                        ' right after NöbetGünüAl is called with this teacher's tcno.
                        NöbetGünüAl(rs.Fields("tcno").Value & "")
                        .Rows(sira - 1).Cells(3).Value = NbtGünü
                        .Rows(sira - 1).Cells(4).Value = NbtYeri
                        .Rows(sira - 1).Cells(5).Value = NbtDrum
                        .Rows(sira - 1).Cells(6).Value = NbtYerKodu
                        ' An empty status is shown as "DÖNERLİ". The next check clears it again
                        ' when the day is empty or "Nöbet tutmuyor", and turns those rows yellow.
                        If NbtDrum = "" Then .Rows(sira - 1).Cells(5).Value = "DÖNERLİ"
                        If .Rows(sira - 1).Cells(3).Value = "" Or .Rows(sira - 1).Cells(3).Value = "Nöbet tutmuyor" Then
                            .Rows(sira - 1).DefaultCellStyle.BackColor = Color.Yellow
                            .Rows(sira - 1).Cells(5).Value = ""
                        Else
                            .Rows(sira - 1).DefaultCellStyle.BackColor = Color.White
                        End If
                        ' A "SABİT" status turns the row light coral, overriding the yellow or
                        ' white chosen above.
                        If NbtDrum = "SABİT" Then .Rows(sira - 1).DefaultCellStyle.BackColor = Color.LightCoral
                        sira += 1
                    End If
                    rs.MoveNext()
                Loop
            End If
            rs.Close()
            rs = Nothing
        End With
    End Sub
End Class
