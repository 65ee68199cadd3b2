' Loads a saved monthly timesheet from an Access (Jet) database into GridPuantaj, prepares the
' form when it opens, and builds the icmal PDF. BtnKayıtlıPuantajAl_Click opens the shared connA
' connection and runs GridKayitAl to list each distinct person. It then runs GridKodAl for each
' person's distinct codes, adds one GridPuantaj row per person and code, fills each row with
' GridVeriAl and totals the rows with AylıkPuantajToplamGenel2. These helpers share the form
' fields connA, rs, rs0 and AktifTabloAdı, so the connection must be open and the table name set
' before they run. AddHeaderToPDFİcmal copies an already written PDF into a new landscape document
' in the pdfDoc and pdfyazar fields, calling PDF_üst_baslikİcmal before each page to add header
' tables and a page number to that same document.
Imports System.ComponentModel
Imports iTextSharp.text.pdf
Imports iTextSharp.text
Imports System.IO

Imports ADODB
Imports System.Drawing.Printing
Partial Public Class Frm11PuantajHesapla
    Inherits System.Windows.Forms.Form


    Private Sub BtnKayıtlıPuantajAl_Click(sender As System.Object, e As System.EventArgs) Handles BtnKayıtlıPuantajAl.Click
        On Error GoTo hata
        Me.Cursor = Cursors.WaitCursor
        BtnPuantajKaydet.Enabled = False

        ' Each saved month lives in its own table, named from the year and month joined by an
        ' underscore. Every query in this file concatenates this name into its SQL, because a
        ' table name cannot be passed as a query parameter.
        AktifTabloAdı = PuantajYılı & "_" & PuantajAyı

        connA = New ADODB.Connection
        Dim dbpswr As String = ""
        ' The Jet 4.0 OLE DB provider is available only to 32-bit processes. GridKayitAl,
        ' GridKodAl and GridVeriAl all run their queries on this connA, so it stays open until the
        ' end of the handler.
        connA.Open("Provider=Microsoft.Jet.OLEDB.4.0;Jet OLEDB:Database Password= " & dbpswr & " ;Data Source=" & Puantajyolu) ' Connection'ı ayarla

        PuantajHazırla()

        With GridPuantaj
            ' Columns 6 through ColumnCount-4 are the day columns. ColumnCount-3 takes a row
            ' total, ColumnCount-2 a block total, and the last column the Aciklama text, as
            ' AylıkPuantajToplamGenel2 and GridVeriAl write them.
            For j = 6 To .ColumnCount - 4
                Dim Gün As String = Mid(.Columns.Item(j).HeaderText, 1, 2)
                Dim Ay As String = Mid(.Columns.Item(j).HeaderText, 4, 2)

                ' Keeps characters 1-2 and 4-5 and drops the third, e.g. a header "01.03.2024"
                ' becomes "0103". GridVeriAl builds field names from this text.
                GridPuantaj.Columns.Item(j).HeaderText = Gün & Ay
            Next j
        End With
        ' Lets the grid repaint with the new headers before the long load. It also lets other
        ' clicks on the form be handled while the load is in progress.
        Application.DoEvents()


        ' personelin kayıtlı ücret kodlarını al
        GridKayitAl()
        With GridKayit
            ' The progress bar is shown only when there are at least two people. With a single
            ' person it stays hidden, although its Value is still set inside the loop.
            If .Rows.Count - 1 > 0 Then
                BarKayıtlıPuantaj.Maximum = .Rows.Count - 1
                BarKayıtlıPuantaj.Minimum = 0
                BarKayıtlıPuantaj.Value = 0
                BarKayıtlıPuantaj.Visible = True
            End If
            For k = 0 To .Rows.Count - 1
                ' GridKodlar is cleared and refilled for this tcno, one row per distinct code. A
                ' person saved under codes 101 and 500 therefore gets two GridPuantaj rows, added
                ' in ascending code order.
                GridKodAl(.Rows.Item(k).Cells(1).Value)
                For j = 0 To GridKodlar.Rows.Count - 1
                    ' Idx is the index the new row will take. It serves as the row's first-cell
                    ' text and is used to address the row, and column 0 is then overwritten with
                    ' the person's sıra.
                    Dim Idx As Integer = GridPuantaj.Rows.Count
                    GridPuantaj.Rows.Add(New String() {CStr(Idx)})

                    GridPuantaj.Rows.Item(Idx).Cells(0).Value = GridKayit.Rows.Item(k).Cells(0).Value
                    GridPuantaj.Rows.Item(Idx).Cells(1).Value = GridKayit.Rows.Item(k).Cells(1).Value
                    GridPuantaj.Rows.Item(Idx).Cells(2).Value = GridKayit.Rows.Item(k).Cells(2).Value
                    GridPuantaj.Rows.Item(Idx).Cells(3).Value = GridKayit.Rows.Item(k).Cells(3).Value
                    GridPuantaj.Rows.Item(Idx).Cells(4).Value = GridKodlar.Rows.Item(j).Cells(0).Value
                    GridPuantaj.Rows.Item(Idx).Cells(5).Value = GridKodlar.Rows.Item(j).Cells(1).Value

                Next j
                BarKayıtlıPuantaj.Value = k
                Application.DoEvents()
            Next k
        End With

        With GridPuantaj
            For k = 0 To .Rows.Count - 1
                ' Runs only after every row exists, and after the header reformat above, because
                ' GridVeriAl builds its field names from the reformatted headers.
                GridVeriAl(.Rows.Item(k).Cells(1).Value, .Rows.Item(k).Cells(4).Value, k) ' puantajtan
            Next k
        End With



        ' Totals are computed once, after every row has its day values.
        AylıkPuantajToplamGenel2()
        BarKayıtlıPuantaj.Visible = False
        ' More than three rows is taken to mean the saved month held data. Otherwise the output
        ' buttons stay disabled, and BtnPuantajKaydet stays disabled in both cases, since it was
        ' turned off at the start.
        If GridPuantaj.Rows.Count > 3 Then
            BtnYazdirPuantaj.Enabled = True
            BtnYazdirİcmal.Enabled = True
            BtnKBSaktar.Enabled = True
            BtnPuantajKaydet.Enabled = True
            BtnPDFögretmen.Enabled = True
            MsgBox("Kayıtlı olan " & AktifTabloAdı & " puantajı alındı.", vbInformation, "BİLGİ")
        Else
            MsgBox("Kayıtlı puantaj yok.", vbInformation, "BİLGİ")
        End If


        connA.Close()
        connA = Nothing

        Me.Cursor = Cursors.Default
        Exit Sub
