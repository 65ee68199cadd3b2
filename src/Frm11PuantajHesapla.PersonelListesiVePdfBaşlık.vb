' Loads the active staff list from an Access database into GridPersonel and adds each person's
' start date, staff type and calculation type from a second, parameterised lookup. It keeps each
' row's period dates in step with the date pickers. It also rebuilds an already saved timesheet
' PDF as landscape A4, giving every page a header table, a day-column header row and a page-number
' footer before drawing the source page beneath them. The row loop and the lookup helpers share
' state through fields (pTCNO, Kadro, pHESAPLAMA, pBASTARİH) and the ptjModul recordsets, so the
' calls must happen in the order PersonelAl makes them. Depending on ptjModul.DemoBoolean, the
' finished PDF is either opened directly or copied with an image stamped under every page.
Imports iTextSharp.text.pdf
Imports iTextSharp.text

Partial Public Class Frm11PuantajHesapla
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds GridPersonel from the aktifpersonel table using a private connection (connA), which
    ''' is closed and released at the end. The per-row lookups go through ptjModul.conn instead, so
    ''' that connection must already be open when this runs.
    ''' </summary>
    Public Sub PersonelAl()

        ptjModul.connA = New ADODB.Connection

        Dim pers As Int32
        Dim sıfre As String = ""

        ptjModul.connA.Open("Provider=Microsoft.Jet.OLEDB.4.0;Jet OLEDB:Database Password= " & sıfre _
                  & " ;Data Source=" & Puantajyolu)

        With GridPersonel
            .Rows.Clear()
            ' The grid was just cleared, so pers starts at 1, and pers - 1 is always the index of
            ' the row added in the current iteration.
            pers = .Rows.Count + 1
            ptjModul.rs0 = New ADODB.Recordset
            Dim sorgu As String = "Select * from aktifpersonel"

            ptjModul.rs0.Open(sorgu, ptjModul.connA, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)

            ' A recordset that is both BOF and EOF is empty; the grid then stays empty and the
            ' label reports 0.
            If ptjModul.rs0.EOF And ptjModul.rs0.BOF Then
            Else
                ptjModul.rs0.MoveFirst()

                Do While Not ptjModul.rs0.EOF

                    Dim mystr() As String = {pers.ToString}
                    .Rows.Add(mystr)

                    .Rows(pers - 1).Cells(0).Value = ptjModul.rs0.Fields("sıra").Value
                    .Rows(pers - 1).Cells(1).Value = True
                    .Rows(pers - 1).Cells(2).Value = ptjModul.rs0.Fields("personeltcno").Value
                    .Rows(pers - 1).Cells(3).Value = ptjModul.rs0.Fields("personelad").Value
                    .Rows(pers - 1).Cells(4).Value = ptjModul.rs0.Fields("personelgörev").Value
                    ' Every row starts with the global period dates in cells 5 and 6; the start
                    ' date may be narrowed just below.
                    .Rows(pers - 1).Cells(5).Value = ptjModul.PuantajBaşTarih
                    .Rows(pers - 1).Cells(6).Value = ptjModul.PuantajBitTarih
                    .Rows(pers - 1).Cells(7).Value = ptjModul.PuantajHesaplama
                    ' BaslamaTarihiAl returns an empty string when no teacher matches the TC
                    ' number, which skips the date adjustment.
                    pBASTARİH = BaslamaTarihiAl(.Rows(pers - 1).Cells(2).Value & "")
                    If pBASTARİH <> "" Then
                        Dim bastarih1 As Double
                        Dim xTarih As Date
                        xTarih = Convert.ToDateTime(pBASTARİH)
                        ' DateDiff("d", a, b) is b minus a in days. Example: a teacher start date
                        ' of 10.03 with a period start of 01.03 gives -9, so the row's start
                        ' becomes 10.03; a start date before the period leaves the period start in
                        ' place.
                        bastarih1 = DateDiff("d", DateValue(xTarih), DateValue(Convert.ToDateTime(ptjModul.PuantajBaşTarih)))
                        If bastarih1 < 0 Then .Rows(pers - 1).Cells(5).Value = pBASTARİH
                    End If

                    ' pTCNO is the shared input that HesaplamaTürüKadro reads, so it must be set
                    ' before that call.
                    pTCNO = .Rows(pers - 1).Cells(2).Value
                    Call HesaplamaTürüKadro()

                    .Rows(pers - 1).Cells(9).Value = Kadro
                    .Rows(pers - 1).Cells(10).Value = pHESAPLAMA

                    ' These checks run in sequence, so a later match overrides the colour set by
                    ' an earlier one; a "%25 FAZLA" calculation type always ends up yellow,
                    ' whatever the staff type.
                    If Kadro = "GÖREVLENDİRME" Then .Rows(pers - 1).DefaultCellStyle.BackColor = Color.Bisque
                    If Kadro = "SÖZLEŞMELİ" Then .Rows(pers - 1).DefaultCellStyle.BackColor = Color.BurlyWood
                    If Kadro = "ÜCRETLİ" Then .Rows(pers - 1).DefaultCellStyle.BackColor = Color.Salmon
                    If pHESAPLAMA = "%25 FAZLA" Then .Rows(pers - 1).DefaultCellStyle.BackColor = Color.Yellow
                    pers = pers + 1
                    ptjModul.rs0.MoveNext()

                Loop
            End If
            ptjModul.rs0.Close()

            ptjModul.rs0 = Nothing

            LBLpersonelSayısı.Text = "Personel Sayısı: " & .Rows.Count
        End With

        CBoxTümü.Checked = True

        ptjModul.connA.Close()
        ptjModul.connA = Nothing

    End Sub

    ''' <summary>
    ''' Looks up a teacher by TC number with a parameterised query on ptjModul.conn and returns the
    ''' baslamatarihi field as text, or an empty string when no record matches. A null field also
    ''' becomes empty text through the concatenation with "".
    ''' </summary>
    Public Function BaslamaTarihiAl(ByVal xTCNO As String)
        Dim xBaşlamaTarihi As Object
        xBaşlamaTarihi = ""

        ptjModul.rs = New ADODB.Recordset
        Dim sorgu As String = "Select * from Ögretmenler where tcno=?"

        Dim komut As New ADODB.Command
        komut.ActiveConnection = ptjModul.conn
        komut.CommandText = sorgu
        komut.Parameters.Append(komut.CreateParameter("tcno", ADODB.DataTypeEnum.adVarWChar, ADODB.ParameterDirectionEnum.adParamInput, 255, xTCNO))
        ptjModul.rs.Open(komut, , ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)

        If ptjModul.rs.EOF And ptjModul.rs.EOF Then
        Else
            ptjModul.rs.MoveFirst()
            xBaşlamaTarihi = ptjModul.rs.Fields("baslamatarihi").Value & ""
        End If
        ptjModul.rs.Close()

        ptjModul.rs = Nothing

        BaslamaTarihiAl = xBaşlamaTarihi

    End Function
    ''' <summary>
    ''' Reads pTCNO, then writes Kadro and pHESAPLAMA for the first matching teacher. Both are
    ''' converted to text so that null fields become empty strings.
    ''' </summary>
    Public Sub HesaplamaTürüKadro()
        'Kadroyu ve Hesaplama Tipini veritabanından öğrenir

        ptjModul.rs = New ADODB.Recordset
        Dim sorgu As String = "Select * from Ögretmenler where tcno=?"

        Dim komut As New ADODB.Command
        komut.ActiveConnection = ptjModul.conn
        komut.CommandText = sorgu
        komut.Parameters.Append(komut.CreateParameter("tcno", ADODB.DataTypeEnum.adVarWChar, ADODB.ParameterDirectionEnum.adParamInput, 255, pTCNO))
        ptjModul.rs.Open(komut, , ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)

        ' When no teacher matches, Kadro and pHESAPLAMA are left empty.
        If ptjModul.rs.EOF And ptjModul.rs.EOF Then
            Kadro = ""
            pHESAPLAMA = ""
        Else
            ptjModul.rs.MoveFirst()
            Kadro = ptjModul.rs.Fields("kadro").Value & ""
            pHESAPLAMA = ptjModul.rs.Fields("hesaplama").Value & ""
        End If
        ptjModul.rs.Close()

        ptjModul.rs = Nothing

    End Sub
    ''' <summary>
    ''' Applies the end-date picker to the row at Rowind, which must be a valid row index. The cell
    ''' turns red when the formatted text differs from the global period end and black when it
    ''' matches.
    ''' </summary>
    Private Sub DTsonTarih_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DTsonTarih.ValueChanged
        With GridPersonel
            Dim xdt As Date
            xdt = DTsonTarih.Value.Date
            .Rows(Rowind).Cells(6).Value = Format(xdt, "dd.MM.yyyy")
            If .Rows(Rowind).Cells(6).Value <> ptjModul.PuantajBitTarih Then
                Me.GridPersonel(6, Rowind).Style.ForeColor = Color.Red
            Else
                Me.GridPersonel(6, Rowind).Style.ForeColor = Color.Black
            End If

        End With


    End Sub


    ''' <summary>
    ''' Does the same as the end-date handler, but for the start date in column 5 against
    ''' ptjModul.PuantajBaşTarih.
    ''' </summary>
    Private Sub DTbaşTarih_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DTbaşTarih.ValueChanged
        With GridPersonel
            Dim xdt As Date
            xdt = DTbaşTarih.Value.Date
            .Rows(Rowind).Cells(5).Value = Format(xdt, "dd.MM.yyyy")
            If .Rows(Rowind).Cells(5).Value <> ptjModul.PuantajBaşTarih Then
                Me.GridPersonel(5, Rowind).Style.ForeColor = Color.Red
            Else
                Me.GridPersonel(5, Rowind).Style.ForeColor = Color.Black
            End If
        End With

    End Sub
    Private Sub DTbaşTarih0_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DTbaşTarih0.ValueChanged
        Call PuantajTarihDegistir()
    End Sub

    ''' <summary>
    ''' Copies the two master pickers to every row and recolours each cell against the global period
    ''' dates.
    ''' </summary>
    Sub PuantajTarihDegistir()
        Dim k As Int32
        Dim xDt As Date

        With GridPersonel
            ' Returning early on an empty grid also keeps the assignments below from firing the
            ' per-row handlers, which index Rows(Rowind).
            If .Rows.Count <= 0 Then Exit Sub
            ' Setting these pickers can raise their ValueChanged handlers, which update only row
            ' Rowind; the loop then overwrites every row anyway.
            DTbaşTarih.Value = DTbaşTarih0.Value
            DTsonTarih.Value = DTSonTarih0.Value

            For k = 0 To .Rows.Count - 1
                xDt = DTbaşTarih0.Value.Date
                .Rows(k).Cells(5).Value = Format(xDt, "dd.MM.yyyy")
                If .Rows(k).Cells(5).Value <> ptjModul.PuantajBaşTarih Then
                    Me.GridPersonel(5, k).Style.ForeColor = Color.Red
                Else
                    Me.GridPersonel(5, k).Style.ForeColor = Color.Black
                End If

                xDt = DTSonTarih0.Value.Date
                .Rows(k).Cells(6).Value = Format(xDt, "dd.MM.yyyy")
                If .Rows(k).Cells(6).Value <> ptjModul.PuantajBitTarih Then
                    Me.GridPersonel(6, k).Style.ForeColor = Color.Red
                Else
                    Me.GridPersonel(6, k).Style.ForeColor = Color.Black
                End If
            Next
        End With


    End Sub
    Private Sub DTSonTarih0_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DTSonTarih0.ValueChanged
        Call PuantajTarihDegistir()
    End Sub

    Private Sub BtnKapat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnKapat.Click
        Me.Close()
    End Sub
    Private Sub BtnYazdirPuantaj_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnYazdirPuantaj.Click
        Call YazdirPuantaj()
    End Sub

    ''' <summary>
    ''' Produces the final report from the PDF at KayıtDosyaAdi. It picks an output path, writes
    ''' each source page under a freshly drawn header, then either opens the result or stamps it
    ''' into a separate file.
    ''' </summary>
    Public Sub AddHeaderToPDF(ByVal KayıtDosyaAdi As String)
        Dim dosyaVar As Boolean = False
        Dim i, xSayfa As Integer
        Dim readFile As String = String.Empty
        Dim reader As PdfReader = Nothing
        Dim xSayfaSayısı As Integer = 0
        Dim cb As PdfContentByte = Nothing
        Dim page As PdfImportedPage = Nothing
        Dim xRotation As Integer = 0
        Dim fontMavi As Font = FontFactory.GetFont("Helvetica", 12, iTextSharp.text.Font.BOLD, BaseColor.BLUE)

        'Once varsa Raporu silelim
        i = 0
        Dim st As String = "ekders_puantaj_" & ptjModul.PuantajAyı & "_" & ptjModul.PuantajYılı & "-"
        Dim pth As String
        ' Tries ekders_puantaj_<month>_<year>-0.pdf, -1.pdf and so on. An existing file is opened,
        ' its process is killed if one is returned, and the file is deleted. Any exception, such
        ' as a locked file, moves on to the next index. Example: -0 is locked and -1 does not
        ' exist, so pth becomes ...-1.pdf.
        Do While True
            pth = System.Windows.Forms.Application.StartupPath & "\" & st & i & ".pdf"
            Try
                dosyaVar = System.IO.File.Exists(pth)
                If dosyaVar = True Then
                    Dim proc As System.Diagnostics.Process = Process.Start(pth)
                    If proc IsNot Nothing Then proc.Kill() : proc.WaitForExit()
                    System.IO.File.Delete(pth)
                End If
            Catch ex As Exception
                i = i + 1
                Continue Do
            End Try
            Exit Do
        Loop

        Call ptjModul.SabitlerBilgiAl()

        reader = New PdfReader(KayıtDosyaAdi)
        xSayfaSayısı = reader.NumberOfPages
        ' The output is A4 rotated to landscape with 20-point margins on every side.
        pdfDoc = New Document(PageSize.A4.Rotate(), 20.0F, 20.0F, 20.0F, 20.0F)
        pdfyazar = PdfWriter.GetInstance(pdfDoc, New System.IO.FileStream(pth, System.IO.FileMode.OpenOrCreate))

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

        cb = pdfyazar.DirectContent
        For xSayfa = 1 To xSayfaSayısı

            ' The header and footer are drawn onto the current output page first, so the imported
            ' page template is layered onto the same page afterwards.
            Call PDF_üst_baslik(xSayfaSayısı) 'Her Sayfa için Auto Başlıyoruz

            If xSayfaSayısı >= xSayfa Then
                page = pdfyazar.GetImportedPage(reader, xSayfa)
                xRotation = reader.GetPageRotation(xSayfa)
                ' The transform matrix compensates for the source page's rotation: 90 degrees maps
                ' the page back using its rotated height as the y offset, and 270 degrees uses the
                ' rotated width plus fixed offsets of 60 and -30.
                If xRotation = 90 Then
                    cb.AddTemplate(page, 0, -1.0F, 1.0F, 0, 0, reader.GetPageSizeWithRotation(xSayfa).Height)
                ElseIf xRotation = 270 Then
                    cb.AddTemplate(page, 0, 1.0F, -1.0F, 0, reader.GetPageSizeWithRotation(xSayfa).Width + 60, -30)
                Else
                    cb.AddTemplate(page, 0, 0)
                End If
            End If
            pdfDoc.NewPage()

        Next
        reader.Close()

        ' The output file must be closed before it can be reopened below as a reader.
        pdfDoc.Close()
        'DEMO NEDENİYLE EKLENEN
        If ptjModul.DemoBoolean = False Then
            Dim reader1 As PdfReader = Nothing
            Dim stamper As PdfStamper = Nothing
            Dim img As Image = Nothing
            Dim pdfcb As PdfContentByte = Nothing
            Dim pagesize As Rectangle = Nothing
            Dim y As Integer = 0
            Dim DemoUyarıFoto As String = System.Windows.Forms.Application.StartupPath & "\img.jpg"
            Dim DemoUyarıPdf As String = System.Windows.Forms.Application.StartupPath & "\puantajdemorapor.pdf"

            ' In this branch the output is stamped into puantajdemorapor.pdf. The page size of
            ' page 1 is used to centre the image on every page.
            reader1 = New PdfReader(pth)
            pagesize = reader1.GetPageSizeWithRotation(1)
            Dim demoAkışı As New System.IO.FileStream(DemoUyarıPdf, System.IO.FileMode.Create)
            stamper = New PdfStamper(reader1, demoAkışı)
            Dim x, y1 As Single

            dosyaVar = System.IO.File.Exists(DemoUyarıFoto)

            ' Without img.jpg a warning is shown, the intermediate file is deleted and nothing is
            ' opened.
            If dosyaVar = False Then
                MsgBox("Programı DEMO olarak çalıştırdığınız için raporlar bölümünü kullanamazsınız.", MsgBoxStyle.Critical, "UYARI")
                demoAkışı.Close()
                dosyaVar = System.IO.File.Exists(pth)
                If dosyaVar = True Then System.IO.File.Delete(pth)

            Else

                img = Image.GetInstance(DemoUyarıFoto)
                ' An image larger than the page is scaled to fit, and in both cases it is centred.
                ' Example: on an 842 by 595 point page, a 400 by 300 image is placed at x = 221, y
                ' = 147.5.
                If img.Width > pagesize.Width OrElse img.Height > pagesize.Height Then

                    img.ScaleToFit(pagesize.Width, pagesize.Height)
                    x = (pagesize.Width - img.ScaledWidth) / 2
                    y1 = (pagesize.Height - img.ScaledHeight) / 2
                Else
                    x = (pagesize.Width - img.Width) / 2
                    y1 = (pagesize.Height - img.Height) / 2
                End If
                img.SetAbsolutePosition(x, y1)
                xSayfaSayısı = reader1.NumberOfPages
                For y = 1 To xSayfaSayısı
                    ' The image goes into the under-content layer, so the existing page content is
                    ' drawn on top of it.
                    pdfcb = stamper.GetUnderContent(y)
                    pdfcb.AddImage(img)

                Next
                stamper.Close()
                demoAkışı.Close() ' this iTextSharp port leaves the output stream open
                reader.Close()

                ' Only the stamped copy is kept; the intermediate numbered file is removed before
                ' the stamped copy is opened.
                If System.IO.File.Exists(pth) Then
                    System.IO.File.Delete(pth)
                End If

                Process.Start(DemoUyarıPdf)

            End If
        Else
            Process.Start(pth)

        End If

    End Sub

    ''' <summary>
    ''' Adds the report header for the current output page: a three-column title table, a
    ''' column-caption row mirroring GridPuantaj, and a "Sayfa n / total" footer.
    ''' </summary>
    Private Sub PDF_üst_baslik(ByVal xSayfaSayısı As Integer)

        Dim page As Integer = 1
        Dim pageCount As Integer = GridPuantaj.Rows.Count
        Dim colSize As Integer = GridPuantaj.Columns.Count - 1

        Dim tahoma As BaseFont = BaseFont.CreateFont("C:\windows\fonts\tahoma.ttf", BaseFont.IDENTITY_H, BaseFont.EMBEDDED)

        Dim fontBaslik As Font = New Font(tahoma, 13, iTextSharp.text.Font.BOLD)
        Dim font1 As Font = New Font(tahoma, 9, iTextSharp.text.Font.BOLD)
        Dim font2 As Font = New Font(tahoma, 6, iTextSharp.text.Font.BOLD)
        Dim font3 As Font = New Font(tahoma, 6)
        Dim BaseColor As iTextSharp.text.BaseColor = New iTextSharp.text.BaseColor(Drawing.Color.LightBlue)
        Dim cell As PdfPCell
        ' The relative widths 2:16:12 give the label, value and title columns. The title cell
        ' spans two rows, so row 2 needs only two cells.
        Dim headerTable As PdfPTable = New PdfPTable(3)
        headerTable.SpacingAfter = 1.0F
        headerTable.TotalWidth = pdfDoc.PageSize.Width - pdfDoc.LeftMargin - pdfDoc.RightMargin
        headerTable.LockedWidth = True
        Dim HeaderWidths(2) As Single
        HeaderWidths(0) = 2
        HeaderWidths(1) = 16
        HeaderWidths(2) = 12

        headerTable.SetWidths(HeaderWidths)
        Dim row As Integer = 1
        '1.Satır=====================================================================================================
        cell = New PdfPCell(New Phrase("Kurum: ", font2))
        cell.VerticalAlignment = iTextSharp.text.Element.ALIGN_MIDDLE
        cell.BorderWidth = 0.2
        headerTable.AddCell(cell)


        cell = New PdfPCell(New Phrase(ptjModul.OkulAdı, font1))
        cell.VerticalAlignment = iTextSharp.text.Element.ALIGN_MIDDLE
        cell.BorderWidth = 0.2
        headerTable.AddCell(cell)


        cell = New PdfPCell(New Phrase("EKDERS PUANTAJ ÇİZELGESİ", fontBaslik))
        cell.HorizontalAlignment = iTextSharp.text.Element.ALIGN_CENTER
        cell.VerticalAlignment = iTextSharp.text.Element.ALIGN_MIDDLE
        cell.BorderWidth = 0.2
        cell.Rowspan = 2
        headerTable.AddCell(cell)

        '2.Satır=====================================================================================================
        cell = New PdfPCell(New Phrase("Ait olduğu Ay/Yıl: ", font2))
        cell.VerticalAlignment = iTextSharp.text.Element.ALIGN_MIDDLE
        cell.BorderWidth = 0.2
        headerTable.AddCell(cell)

        Dim tarih2 As String = ptjModul.PuantajAyı & " / " & ptjModul.PuantajYılı
        cell = New PdfPCell(New Phrase(tarih2, font1))
        cell.VerticalAlignment = iTextSharp.text.Element.ALIGN_MIDDLE
        cell.BorderWidth = 0.2
        headerTable.AddCell(cell)


        pdfDoc.Add(headerTable)

        Dim str As String
        ' colSize is one less than the grid's column count because column 4 is skipped below, so
        ' each table row receives exactly colSize cells.
        Dim table As PdfPTable = New PdfPTable(colSize)
        table.WidthPercentage = 100.0F
        table.SpacingAfter = 1.0F
        table.TotalWidth = pdfDoc.PageSize.Width - pdfDoc.LeftMargin - pdfDoc.RightMargin
        table.LockedWidth = True

        Dim Widths(colSize - 1) As Integer

        ' The widths are relative. Example: with colSize 40, index 39 gets 12, indexes 38 and 37
        ' get 4, and indexes 5 to 36 get 2. The i = 4 test comes before the end-column tests, so
        ' it takes precedence on very narrow tables.
        For i As Integer = 0 To colSize - 1

            If i = 0 Then
                Widths(i) = 3
            ElseIf i = 1 Then
                Widths(i) = 6
            ElseIf i = 2 Or i = 3 Then
                Widths(i) = 8
            ElseIf i = 4 Then
                Widths(i) = 8
            ElseIf i = colSize - 1 Then
                Widths(i) = 12
            ElseIf i = colSize - 2 Then
                Widths(i) = 4
            ElseIf i = colSize - 3 Then
                Widths(i) = 4
            Else
                Widths(i) = 2
            End If
        Next


        table.SetWidths(Widths)
        Dim sütunGünü As String = ""
        Dim dipnotsicil As String = ""

        With GridPuantaj
            For i As Integer = 0 To GridPuantaj.ColumnCount - 1

                If i = 4 Then Continue For ' Görev kolonu

                ' Columns strictly between index 5 and the last three have their header text cut
                ' to its first two characters.
                If i > 5 And i < GridPuantaj.ColumnCount - 3 Then
                    str = Mid(GridPuantaj.Columns(i).HeaderText, 1, 2)
                Else
                    str = GridPuantaj.Columns(i).HeaderText
                End If


                cell = New PdfPCell(New Phrase(str, font2))
                cell.HorizontalAlignment = iTextSharp.text.Element.ALIGN_CENTER
                cell.VerticalAlignment = iTextSharp.text.Element.ALIGN_MIDDLE
                cell.MinimumHeight = 15.0F
                cell.BorderWidth = 0.2

                ' Row 0 of GridPuantaj holds the weekday names, so the grid needs at least one
                ' row. Columns marked Cmt or Paz (Saturday, Sunday) get a yellow header.
                sütunGünü = GridPuantaj.Rows(0).Cells(i).Value & ""

                If sütunGünü = "Cmt" Or sütunGünü = "Paz" Then cell.BackgroundColor = New iTextSharp.text.BaseColor(Drawing.Color.Yellow)

                table.AddCell(cell)

            Next
        End With

        pdfDoc.Add(table)
        'Sayfa Yazalım 
        Dim font_bilgi As Integer = 6
        ' PageNumber is the writer's current output page, while xSayfaSayısı is the source page
        ' count passed in by the caller.
        Dim pagen = "Sayfa " & pdfyazar.PageNumber & " / " & xSayfaSayısı
        Dim len As Single
        len = tahoma.GetWidthPoint(pagen, font_bilgi)
        Dim basefont1 As BaseFont
        basefont1 = BaseFont.CreateFont(BaseFont.HELVETICA, BaseFont.CP1252,
                                        BaseFont.NOT_EMBEDDED)

        cb = pdfyazar.DirectContent
        Dim template As PdfTemplate = cb.CreateTemplate(100, 100)
        Dim template1 As PdfTemplate = cb.CreateTemplate(10, 10)
        Dim x, y As Single
        ' The footer text starts 60 points left of the right page edge and 10 points above the
        ' bottom, drawn in Helvetica at 6 points.
        x = pdfDoc.PageSize.GetRight(60)
        y = pdfDoc.PageSize.GetBottom(10)
        cb.BeginText()
        cb.SetFontAndSize(basefont1, font_bilgi)
        cb.SetTextMatrix(x, y)
        cb.ShowText(pagen)
        cb.EndText()
        ' The width is measured again in Helvetica, the font actually drawn, so the 10-by-10
        ' template lands right where the text ends.
        len = basefont1.GetWidthPoint(pagen, font_bilgi)
        cb.AddTemplate(template1, x + len, y)
    End Sub

End Class
