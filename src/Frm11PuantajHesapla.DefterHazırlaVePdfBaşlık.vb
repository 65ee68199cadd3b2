' Builds the attendance book grid for the payroll period and turns an already generated PDF of it
' into a landscape A4 report with a repeated title, column header block and page counter.
' DefterHazırla lays out GridDefter in three parts: six fixed person columns, then two columns per
' day from PuantajBaşTarih through PuantajBitTarih, then seven summary columns. It also adds three
' header rows that hold day names, DEVAM/DEVAMSIZ labels and holiday marks from the tatiller
' table. AddHeaderToPDFDefter reads the PDF named by its argument and, for each page, calls
' PDF_üst_baslikDefter to draw the headers before placing that page. The header code indexes
' columns by that layout, so the grid must be built before export. pdfDoc and pdfyazar are shared
' members that AddHeaderToPDFDefter sets and PDF_üst_baslikDefter reads.
Imports System.IO
Imports ADODB
Imports itextSharp.text
Imports itextSharp.text.pdf
Partial Public Class Frm11PuantajHesapla
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds GridDefter from nothing on every call, clearing rows and columns first, and keeps a
    ''' wait cursor up until the layout is complete.
    ''' </summary>
    Public Sub DefterHazırla()
        Me.Cursor = Cursors.WaitCursor
        Dim Tarih, PrgBasTarih, PrgBitTarih As Date
        With GridDefter
            .Rows.Clear()
            .Columns.Clear()
            .DefaultCellStyle.WrapMode = DataGridViewTriState.True
            'Veri Giriş Tablosunun Kolonlarını hazırlıyoruz.
            Dim Kolon As New DataGridViewTextBoxColumn
            With Kolon
                .HeaderText = "SIRA NO"
                .Width = 25
                .ReadOnly = True
                .DefaultCellStyle.BackColor = Color.Gainsboro
                .DefaultCellStyle.Font = New System.Drawing.Font("Arial", 8, FontStyle.Regular)
            End With
            .Columns.Add(Kolon)

            Kolon = New DataGridViewTextBoxColumn
            With Kolon
                .HeaderText = "ÖĞRETMENİN YADA MEMURUN ADI SOYADI"
                .Width = 100
                .ReadOnly = True
                .DefaultCellStyle.BackColor = Color.Gainsboro
                .DefaultCellStyle.Font = New System.Drawing.Font("Arial", 9, FontStyle.Regular)
            End With
            .Columns.Add(Kolon)

            Dim p As Point = New Point
            Dim sSize As Size = New Size
            Dim lbl As Label = New Label
            Kolon = New DataGridViewTextBoxColumn
            With Kolon
                .HeaderText = "GÖREVİ"
                .Width = 100
                .ReadOnly = True
                .DefaultCellStyle.BackColor = Color.Gainsboro
                .DefaultCellStyle.Font = New System.Drawing.Font("Arial", 8, FontStyle.Regular)
            End With
            .Columns.Add(Kolon)

            Kolon = New DataGridViewTextBoxColumn
            With Kolon
                .HeaderText = "MAAŞ KARŞILIĞI"
                .Width = 40
                .ReadOnly = True
                .DefaultCellStyle.BackColor = Color.Gainsboro
                .DefaultCellStyle.Font = New System.Drawing.Font("Arial", 8, FontStyle.Regular)
            End With
            .Columns.Add(Kolon)

            Kolon = New DataGridViewTextBoxColumn
            With Kolon
                .HeaderText = "ÜCRETLİ"
                .Width = 40
                .ReadOnly = True
                .DefaultCellStyle.BackColor = Color.Gainsboro
                .DefaultCellStyle.Font = New System.Drawing.Font("Arial", 8, FontStyle.Regular)
            End With
            .Columns.Add(Kolon)

            Kolon = New DataGridViewTextBoxColumn
            With Kolon
                .HeaderText = "HAFTALIK DERS SAATİ"
                .Width = 40
                .ReadOnly = True
                .DefaultCellStyle.BackColor = Color.Gainsboro
                .DefaultCellStyle.Font = New System.Drawing.Font("Arial", 8, FontStyle.Regular)
            End With
            .Columns.Add(Kolon)
            ' Freezing column 5 also freezes every column to its left, so the six person columns
            ' stay in view while the day columns scroll.
            .Columns(5).Frozen = True

            Dim Ustsatirlar() As String = {""}
            ' Row 0 receives the day name, row 1 the DEVAM/DEVAMSIZ label and row 2 the holiday
            ' mark for each day column. PDF_üst_baslikDefter reads these same three rows by index.
            .Rows.Add(Ustsatirlar)
            Ustsatirlar = {""}
            .Rows.Add(Ustsatirlar)
            Ustsatirlar = {""}
            .Rows.Add(Ustsatirlar)
            .Rows(0).Height = 22
            .Rows(1).Height = 66
            .Rows(2).Height = 22
            .Rows(0).DefaultCellStyle.BackColor = Color.Gainsboro
            .Rows(1).DefaultCellStyle.BackColor = Color.Gainsboro
            .Rows(2).DefaultCellStyle.BackColor = Color.Gainsboro

            'Program zamanında haftanın hangi günü aldık ve her ay başında tekrar hesaplamamız gerekiyor.
            PrgBasTarih = PuantajBaşTarih
            GünNo = Weekday(PrgBasTarih, FirstDayOfWeek.Sunday)

            Tarih = PrgBasTarih
            Dim GünAdı, TY, TA, TGunu As String
            Dim TS As Double
            Dim PuantajBitSayi As Double

            Do
                Tarih = Format(Tarih, "dd.MM.yyyy")
                GünAdı = GünAdıAl(Tarih) 'PUANTAJ BAŞ TARİHTEN İTİBAREN GÜNLERİN ADI BULUNUR

                TY = Tarih.Year
                TA = Tarih.Month
                TGunu = Tarih.Day
                If Len(TA) = 1 Then TA = "0" & TA
                If Len(TGunu) = 1 Then TGunu = "0" & TGunu
                ' The month and day are padded to two digits, so 3 and 7 become 03 and 07. Year,
                ' month and day then join into an eight-digit number that sorts in calendar order,
                ' which the end-of-period test below depends on.
                TS = Val(TY & TA & TGunu) 'PUANTAJ BAŞ TARİHTEKİ YIL AY GÜNÜ ÜÇ HANELİ YAP

                'PrgBasTarih değişkeni ile listesi istenen ayın 01 günü
                'PrgBitTarih değişkeni ile ise istenen ayın sonuncu günü bulunuyor
                PrgBitTarih = Convert.ToDateTime(PuantajBitTarih)
                Dim xYil, xAy, xGün As String

                xYil = PrgBitTarih.Year
                xAy = PrgBitTarih.Month
                xGün = PrgBitTarih.Day
                If Len(xAy) = 1 Then xAy = "0" & xAy
                If Len(xGün) = 1 Then xGün = "0" & xGün
                PuantajBitSayi = Val(xYil & xAy & xGün)
                ' The end day itself is still included, since the loop only stops once a day
                ' passes it. If the start lies after the end, no day columns are added at all.
                If TS > PuantajBitSayi Then Exit Do


                ' Each day gets two adjacent columns: i = 1 is the attendance column and i = 2 is
                ' the absence column, painted aqua. The header export relies on this pairing and
                ' consumes both columns of a pair at once.
                For i = 1 To 2

                    'Haftanın Günleri Yazılıyır
                    Kolon = New DataGridViewTextBoxColumn

                    With Kolon
                        .HeaderText = Tarih
                        .ReadOnly = False
                        .Width = 25
                        .DefaultCellStyle.Font = New System.Drawing.Font("Arial", 8, FontStyle.Regular)
                        If i Mod 2 = 0 Then
                            .DefaultCellStyle.BackColor = Color.Aqua
                        End If

                    End With
                    .Columns.Add(Kolon)

                    .Rows(0).Cells(.ColumnCount - 1).Value = GünAdı
                    ' The weekend colour is set after the aqua, so on Cmt and Paz both columns of
                    ' the pair end up yellow.
                    If GünAdı = "Cmt" Or GünAdı = "Paz" Then
                        .Columns(.ColumnCount - 1).DefaultCellStyle.BackColor = Color.Yellow
                    End If

                    If i Mod 2 = 1 Then
                        .Rows(1).Cells(.ColumnCount - 1).Value = "DEVAM"
                    Else
                        .Rows(1).Cells(.ColumnCount - 1).Value = "DEVAMSIZ"
                    End If

                    ' GünNo is reused here as the day of the month. It names the tatiller field
                    ' that holds the mark for that day.
                    YılNo = Tarih.Year : AyNo = Tarih.Month : GünNo = Tarih.Day

                    ' The holiday table is queried once per column, so twice per day. It is
                    ' filtered by year and month, both passed as text parameters.
                    rs = New Recordset
                    Dim tsql As String
                    tsql = "Select * from tatiller where yıl=? and ayno=?"
                    Dim komut As New Command
                    komut.ActiveConnection = conn
                    komut.CommandText = tsql
                    komut.Parameters.Append(komut.CreateParameter("yil", DataTypeEnum.adVarWChar, ParameterDirectionEnum.adParamInput, 10, YılNo))
                    komut.Parameters.Append(komut.CreateParameter("ayno", DataTypeEnum.adVarWChar, ParameterDirectionEnum.adParamInput, 10, CStr(AyNo)))
                    rs.Open(komut, , CursorTypeEnum.adOpenDynamic,
                      LockTypeEnum.adLockOptimistic)

                    If rs.EOF And rs.BOF Then
                    Else
                        rs.MoveFirst()
                        ' When several records match the year and month, each one overwrites the
                        ' cell, so the last record read wins. A null field becomes an empty string
                        ' through the concatenation with "".
                        Do While Not rs.EOF
                            .Rows(2).Cells(.ColumnCount - 1).Value = rs.Fields(CStr(GünNo)).Value & ""
                            rs.MoveNext()
                        Loop
                    End If
                    rs.Close() : rs = Nothing
                Next
                Tarih = DateAdd("d", 1, Tarih)
            Loop

            ' Exactly seven summary columns follow the days. Both the header width and cell code
            ' count on that number through ColumnCount - 7 and ColumnCount - 8.
            Kolon = New DataGridViewTextBoxColumn
            With Kolon
                .HeaderText = "AY İÇİNDE OKUTMAK ZORUNDA OLDUĞU DERS SAATİ"
                .Width = 100
                .DefaultCellStyle.Font = New System.Drawing.Font("Arial", 9, FontStyle.Regular)
            End With
            .Columns.Add(Kolon)

            Kolon = New DataGridViewTextBoxColumn
            With Kolon
                .HeaderText = "ÖZÜRLÜ OLARAK OKUTMADIĞI DERS SAATİ"
                .Width = 100
                .DefaultCellStyle.Font = New System.Drawing.Font("Arial", 8, FontStyle.Regular)
            End With
            .Columns.Add(Kolon)

            Kolon = New DataGridViewTextBoxColumn
            With Kolon
                .HeaderText = "ÖZÜRSÜZ OLARAK OKUTMADIĞI DERS SAATİ"
                .Width = 100
                .DefaultCellStyle.Font = New System.Drawing.Font("Arial", 8, FontStyle.Regular)
            End With
            .Columns.Add(Kolon)

            Kolon = New DataGridViewTextBoxColumn
            With Kolon
                .HeaderText = "RESMİ TATİL GÜNLERİNE RASTLADIĞI İÇİN OKUTMADIĞI DERS SAATİ"
                .Width = 100
                .DefaultCellStyle.Font = New System.Drawing.Font("Arial", 8, FontStyle.Regular)
            End With
            .Columns.Add(Kolon)


            Kolon = New DataGridViewTextBoxColumn
            With Kolon
                .HeaderText = "BAŞKA YERDEKİ DERS SAATİ"
                .Width = 100
                .DefaultCellStyle.Font = New System.Drawing.Font("Arial", 8, FontStyle.Regular)
            End With
            .Columns.Add(Kolon)


            Kolon = New DataGridViewTextBoxColumn
            With Kolon
                .HeaderText = "BAŞKA YERİN ADI"
                .Width = 100
                .DefaultCellStyle.Font = New System.Drawing.Font("Arial", 8, FontStyle.Regular)
            End With
            .Columns.Add(Kolon)

            Kolon = New DataGridViewTextBoxColumn
            With Kolon
                .HeaderText = "AÇIKLAMA"
                .Width = 100
                .DefaultCellStyle.Font = New System.Drawing.Font("Arial", 8, FontStyle.Regular)
            End With
            .Columns.Add(Kolon)

            ' Freezing row 2 also freezes the rows above it, so all three header rows stay visible
            ' while person rows scroll.
            .Rows(2).Frozen = True

            'Kolonların sorting özellikleri iptal ediliyor.
            For m As Integer = 0 To .ColumnCount - 1
                .Columns(m).SortMode = DataGridViewColumnSortMode.NotSortable
            Next
        End With

        Me.Cursor = Cursors.Default

    End Sub
    Private Sub BtnDefterKapat_Click(sender As Object, e As EventArgs) Handles BtnDefterKapat.Click
        Me.Close()
    End Sub
    Private Sub BtnDefterPDFaktar_Click(sender As Object, e As EventArgs) Handles BtnDefterPDFaktar.Click
        DefterPDF()
    End Sub
    ''' <summary>
    ''' Copies each page of the PDF at KayıtDosyaAdi into a new landscape A4 document, with the
    ''' title and GridDefter header block above each page. When DemoBoolean is True it opens the
    ''' result directly. When DemoBoolean is False it stamps img.jpg beneath every page into
    ''' puantajdemorapor.pdf and opens that file instead.
    ''' </summary>
    Public Sub AddHeaderToPDFDefter(ByVal KayıtDosyaAdi As String)
        Dim relocate As Boolean = False
        Dim h As Integer = 0
        Dim w As Integer = 0
        Dim targetFile As String = String.Empty
        Dim reader As PdfReader = Nothing
        Dim xToplamSayfa As Integer = 0
        Dim cb As PdfContentByte = Nothing
        Dim page As PdfImportedPage = Nothing
        Dim rotation As Integer = 0
        Dim FontArial As Font = FontFactory.GetFont("Helvetica", 12, iTextSharp.text.Font.BOLD, BaseColor.BLUE)

        Dim sayac As Integer = 0
        Dim varmi As Boolean
        Dim DosyaAdı As String = "devamsızlık_defteri"
        Dim xDosyaAdi As String
        ' Picks the output name devamsızlık_defteriN.pdf in the startup folder, starting at N = 0.
        ' An existing file there is deleted; if anything in that step throws, N is increased and
        ' the next name is tried. The loop exits at the first name that either did not exist or
        ' was deleted.
        Do
            xDosyaAdi = Application.StartupPath & "\" & DosyaAdı & sayac & ".pdf"
            Try
                varmi = IO.File.Exists(xDosyaAdi)
                If varmi = True Then
                    Dim xProcess = Process.Start(xDosyaAdi)
                    If xProcess IsNot Nothing Then xProcess.Kill() : xProcess.WaitForExit()
                    IO.File.Delete(xDosyaAdi)
                End If
            Catch ex As Exception
                sayac += 1
                Continue Do
            End Try
            Exit Do
        Loop
        SabitlerBilgiAl()
        ' The reader stays open for the whole page loop, because imported pages draw their content
        ' from it.
        reader = New PdfReader(KayıtDosyaAdi)
        xToplamSayfa = reader.NumberOfPages
        ' A4 turned to landscape with 20-point margins on every side; the header tables take their
        ' total width from these margins.
        pdfDoc = New Document(PageSize.A4.Rotate(), 20.0F, 20.0F, 20.0F, 20.0F)
        pdfyazar = PdfWriter.GetInstance(pdfDoc, New FileStream(xDosyaAdi, FileMode.OpenOrCreate))
        ' Arial is loaded from the Windows fonts folder with Identity-H encoding and embedded, so
        ' Turkish characters appear in the output; font0 to font4 all share it.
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
        ' For each source page, the header is written onto the current page first. The imported
        ' page is then drawn on the direct content, and NewPage starts the next page. The counter
        ' in the header reads pdfyazar.PageNumber at that moment.
        For l As Integer = 1 To xToplamSayfa
            PDF_üst_baslikDefter(xToplamSayfa)
            If (xToplamSayfa >= l) Then
                Dim pageNum As Integer = l
                page = pdfyazar.GetImportedPage(reader, pageNum)
                rotation = reader.GetPageRotation(pageNum)
                ' A page rotated 90 degrees is drawn with matrix (0, -1, 1, 0) and shifted up by
                ' its rotated height, which turns it back upright. A page rotated 270 degrees uses
                ' the opposite turn with fixed offsets of +60 horizontally and -30 vertically. Any
                ' other page is placed unchanged at the origin.
                If (rotation = 90) Then
                    cb.AddTemplate(page, 0, -1.0F, 1.0F, 0, 0, reader.GetPageSizeWithRotation(pageNum).Height)
                ElseIf (rotation = 270) Then
                    cb.AddTemplate(page, 0, 1.0F, -1.0F, 0, (reader.GetPageSizeWithRotation(pageNum).Width + 60), -30)
                Else
                    cb.AddTemplate(page, 0.0F, 0)
                End If
            End If
            pdfDoc.NewPage()
        Next
        reader.Close()
        pdfDoc.Close()

        ' The stamping step reads back the file just written, so it has to run after pdfDoc.Close
        ' has finished that file.
        If DemoBoolean = False Then
            Dim okuyucu As PdfReader = Nothing
            Dim stamper As PdfStamper = Nothing
            Dim img As Image = Nothing
            Dim cb2 As PdfContentByte = Nothing
            Dim rct As Rectangle = Nothing
            Dim imageXPositon As Single
            Dim imageYPositon As Single
            Dim sayfa As Integer = 0
            Dim jpg As String = Application.StartupPath & "\img.jpg"
            Dim masterfile As String = Application.StartupPath & "\puantajdemorapor.pdf"
            okuyucu = New PdfReader(xDosyaAdi)

            rct = okuyucu.GetPageSizeWithRotation(1)
            Dim demoAkışı As New FileStream(masterfile, FileMode.Create)
            stamper = New PdfStamper(okuyucu, demoAkışı)

            varmi = IO.File.Exists(jpg)
            ' Without img.jpg, a message is shown, the intermediate file is removed and the method
            ' exits without opening any report.
            If varmi = False Then
                MsgBox("Programı DEMO olarak çalıştırdığınız için raporlar bölümünü kullanamazsınız.", MsgBoxStyle.Critical, "UYARI")
                demoAkışı.Close()
                varmi = IO.File.Exists(xDosyaAdi)
                If varmi = True Then IO.File.Delete(xDosyaAdi)
                GoTo DEMO
            End If
            img = iTextSharp.text.Image.GetInstance(jpg)
            ' Only images larger than the page are shrunk, keeping their aspect ratio, and the
            ' image is centred either way. Example: a landscape A4 page is about 842 by 595 points
            ' and the image is 1000 by 500. The smaller factor, 0.842, gives 842 by 421, so x = 0
            ' and y = (595 - 421) / 2 = 87.
            If img.Width > rct.Width OrElse img.Height > rct.Height Then
                img.ScaleToFit(rct.Width, rct.Height)
                imageXPositon = ((rct.Width - img.ScaledWidth) / 2)
                imageYPositon = ((rct.Height - img.ScaledHeight) / 2)
            Else
                imageXPositon = ((rct.Width - img.Width) / 2)
                imageYPositon = ((rct.Height - img.Height) / 2)
            End If
            img.SetAbsolutePosition(imageXPositon, imageYPositon)
            sayfa = okuyucu.NumberOfPages
            ' The image goes on each page's under-content layer, so it sits beneath the text and
            ' lines that are already there.
            For k As Integer = 1 To sayfa
                cb2 = stamper.GetUnderContent(k)
                cb2.AddImage(img)

            Next
            stamper.Close()
            demoAkışı.Close() ' this iTextSharp port leaves the output stream open
            reader.Close()

            ' Once stamping is done, the intermediate file is removed and only
            ' puantajdemorapor.pdf is left to open with the system's default handler.
            If IO.File.Exists(xDosyaAdi) Then IO.File.Delete(xDosyaAdi)
            System.Diagnostics.Process.Start(masterfile)

        Else
            System.Diagnostics.Process.Start(xDosyaAdi)
        End If