hata:
        Realhata(Err.Number, Err.Description)
        Me.Cursor = Cursors.Default
        ' GoTo -1 clears the active error so a new handler can be installed. Resume Next then lets
        ' the Close calls below run even when a recordset is already closed or Nothing.
        On Error GoTo -1
        On Error Resume Next
        rs.Close()
        rs0.Close()
        connA.Close()
    End Sub

    ''' <summary>
    ''' Fills grid row kRow with the saved day values and the Aciklama for one person and code.
    ''' Every matching record writes into the same row, so when several records match, the last
    ''' record's values remain.
    ''' </summary>
    Sub GridVeriAl(kTCNO As String, kKOD As String, kRow As Integer)

        rs = New ADODB.Recordset
        Dim Sorgu As String = "Select * from " & AktifTabloAdı & " where tcno=? and kod=?"
        Dim Komut As New ADODB.Command
        Komut.ActiveConnection = connA
        Komut.CommandText = Sorgu
        ' Parameters bind to the ? marks by position, so tcno must be appended before kod.
        ' Appending "" turns a Nothing argument into empty text.
        Komut.Parameters.Append(Komut.CreateParameter("tcno", ADODB.DataTypeEnum.adVarWChar, ADODB.ParameterDirectionEnum.adParamInput, 255, kTCNO & ""))
        Komut.Parameters.Append(Komut.CreateParameter("kod", ADODB.DataTypeEnum.adVarWChar, ADODB.ParameterDirectionEnum.adParamInput, 255, kKOD & ""))


        rs.Open(Komut, , ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)
        ' EOF and BOF are both true only for an empty result. In that case the row keeps whatever
        ' it already holds.
        If rs.EOF And rs.BOF Then
        Else
            With GridPuantaj
                rs.MoveFirst()
                While Not rs.EOF
                    .Rows.Item(kRow).Cells(.ColumnCount - 1).Value = rs.Fields("Aciklama").Value & ""
                    ' Cell 4 holds the number produced by Val in GridKodAl. The late-bound
                    ' comparison converts "500" to a number, so a code of 500.0 matches.
                    If .Rows.Item(kRow).Cells(4).Value = "500" Then
                        .Rows.Item(kRow).DefaultCellStyle.BackColor = Color.GreenYellow
                    End If
                    For j = 6 To .ColumnCount - 4
                        Dim FldTarh As String
                        ' The field name is the column header followed by that column's row-0
                        ' text, so the header reformat in BtnKayıtlıPuantajAl_Click must already have run. A
                        ' name with no matching field makes ADO raise an error.
                        FldTarh = .Columns(j).HeaderText & .Rows.Item(0).Cells(j).Value & ""
                        ' Appending "" makes a null field show as empty text.
                        .Rows.Item(kRow).Cells(j).Value = rs.Fields(FldTarh).Value & ""
                    Next j
                    rs.MoveNext()
                End While

            End With
        End If

        rs.Close()
        rs = Nothing
    End Sub
    ''' <summary>
    ''' Fills GridKayit with one row per distinct tcno in the active table. The sıra, adsoyad and
    ''' görevi are taken from the first record seen for that tcno.
    ''' </summary>
    Public Sub GridKayitAl()


        With GridKayit

            .Rows.Clear()


            rs = New ADODB.Recordset
            Dim Sorgu As String = "Select * from " & AktifTabloAdı


            rs.Open(Sorgu, connA, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)
            If rs.EOF And rs.BOF Then
            Else
                rs.MoveFirst()
                While Not rs.EOF
                    Dim RowIdx As Integer
                    RowIdx = .Rows.Count
                    ' Linear search over the rows already added. When the tcno is found, GoTo 1
                    ' skips the add and moves to the next record, so duplicate records leave a
                    ' single row.
                    For k = 0 To .Rows.Count - 1
                        If .Rows.Item(k).Cells(1).Value = rs.Fields("tcno").Value & "" Then
                            GoTo 1
                        End If
                    Next k
                    .Rows.Add(New String() {CStr(RowIdx)})
                    ' Val stores sıra as a number, so the sort at the end orders rows numerically.
                    ' For example, sıra 2 comes before 10, where a text sort would put "10" first.
                    .Rows(RowIdx).Cells(0).Value = Val(rs.Fields("sıra").Value & "")
                    .Rows(RowIdx).Cells(1).Value = rs.Fields("tcno").Value & ""
                    .Rows(RowIdx).Cells(2).Value = rs.Fields("adsoyad").Value & ""
                    .Rows(RowIdx).Cells(3).Value = rs.Fields("görevi").Value & ""
                    RowIdx = RowIdx + 1
1:
                    rs.MoveNext()
                End While
            End If

        End With
        rs.Close()
        rs = Nothing
        GridKayit.Sort(GridKayit.Columns(0), System.ComponentModel.ListSortDirection.Ascending)

    End Sub
    ''' <summary>
    ''' Fills GridKodlar with the distinct codes of one person and each code's ekderstürü, ordered
    ''' ascending by code. GridKodAl uses rs0 rather than rs, so it does not disturb the recordset
    ''' GridVeriAl uses.
    ''' </summary>
    Public Sub GridKodAl(kTCNO As String)
        GridKodlar.Rows.Clear()

        rs0 = New ADODB.Recordset
        Dim Sorgu As String = "Select * from " & AktifTabloAdı & " where tcno=?"
        Dim Komut As New ADODB.Command
        Komut.ActiveConnection = connA
        Komut.CommandText = Sorgu
        Komut.Parameters.Append(Komut.CreateParameter("tcno", ADODB.DataTypeEnum.adVarWChar, ADODB.ParameterDirectionEnum.adParamInput, 255, kTCNO & ""))

        rs0.Open(Komut, , ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)
        If rs0.EOF And rs0.BOF Then
        Else
            rs0.MoveFirst()
            While Not rs0.EOF
                With GridKodlar
                    Dim RowIdx As Integer
                    RowIdx = .Rows.Count
                    For k = 0 To .Rows.Count - 1
                        ' Duplicates are detected on the numeric value. "0101" and "101" both give
                        ' Val 101 and count as one code, and the first record's ekderstürü is
                        ' kept.
                        If .Rows.Item(k).Cells(0).Value = Val(rs0.Fields("kod").Value & "") Then
                            GoTo 1
                        End If
                    Next k
                    .Rows.Add(New String() {CStr(RowIdx)})

                    .Rows(RowIdx).Cells(0).Value = Val(rs0.Fields("kod").Value & "")
                    .Rows(RowIdx).Cells(1).Value = rs0.Fields("ekderstürü").Value & ""
1:
                End With
                rs0.MoveNext()
            End While
        End If

        rs0.Close()
        rs0 = Nothing
        GridKodlar.Sort(GridKodlar.Columns(0), ListSortDirection.Ascending)
    End Sub
    ''' <summary>
    ''' Sorts the given grid ascending by first-cell text through RowComparer. The comparer argument
    ''' plays no part in the order.
    ''' </summary>
    Private Sub İlkHücreyeGöreSırala(
                                    ByVal comparer As System.Collections.IComparer, DGV As DataGridView)


        DGV.Sort(New RowComparer(SortOrder.Ascending))

    End Sub
    ''' <summary>
    ''' Orders two grid rows by the text of their first cell, ascending or descending.
    ''' </summary>
    Private Class RowComparer
        Implements System.Collections.IComparer
        ''' <summary>
        ''' 1 keeps String.Compare's order and -1 reverses it. Only SortOrder.Descending selects -1.
        ''' </summary>
        Private ReadOnly Yön As Integer = 1

        Public Sub New(ByVal sıralama As SortOrder)
            If sıralama = SortOrder.Descending Then Yön = -1
        End Sub

        Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements System.Collections.IComparer.Compare
            ' Cells are compared as text, with null cells treated as empty. This puts "10" before
            ' "2", unlike the numeric sort used in GridKayitAl.
            Return Yön * String.Compare(CType(x, DataGridViewRow).Cells(0).Value & "", CType(y, DataGridViewRow).Cells(0).Value & "")
        End Function
    End Class
    ''' <summary>
    ''' Worked example with ColumnCount 40: rows 2 to 4 share a tcno and their day sums are 5, 0 and
    ''' 3. Row 2 starts the block, so RowPls is 2. Row 2's total becomes 5, row 3's total cell is
    ''' left untouched, and row 4's total becomes 3. Row 2's block cell is rewritten as 5, then 5,
    ''' then 8.
    ''' </summary>
    Sub AylıkPuantajToplamGenel2()
        Dim BlokTCNO As String = ""
        Dim RowSnc As Integer = 0
        Dim RowBasla As Integer
        Dim RowPls As Integer
        Dim Genel As Integer = 0
        With GridPuantaj
            RowBasla = 2
            ' Rows 0 and 1 are skipped. Row 0 holds the weekday text that GridVeriAl and the icmal
            ' header read.
            For j = 2 To .Rows.Count - 1
                ' A "500" row opens a teacher's block. Later rows with the same tcno are summed
                ' into it until the next "500" row or the next tcno.
                If .Rows.Item(j).Cells(4).Value = "500" Then
                    BlokTCNO = .Rows.Item(j).Cells(1).Value
                    RowSnc = j
                    ' After a "500" row, the block total is written to the row below it, and the
                    ' "500" row itself is not summed.
                    RowPls = j + 1
                    Genel = 0
                Else
                    ' A saved month has no "500" rows: a teacher's block starts at the first code row.
                    If BlokTCNO <> Convert.ToString(.Rows.Item(j).Cells(1).Value) Then BlokTCNO = Convert.ToString(.Rows.Item(j).Cells(1).Value) : RowPls = j : Genel = 0
                    If BlokTCNO = Convert.ToString(.Rows.Item(j).Cells(1).Value) Then
                        RowSnc = 0
                        ' Adds columns 6 through ColumnCount-2. This takes in the two total
                        ' columns as well as the day columns. Val turns empty or non-numeric text
                        ' into 0.
                        For h = 0 To .ColumnCount - 1
                            If h > 5 And h < .ColumnCount - 1 Then
                                RowSnc = RowSnc + Val(.Rows.Item(j).Cells(h).Value)
                            End If
                        Next h
                        Genel = Genel + RowSnc
                        ' A zero sum leaves the row-total cell as it was instead of writing 0.
                        If RowSnc <> 0 Then .Rows.Item(j).Cells(.ColumnCount - 3).Value = RowSnc
                        ' Written again after each row, so the first row of the block ends up
                        ' holding the running total of the whole block.
                        .Rows.Item(RowPls).Cells(.ColumnCount - 2).Value = Genel
                    End If
                End If
            Next j
        End With
    End Sub

    Private Sub GridPuantaj_CellContentClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles GridPuantaj.CellContentClick

    End Sub


    ''' <summary>
    ''' Set-up order matters here. GridHesaplama gets its four fixed rows before EkdersTürüYükle
    ''' adds the code rows beneath them, and the grids are prepared before the first GridPersonel
    ''' row is selected.
    ''' </summary>
    Private Sub Frm11PuantajHesapla_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load


        Me.Icon = AnaFrm2.Icon

        Dim XWdth As Integer = Screen.PrimaryScreen.Bounds.Width
        Dim XHght As Integer = Screen.PrimaryScreen.Bounds.Height
        ' The form takes 90% of the primary screen and is centred. On a 1920×1080 screen it
        ' becomes 1728×972, placed at (96, 54).
        Me.Size = New System.Drawing.Size(CInt(XWdth - XWdth / 10), CInt(XHght - XHght / 10))
        Me.Location = New System.Drawing.Point(CInt(XWdth / 20), CInt(XHght / 20))

        TxtStrYük.Text = 12

        ' Convert.ToDateTime parses these strings with the current culture. Text it cannot parse
        ' raises an exception here.
        DTSonTarih0.Value = Convert.ToDateTime(PuantajBitTarih)
        DTbaşTarih0.Value = Convert.ToDateTime(PuantajBaşTarih)
        DTvibFalse()

        ' Removes the third tab page by index, so it depends on the designer's tab order.
        TabControl1.TabPages.RemoveAt(2)

        ' Rows 0 to 2 (weekday names, TRH, TATİL) are shaded grey. Row 3 is the "500" row.
        With GridHesaplama
            Dim RowC As Integer = 0
            .Rows.Add(New String() {"gün"})
            .Rows(RowC).Cells(1).Value = "Pzt"
            .Rows(RowC).Cells(2).Value = "Sal"
            .Rows(RowC).Cells(3).Value = "Çrş"
            .Rows(RowC).Cells(4).Value = "Prş"
            .Rows(RowC).Cells(5).Value = "Cum"
            .Rows(RowC).Cells(6).Value = "Cmt"
            .Rows(RowC).Cells(7).Value = "Paz"

            .Rows.Add(New String() {"TRH"}) ' tarih
            .Rows.Add(New String() {"TATİL"}) ' tatil
            .Rows(0).DefaultCellStyle.BackColor = Color.LightGray
            .Rows(1).DefaultCellStyle.BackColor = Color.LightGray
            .Rows(2).DefaultCellStyle.BackColor = Color.LightGray

            .Rows.Add(New String() {"500"})
        End With

        EkdersTürüYükle()


        PuantajHazırla()
        TatilAl()


        Call GridPersonelHazırla()

        With GridPersonel
            If .Rows.Count > 0 Then
                Rowind = 0
                .Rows.Item(Rowind).Cells(1).Selected = True
                .CurrentCell = .Rows.Item(Rowind).Cells(1)
            End If
        End With

        DTgöster()


    End Sub
    ''' <summary>
    ''' Appends one GridHesaplama row per record in ücrettürleri, then the fixed codes 539 and 540,
    ''' and finally calls StrYaz. The query uses conn, not connA.
    ''' </summary>
    Sub EkdersTürüYükle()
        With GridHesaplama
            rs = New ADODB.Recordset
            Dim Sorgu As String = "Select * from ücrettürleri"
            ' Grdrow starts one above the row count, so Grdrow-1 is the index each new row
            ' receives. With the four rows added on load, Grdrow is 5 and the first code goes into
            ' row 4.
            Dim Grdrow = .Rows.Count + 1


            rs.Open(Sorgu, conn, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)
            ' An empty ücrettürleri table skips the loop and also leaves out the 539 and 540 rows.
            If rs.EOF Then
            Else
                rs.MoveFirst()
                While Not rs.EOF
                    .Rows.Add(New String() {Grdrow.ToString})
                    .Rows(Grdrow - 1).Cells(0).Value = rs.Fields("tür_kodu").Value & ""

                    Grdrow = Grdrow + 1
                    rs.MoveNext()
                End While

                .Rows.Add(New String() {Grdrow.ToString})
                .Rows(Grdrow - 1).Cells(0).Value = "539"

                Grdrow = Grdrow + 1
                .Rows.Add(New String() {Grdrow.ToString})
                .Rows(Grdrow - 1).Cells(0).Value = "540"

            End If
            rs.Close()
            rs = Nothing
        End With
        StrYaz()
    End Sub
    Private Sub BtnDur_Click(sender As System.Object, e As System.EventArgs) Handles BtnDur.Click
        DurDur = True
    End Sub


    Private Sub BtnYazdirİcmal_Click(sender As System.Object, e As System.EventArgs) Handles BtnYazdirİcmal.Click
        Yazdırİcmal()
    End Sub

    ''' <summary>
    ''' Copies every page of KayıtDosyaAdi into a new landscape A4 document and puts the icmal
    ''' header above each page. It then opens the result, or, when DemoBoolean is False, a copy with
    ''' img.jpg stamped under every page.
    ''' </summary>
    Sub AddHeaderToPDFİcmal(KayıtDosyaAdi As String)
        Dim DosyaVar = False
        Dim XSayfa = 0
        Dim XSayfaSayısı = 0
        Dim pdfstring As String = String.Empty
        Dim OkunanPdf As iTextSharp.text.pdf.PdfReader = Nothing
        Dim XSayfaSyi As Integer = 0
        Dim DirectContent As PdfContentByte = Nothing
        Dim ImportedPage As PdfImportedPage = Nothing
        Dim XPageRotation As Integer = 0

        Dim FontBoldBaşlık As iTextSharp.text.Font = FontFactory.GetFont("Helvetica", 12, iTextSharp.text.Font.BOLD, BaseColor.BLUE)

        Dim i As Integer = 0