DEMO:   Exit Sub
    End Sub
    ''' <summary>
    ''' Adds three things to pdfDoc: the report title, a header table that mirrors GridDefter's
    ''' columns and its first three rows, and a "Sayfa n / total" counter at the lower right. It
    ''' runs once per page, before that page's imported content is drawn.
    ''' </summary>
    Private Sub PDF_üst_baslikDefter(ByVal xSayfaSayısı As Integer)
        Dim FontTahoma As BaseFont = BaseFont.CreateFont("C:\windows\fonts\tahoma.ttf", BaseFont.IDENTITY_H, BaseFont.EMBEDDED)

        Dim ilkbaslikFont As Font = New Font(FontTahoma, 11, iTextSharp.text.Font.BOLD)
        Dim fontByaz As Font = New Font(FontTahoma, 9, iTextSharp.text.Font.BOLD)
        Dim BaslikStil As Font = New Font(FontTahoma, 6, iTextSharp.text.Font.BOLD)
        Dim FontAltbaslik As Font = New Font(FontTahoma, 5, iTextSharp.text.Font.NORMAL)
        Dim ByazKucStil As Font = New Font(FontTahoma, 4, iTextSharp.text.Font.BOLD)
        Dim Font10stil As Font = New Font(FontTahoma, 6, iTextSharp.text.Font.NORMAL)
        Dim HücreYazıStili As Font = New Font(FontTahoma, 7, iTextSharp.text.Font.NORMAL)
        Dim arkaplanRengi As BaseColor = New BaseColor(Color.LightBlue)

        Dim ToplamTabloSatırSayısı As Integer = GridDefter.Rows.Count
        Dim ToplamTabloSütunSayısı As Integer = GridDefter.Columns.Count

        'Raporun yatay olarak adı eklendi
        Dim table As PdfPTable = New PdfPTable(1)
        table.SpacingAfter = 2.0F
        ' The width is locked to the space between the document margins, so the title spans the
        ' whole usable width.
        table.TotalWidth = pdfDoc.PageSize.Width - pdfDoc.LeftMargin - pdfDoc.RightMargin
        table.LockedWidth = True
        Dim ustwidht As Single() = New Single() {1.0F}
        table.SetWidths(ustwidht)

        Dim Baslik As String = ""
        Baslik = PuantajYılı & " YILI " & PuantajAyı & " AYINDA ÖĞRETMEN - MEMUR DEVAM / DEVAMSIZLIK DEFTERİ"

        Dim cellÜst As PdfPCell = New PdfPCell(New Phrase(Baslik, ilkbaslikFont))
        cellÜst.HorizontalAlignment = PdfPCell.ALIGN_CENTER
        cellÜst.VerticalAlignment = PdfPCell.ALIGN_MIDDLE
        cellÜst.Border = PdfPCell.NO_BORDER
        table.AddCell(cellÜst)
        pdfDoc.Add(table)

        '####################################################
        Dim sütunBaşlıkları As New PdfPTable(ToplamTabloSütunSayısı)
        sütunBaşlıkları.WidthPercentage = 100
        sütunBaşlıkları.TotalWidth = pdfDoc.PageSize.Width - pdfDoc.LeftMargin - pdfDoc.RightMargin
        sütunBaşlıkları.LockedWidth = True

        Dim SutunGenislikleri(0 To ToplamTabloSütunSayısı - 1) As Integer

        Dim ToplamSutun As Integer = ToplamTabloSütunSayısı - 1
        ' Relative weights are 2 for column 0, 5 for columns 1 and 2, 2 for columns 3 to 5, 3 for
        ' the seven trailing columns and 1 for each day column. For a 30-day period there are 6 +
        ' 60 + 7 = 73 columns with a total weight of 99, so each day column gets 1/99 of the table
        ' width.
        For c As Integer = 0 To ToplamSutun
            If c = 0 Then
                SutunGenislikleri(c) = 2
            ElseIf c = 1 Or c = 2 Then
                SutunGenislikleri(c) = 5
            ElseIf c = 3 Then
                SutunGenislikleri(c) = 2
            ElseIf c = 4 Then
                SutunGenislikleri(c) = 2
            ElseIf c = 5 Then
                SutunGenislikleri(c) = 2
            ElseIf c >= ToplamTabloSütunSayısı - 7 Then
                SutunGenislikleri(c) = 3
            Else
                SutunGenislikleri(c) = 1
            End If
        Next
        sütunBaşlıkları.SetWidths(SutunGenislikleri)
        Dim TabloDegeri As String = ""

        Yazi = ""
        With GridDefter
            'Üst Başlık
            For j As Integer = 0 To .ColumnCount - 1
                Yazi = .Columns(j).HeaderText & ""
                TabloDegeri = .Rows(0).Cells(j).Value & ""

                Dim cell3 As PdfPCell = New PdfPCell(New Phrase(Yazi, ByazKucStil))
                cell3.HorizontalAlignment = PdfPCell.ALIGN_CENTER
                cell3.VerticalAlignment = PdfPCell.ALIGN_MIDDLE
                cell3.BorderWidth = 0.2
                If j = 0 Or j = 3 Or j = 4 Or j = 5 Then
                    cell3.Rotation = 90
                End If
                If j > 5 And j < .ColumnCount - 7 Then
                    cell3.Colspan = 2
                    j += 1
                Else
                    cell3.Rowspan = 4
                End If
                ' After the skip, j points at the absence column, so day headers turn light cyan
                ' unless the day is Cmt or Paz, where yellow overrides. TabloDegeri was read
                ' before the skip, but both columns of a pair hold the same day name.
                If .Rows(1).Cells(j).Value = "DEVAMSIZ" Then
                    cell3.BackgroundColor = New BaseColor(Color.LightCyan)
                End If
                If TabloDegeri = "Cmt" Or TabloDegeri = "Paz" Then
                    cell3.BackgroundColor = New BaseColor(Color.Yellow)
                End If
                sütunBaşlıkları.AddCell(cell3)
            Next
            ' The remaining three table rows cover only the day area, since the fixed and trailing
            ' columns are already filled by their four-row cells. Grid rows 0 and 2 (day name and
            ' holiday mark) use one cell per pair. Row 1 keeps one rotated cell per column, so
            ' DEVAM and DEVAMSIZ stand side by side.
            For q As Integer = 0 To 2
                For j As Integer = 6 To .ColumnCount - 8
                    Yazi = .Rows(q).Cells(j).Value & ""
                    If q = 2 And Yazi = "" Then Yazi = " " ' this iTextSharp port drops the text above a wholly empty row
                    TabloDegeri = .Rows(0).Cells(j).Value & ""

                    Dim cell3 As PdfPCell = New PdfPCell(New Phrase(Yazi, ByazKucStil))
                    If q = 0 Or q = 2 Then
                        cell3.Colspan = 2
                        j += 1
                    Else
                        cell3.Rotation = 90
                        ' The minimum height gives the rotated DEVAM/DEVAMSIZ labels enough
                        ' vertical room to fit.
                        cell3.MinimumHeight = 33
                    End If

                    cell3.HorizontalAlignment = PdfPCell.ALIGN_CENTER
                    cell3.VerticalAlignment = PdfPCell.ALIGN_BOTTOM
                    cell3.BorderWidth = 0.2
                    If .Rows(1).Cells(j).Value = "DEVAMSIZ" Then
                        cell3.BackgroundColor = New BaseColor(Color.LightCyan)
                    End If
                    If TabloDegeri = "Cmt" Or TabloDegeri = "Paz" Then
                        cell3.BackgroundColor = New BaseColor(Color.Yellow)
                    End If
                    sütunBaşlıkları.AddCell(cell3)

                Next
            Next
        End With

        pdfDoc.Add(sütunBaşlıkları)

        'Sayfa numarasıyla birlikte sayfa sayısını belirt
        Dim fontSize As Integer = 6
        ' pdfyazar.PageNumber is the page currently being written; it is paired with the total
        ' page count passed in by AddHeaderToPDFDefter.
        Dim strPageCount As String = "Sayfa " & pdfyazar.PageNumber & " / " & xSayfaSayısı
        Dim strWidth As Single = FontTahoma.GetWidthPoint(strPageCount, fontSize)
        Dim bf_helv As BaseFont = BaseFont.CreateFont(BaseFont.HELVETICA, BaseFont.CP1252, BaseFont.NOT_EMBEDDED)
        cb = pdfyazar.DirectContent
        Dim template As PdfTemplate = cb.CreateTemplate(100, 100)
        Dim template2 As PdfTemplate = cb.CreateTemplate(10, 10)
        ' The counter starts 60 points in from the right edge and 10 points above the bottom. It
        ' is drawn in built-in Helvetica with CP1252, which needs no font file.
        Dim sagKenar As Single = pdfDoc.PageSize.GetRight(60)
        Dim altKenar As Single = pdfDoc.PageSize.GetBottom(10)

        cb.BeginText()
        cb.SetFontAndSize(bf_helv, fontSize)
        cb.SetTextMatrix(sagKenar, altKenar)
        cb.ShowText(strPageCount)
        cb.EndText()
        ' The width is measured again in Helvetica, the font the text was actually drawn in, so
        ' the empty 10 by 10 template lands right where the text ends.
        strWidth = bf_helv.GetWidthPoint(strPageCount, fontSize)
        cb.AddTemplate(template2, sagKenar + strWidth, altKenar)

    End Sub
End Class