10:
        ' Candidate names are ekders_puantaj_icmal0.pdf, then ekders_puantaj_icmal1.pdf and so on
        ' in the startup folder. Each failure below moves on to the next number.
        Dim PDF_YolDosyaAdi = Application.StartupPath & "\" &
            "ekders_puantaj_icmal" & CStr(i) & ".pdf"
        Try
            DosyaVar = File.Exists(PDF_YolDosyaAdi)
            If DosyaVar = True Then
                Dim Result As System.Diagnostics.Process
                ' An existing file is opened, the started process is stopped if Process.Start
                ' returned one, and the file is then deleted.
                Result = Process.Start(PDF_YolDosyaAdi)
                If Result IsNot Nothing Then Result.Kill() : Result.WaitForExit()
                File.Delete(PDF_YolDosyaAdi)
            End If
        Catch ex As Exception
            ' Any exception in the check or delete, such as a locked file, retries with the next
            ' number. Nothing caps how many times this repeats.
            i += 1
            GoTo 10
        End Try

        SabitlerBilgiAl()


        OkunanPdf = New iTextSharp.text.pdf.PdfReader(KayıtDosyaAdi)
        XSayfaSyi = OkunanPdf.NumberOfPages

        ' Landscape A4 is 842 by 595 points, with 20-point margins on every side.
        pdfDoc = New iTextSharp.text.Document(PageSize.A4.Rotate, 20, 20, 20, 20)
        pdfyazar = PdfWriter.GetInstance(pdfDoc, New FileStream(PDF_YolDosyaAdi, FileMode.OpenOrCreate))
        arial = BaseFont.CreateFont("C:\windows\fonts\arial.ttf", BaseFont.IDENTITY_H, BaseFont.EMBEDDED)
        font0 = New Font(arial, 18, iTextSharp.text.Font.BOLD)
        font1 = New Font(arial, 8, iTextSharp.text.Font.BOLD)
        font2 = New Font(arial, 7, iTextSharp.text.Font.BOLD)
        font3 = New Font(arial, 7, iTextSharp.text.Font.NORMAL)
        font4 = New Font(arial, 6, iTextSharp.text.Font.NORMAL)

        With pdfDoc
            .AddCreationDate()
            .AddProducer()
            .Open()
        End With


        DirectContent = pdfyazar.DirectContent
        For l As Integer = 1 To XSayfaSyi
            ' The header tables go into the document flow at the top of the page. The imported
            ' page is drawn beneath them as absolute content.
            PDF_üst_baslikİcmal(XSayfaSyi)
            If l <= XSayfaSyi Then
                Dim page As Integer = l
                ImportedPage = pdfyazar.GetImportedPage(OkunanPdf, page)

                XPageRotation = OkunanPdf.GetPageRotation(page)
                ' The matrix (0,-1,1,0) maps a point (x, y) to (y, -x), and the page height moves
                ' the result back up into the visible area.
                If XPageRotation = 90 Then
                    DirectContent.AddTemplate(ImportedPage, 0, -1, 1, 0, 0, OkunanPdf.GetPageSizeWithRotation(page).Height)
                ElseIf XPageRotation = 270 Then
                    DirectContent.AddTemplate(ImportedPage, 0, 1, -1, 0, OkunanPdf.GetPageSizeWithRotation(page).Width + 60, -30)

                Else
                    DirectContent.AddTemplate(ImportedPage, 0, 0)
                End If
            End If

            ' Each source page gets its own output page, so the output has the same page count as
            ' the source.
            pdfDoc.NewPage()
        Next
        OkunanPdf.Close()

        pdfDoc.Close()

        ' In this branch the document is rewritten to puantajdemorapor.pdf with img.jpg under
        ' every page, and the intermediate icmal file is deleted.
        If DemoBoolean = False Then
            Dim reader As PdfReader = Nothing
            Dim stamper As PdfStamper = Nothing
            Dim img As Image = Nothing
            Dim cb As PdfContentByte = Nothing
            Dim sayfaBoyutu As Rectangle = Nothing

            Dim x As Single
            Dim y As Single
            Dim i0 As Integer = 0

            Dim jpegPath As String = Application.StartupPath & "\img.jpg"
            Dim pdfOpath As String = Application.StartupPath & "\puantajdemorapor.pdf"
            reader = New PdfReader(PDF_YolDosyaAdi)

            sayfaBoyutu = reader.GetPageSizeWithRotation(1)
            Dim demoAkışı As New FileStream(pdfOpath, FileMode.Create)
            stamper = New PdfStamper(reader, demoAkışı)
            DosyaVar = File.Exists(jpegPath)
            ' Without img.jpg, no output is opened and the intermediate icmal file is removed.
            If DosyaVar = False Then
                MsgBox("Programı DEMO olarak çalıştırdığınız için raporlar bölümünü kullanamazsınız.", vbCritical, "UYARI")
                demoAkışı.Close()
                DosyaVar = File.Exists(PDF_YolDosyaAdi)
                If DosyaVar = True Then
                    File.Delete(PDF_YolDosyaAdi)
                End If
            Else
                img = iTextSharp.text.Image.GetInstance(jpegPath)


                ' Worked example on the 842×595 page: a 1000×500 image scales by min(0.842, 1.19)
                ' to 842×421, giving x = 0 and y = (595-421)/2 = 87.
                If img.Width > sayfaBoyutu.Width OrElse img.Height > sayfaBoyutu.Height Then
                    img.ScaleToFit(sayfaBoyutu.Width,
                                   sayfaBoyutu.Height)
                    x = (sayfaBoyutu.Width - img.ScaledWidth) / 2
                    y = (sayfaBoyutu.Height - img.ScaledHeight) / 2
                Else
                    x = (sayfaBoyutu.Width - img.Width) / 2
                    y = (sayfaBoyutu.Height - img.Height) / 2
                End If

                img.SetAbsolutePosition(x, y)

                i0 = reader.NumberOfPages
                For j As Integer = 1 To i0
                    ' GetUnderContent places the image beneath the page's existing content, so the
                    ' text stays on top.
                    cb = stamper.GetUnderContent(j)
                    cb.AddImage(img)
                Next
                stamper.Close()
                demoAkışı.Close() ' this iTextSharp port leaves the output stream open
                OkunanPdf.Close()
                If File.Exists(PDF_YolDosyaAdi) = True Then
                    File.Delete(PDF_YolDosyaAdi)
                End If

                Process.Start(pdfOpath)
            End If
        Else
            ' When DemoBoolean is True, the icmal file is opened as written, without the image.
            Process.Start(PDF_YolDosyaAdi)

        End If

100:
    End Sub

    ''' <summary>
    ''' Adds to pdfDoc the institution and date header, one row of column headings taken from
    ''' GridPuantaj, and a "Sayfa n / total" footer. These use its own Tahoma fonts, not the shared
    ''' font fields.
    ''' </summary>
    Private Sub PDF_üst_baslikİcmal(xSayfaSayısı As Integer)

        Dim bfTahoma As BaseFont = BaseFont.CreateFont("C:\windows\fonts\tahoma.ttf", BaseFont.IDENTITY_H, BaseFont.EMBEDDED)

        Dim font1 = New Font(bfTahoma, 14, iTextSharp.text.Font.BOLD)
        Dim font2 = New Font(bfTahoma, 13, iTextSharp.text.Font.BOLD)
        Dim font3 = New Font(bfTahoma, 9, iTextSharp.text.Font.BOLD)
        Dim font4 = New Font(bfTahoma, 6, iTextSharp.text.Font.BOLD)
        Dim font5 = New Font(bfTahoma, 6, iTextSharp.text.Font.NORMAL)

        Dim kbColor As New BaseColor(Color.LightBlue)


        Dim XBaslangic = 0
        Dim Height As Double = 15

        Dim RowSayisi = GridPuantaj.Rows.Count
        ' One PDF column per grid column from 0 through ColumnCount-3, minus the skipped column 4.
        ' With 40 grid columns, j runs 0 to 37, giving 38 columns less one, which is 37.
        Dim ColumnSayisi = GridPuantaj.Columns.Count - 3


        'Table code
        Dim pdfTable As PdfPTable = New PdfPTable(4)
        pdfTable.SpacingAfter = 2
        pdfTable.TotalWidth = pdfDoc.PageSize.Width - pdfDoc.LeftMargin -
           pdfDoc.RightMargin
        pdfTable.LockedWidth = True
        ' Relative widths 1:9:17:3 split the full text width between the label, the institution
        ' name, the title and the dates.
        Dim widths0 As Single() = New Single() {1, 9, 17, 3}
        pdfTable.SetWidths(widths0)
        ''''ao kurum


        Dim cell As PdfPCell = New PdfPCell(New Phrase("Kurum: ", font4))
        cell.VerticalAlignment = Element.ALIGN_MIDDLE
        cell.MinimumHeight = 20.0F
        cell.Border = 0
        pdfTable.AddCell(cell)
        cell = New PdfPCell(New Phrase(OkulAdı, font3))
        cell.VerticalAlignment = Element.ALIGN_MIDDLE
        cell.MinimumHeight = 20.0F
        cell.Border = 0
        pdfTable.AddCell(cell)


        cell = New PdfPCell(New Phrase("EKDERS İCMALİ", font1))
        cell.HorizontalAlignment = Element.ALIGN_CENTER
        cell.VerticalAlignment = Element.ALIGN_MIDDLE
        cell.MinimumHeight = 20.0F
        cell.Border = 0
        pdfTable.AddCell(cell)

        Dim strdate = ("Başlangıç Tarihi: " & PuantajBaşTarih & vbCrLf &
                        "Bitiş Tarihi: " & PuantajBitTarih)
        cell = New PdfPCell(New Phrase(strdate, font4))
        cell.VerticalAlignment = Element.ALIGN_MIDDLE
        cell.HorizontalAlignment = Element.ALIGN_RIGHT

        cell.MinimumHeight = 20.0F
        cell.Border = 0
        pdfTable.AddCell(cell)

        pdfDoc.Add(pdfTable)

        ''''ao kurum
        ''' ao tablolar

        Dim strBaslik As String
        Dim pdfTable0 As PdfPTable = New PdfPTable(ColumnSayisi)
        pdfTable0.WidthPercentage = 100
        pdfTable0.SpacingAfter = 2
        pdfTable0.TotalWidth = pdfDoc.PageSize.Width - pdfDoc.LeftMargin -
          pdfDoc.RightMargin

        pdfTable0.LockedWidth = True
        Dim xvalue(ColumnSayisi - 1) As Integer


        ' These indexes count PDF columns, which sit one place past grid column 4. PDF column 4 is
        ' therefore grid column 5, and the last PDF column is grid column ColumnCount-3.
        For i = 0 To ColumnSayisi - 1
            If i = 0 Then
                xvalue(i) = 2
            ElseIf i = 1 Or i = 2 Or i = 4 Then
                xvalue(i) = 3
            ElseIf i = 3 Then
                xvalue(i) = 4
            ElseIf i = ColumnSayisi - 1 Then
                xvalue(i) = 2
            Else
                xvalue(i) = 1
            End If
        Next i

        pdfTable0.SetWidths(xvalue)

        Dim TrhA = ""

        With GridPuantaj
            For j = 0 To .ColumnCount - 3
                If j = 4 Then
                    Continue For
                End If
                If j > 5 And j < .ColumnCount - 3 Then
                    ' Day headers are reformatted to day followed by month, so the first two
                    ' characters give the day number, for example "01".
                    strBaslik = Mid(.Columns.Item(j).HeaderText, 1, 2)
                Else
                    strBaslik = .Columns.Item(j).HeaderText & ""
                End If
                cell = New PdfPCell(New Phrase(strBaslik, font4))
                cell.HorizontalAlignment = Element.ALIGN_CENTER
                cell.VerticalAlignment = Element.ALIGN_MIDDLE
                cell.MinimumHeight = Height

                TrhA = .Rows.Item(0).Cells(j).Value & ""
                ' Row 0 holds the weekday abbreviation for each column. Saturday (Cmt) and Sunday
                ' (Paz) headings are shaded yellow.
                If TrhA = "Cmt" Or TrhA = "Paz" Then
                    cell.BackgroundColor = New BaseColor(Color.Yellow)
                End If

                pdfTable0.AddCell(cell)
            Next j
        End With

        pdfDoc.Add(pdfTable0)

        Dim yaziBoyutu As Integer = 6

        ' pdfyazar.PageNumber is the page now being written, and xSayfaSayısı is the source PDF's
        ' page count.
        Dim PageXN As String = "Sayfa " & pdfyazar.PageNumber & " / " & xSayfaSayısı
        Dim ptDpiX = bfTahoma.GetWidthPoint(PageXN, yaziBoyutu)

        ' Creating a new BaseFont Object to be used on Pdf File ,
        ' otherwise there would be problems in different 
        ' Font Encoding formats
        Dim bffont As iTextSharp.text.pdf.BaseFont =
        iTextSharp.text.pdf.BaseFont.
        CreateFont(iTextSharp.text.pdf.BaseFont.HELVETICA, iTextSharp.text.pdf.BaseFont.CP1252,
        iTextSharp.text.pdf.BaseFont.NOT_EMBEDDED)
        ' Creating Object of PdfContentByte of  Pdf File.
        cb = pdfyazar.DirectContent

        'Creating A Template of FixedPoint
        ' by specifing width,height.
        Dim tmp As PdfTemplate = cb.CreateTemplate(100, 100)

        'Creating a template object of FixedPoint. 
        Dim pageXofY As PdfTemplate = cb.CreateTemplate(10, 10)

        'For Positioning The Page Number in The PDF Document  
        Dim rightmove As Single = pdfDoc.PageSize.GetRight(60)
        ' The number is drawn 60 points in from the right edge and 10 points above the bottom of
        ' the page, outside the document flow.
        Dim topmove As Single = pdfDoc.PageSize.GetBottom(10)

        cb.BeginText()
        'Setting font and size of the page 
        ' and also specifing the color.
        cb.SetFontAndSize(bffont, yaziBoyutu)

        'Mthod to position the string
        cb.SetTextMatrix(rightmove, topmove)
        cb.ShowText(PageXN)
        cb.EndText()

        ' Measuring the width of string in pdf 
        ' after getting some text in it.
        ptDpiX = bffont.GetWidthPoint(PageXN, yaziBoyutu)

        ' Adding Template in the location as 
        ' desired which has X and Y location.
        cb.AddTemplate(pageXofY,
          rightmove + ptDpiX, topmove)

    End Sub

End Class
