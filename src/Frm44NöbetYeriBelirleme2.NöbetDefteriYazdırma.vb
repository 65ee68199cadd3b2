' Builds a printable daily duty log as an A4 PDF from the rows of GridTarihler and opens it in the
' system's default viewer. YazdırNöbetDefteri first picks a usable file name in the application
' folder. For each grid row it then stacks ten iTextSharp tables: heading and date box, duty
' teacher slots, absence grid, late-arrival grid, free-text sections, signatures and approval.
' Grid column 1 supplies the date, column 2 the day name, and each column from index 3 one duty
' teacher slot. After the document closes, when DemoBoolean is False the pages are copied into a
' second file with img.jpg drawn under every page and the first file is deleted; otherwise the
' first file is opened as is.
Partial Public Class Frm44NöbetYeriBelirleme2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' xSayfaNo above 0 turns on page numbering starting at that value. xHaftaSonu True skips
    ''' Saturday and Sunday rows. xNöbetciGöster True fills teacher names from the grid; otherwise
    ''' dotted blanks are printed for handwriting. Nothing is returned; the result is a file on disk
    ''' that is opened through the shell.
    ''' </summary>
    Public Sub YazdırNöbetDefteri(xSayfaNo As Integer, xHaftaSonu As Boolean, xNöbetciGöster As Boolean)

        ' Sayı is the numeric suffix of the output name. It grows only when the file at the
        ' current suffix exists and opening, killing or deleting it throws.
        Dim Sayı As Integer = 0
        Dim DosyaAdı As String = "nöbetdefteri"
        Dim Konum As String
        Do
10:         Konum = Application.StartupPath & "\" & DosyaAdı & Sayı & ".pdf"
            Try
                ' An existing file is started, its process killed, then deleted. Any exception
                ' from these three calls goes to the catch, which moves on to the next suffix,
                ' e.g. from nöbetdefteri0.pdf to nöbetdefteri1.pdf.
                If IO.File.Exists(Konum) = True Then
                    Dim myProc As Process = System.Diagnostics.Process.Start(Konum) 'dosyayı açar
                    myProc.Kill() 'dosyayı kapatır
                    IO.File.Delete(Konum)
                End If

            Catch ex As Exception
                Sayı = Sayı + 1
                Continue Do
            End Try

            ' Reached only without an exception, so the loop ends when the current path either did
            ' not exist or was just deleted.
            Exit Do
        Loop
        Dim İl As Integer = 0
        ' Called once before any PDF content is built; the loop later reads OkulAdı, OnayAdSoyad
        ' and OnayÜnvan on every page.
        ptjModul.SabitlerBilgiAl()

        ' Base unit for cell heights: times 2.5 gives the 20-point rows, and times 5 the 40-point
        ' title row.
        Const tabloyazı As Double = 8
        ' Kolon starts as the grid column count but is set to 12 and later 5 for the fixed-layout
        ' tables before any table reads it.
        Dim Kolon As Integer = GridTarihler.Columns.Count
        Dim sayfa As Integer = xSayfaNo
        ' Page numbers print only for a positive xSayfaNo; with 0 or a negative value the number
        ' cell stays blank.
        Dim Sayfalama As Boolean = False
        If xSayfaNo > 0 Then Sayfalama = True

        ' A4 with 20-point margins on all sides; every table below locks its width to the
        ' remaining 595 - 20 - 20 = 555 points.
        Dim PDF As New iTextSharp.text.Document(iTextSharp.text.PageSize.A4, 20, 20, 20, 20)
        ' The writer is attached before Open. The search loop leaves no previous file at Konum, so
        ' OpenOrCreate starts from an empty file.
        iTextSharp.text.pdf.PdfWriter.GetInstance(PDF, New IO.FileStream(Konum.ToString, IO.FileMode.OpenOrCreate))

        Dim f As Double = 20 'FONKSİYONDA KULLANILAN SATIR ARALIĞI
        Dim yazıboyutu As Double = 8 'FONKSİYONDA KULLANILAN SATIRDAKİ YAZI BOYUTU
        ' Lines per page at spacing f: (842 - 20 - 20) / 20 = 40.1, which CInt rounds to 40.
        Dim CetvelTekSayfa As Integer = CInt((PDF.PageSize.Height - PDF.TopMargin - PDF.BottomMargin) / f)


        ' IDENTITY_H encoding with an embedded font lets Turkish letters such as ğ, ş and İ
        ' display in any viewer. tahoma.ttf must exist at this fixed Windows fonts path for
        ' generation to proceed.
        Dim tahoma As iTextSharp.text.pdf.BaseFont = iTextSharp.text.pdf.BaseFont.CreateFont("C:\windows\fonts\tahoma.ttf", iTextSharp.text.pdf.BaseFont.IDENTITY_H, iTextSharp.text.pdf.BaseFont.EMBEDDED)
        Dim fntBaşlık As New iTextSharp.text.Font(tahoma, 16, iTextSharp.text.Font.BOLD)
        Dim fntSorgulama As New iTextSharp.text.Font(tahoma, 14, iTextSharp.text.Font.BOLD)
        Dim fntArial As New iTextSharp.text.Font(tahoma, 10, iTextSharp.text.Font.NORMAL)
        Dim fntArialBold As New iTextSharp.text.Font(tahoma, 10, iTextSharp.text.Font.BOLD)
        Dim fntMinik As New iTextSharp.text.Font(tahoma, 8, iTextSharp.text.Font.NORMAL)
        Dim fntMinikArial As New iTextSharp.text.Font(tahoma, 7, iTextSharp.text.Font.NORMAL)
        Dim fntMinikArialBold As New iTextSharp.text.Font(tahoma, 7, iTextSharp.text.Font.BOLD)
        Dim fntTabloYazı As New iTextSharp.text.Font(tahoma, yazıboyutu, iTextSharp.text.Font.NORMAL)


        Dim NöbetciSınıfı As String = ""
        Dim SiraNo As Integer
        SiraNo = 1
        ' The document must be open before the first Add; a freshly constructed document is
        ' closed, so this branch runs.
        If PDF.IsOpen = False Then
            PDF.Open()

        End If

        Dim Tarih As String = ""
        Dim GünAdı As String = ""
        With GridTarihler
            ' Each grid row becomes one day's log, and every pass ends with NewPage, so each day
            ' starts on its own page.
            For i = 0 To .Rows.Count - 1
                Tarih = .Rows(i).Cells(1).Value
                GünAdı = .Rows(i).Cells(2).Value

                If xHaftaSonu = True Then

                    ' The day name must equal CUMARTESİ or PAZAR exactly. A skipped row produces
                    ' no page and does not advance the page counter.
                    If GünAdı = "CUMARTESİ" Or GünAdı = "PAZAR" Then 'Hafta sonu yazdırılmayacaksa döngüye devam
                        Continue For
                    End If

                End If
                ' Heading box with three columns in a 7:1:1 ratio, so on 555 points the wide
                ' column is about 431.7 and each narrow one about 61.7. Each row below must total
                ' three column spans to stay aligned.
                Dim tablo As New iTextSharp.text.pdf.PdfPTable(3)
                tablo.SpacingAfter = 4

                tablo.TotalWidth = PDF.PageSize.Width - PDF.LeftMargin - PDF.RightMargin
                tablo.LockedWidth = True
                Dim cetvelGenişliği As Single() = {7, 1, 1}
                tablo.SetWidths(cetvelGenişliği)
                Dim cel1 As New iTextSharp.text.pdf.PdfPCell(New iTextSharp.text.Phrase("G Ü N L Ü K   N Ö B E T   D E F T E R İ", fntBaşlık))
                cel1.VerticalAlignment = iTextSharp.text.pdf.PdfPCell.ALIGN_MIDDLE
                cel1.HorizontalAlignment = iTextSharp.text.pdf.PdfPCell.ALIGN_CENTER
                cel1.BorderWidth = 0
                cel1.MinimumHeight = tabloyazı * 5
                cel1.Colspan = 3
                tablo.AddCell(cel1)
                Dim Metin As String = ""
                ' A 200-dot line reused as a blank writing line in the wide column under the
                ' description text.
                Dim CizgiStr As String = StrDup(200, ".")


                Metin = "Okulu: " & OkulAdı
                cel1 = New iTextSharp.text.pdf.PdfPCell(New iTextSharp.text.Phrase(Metin, fntArialBold))
                cel1.VerticalAlignment = iTextSharp.text.pdf.PdfPCell.ALIGN_MIDDLE
                cel1.HorizontalAlignment = iTextSharp.text.pdf.PdfPCell.ALIGN_LEFT
                cel1.MinimumHeight = tabloyazı * 2.5
                cel1.BorderWidth = 0.2
                tablo.AddCell(cel1)

                Metin = "Sayfa No:"
                cel1 = New iTextSharp.text.pdf.PdfPCell(New iTextSharp.text.Phrase(Metin, fntMinikArial))
                cel1.VerticalAlignment = iTextSharp.text.pdf.PdfPCell.ALIGN_MIDDLE
                cel1.HorizontalAlignment = iTextSharp.text.pdf.PdfPCell.ALIGN_LEFT
                cel1.MinimumHeight = tabloyazı * 2.5
                cel1.BorderWidth = 0.2
                tablo.AddCell(cel1)

                Metin = ""
                ' sayfa holds xSayfaNo for the first printed day and grows by one per printed day,
                ' e.g. xSayfaNo 5 over three weekdays prints 5, 6 and 7.
                If Sayfalama = True Then

                    Metin = sayfa
                End If
                cel1 = New iTextSharp.text.pdf.PdfPCell(New iTextSharp.text.Phrase(Metin, fntArialBold))
                cel1.VerticalAlignment = iTextSharp.text.pdf.PdfPCell.ALIGN_MIDDLE
                cel1.HorizontalAlignment = iTextSharp.text.pdf.PdfPCell.ALIGN_CENTER
                cel1.MinimumHeight = tabloyazı * 2.5
                cel1.BorderWidth = 0.2
                tablo.AddCell(cel1)

                Metin = "Nöbetçi heyetimiz toplanarak okulun tüm bölümlerini teker teker gezmiş ve görülen durumu aşağıya belirtmiştir. "
                cel1 = New iTextSharp.text.pdf.PdfPCell(New iTextSharp.text.Phrase(Metin, fntMinikArial))
                cel1.VerticalAlignment = iTextSharp.text.pdf.PdfPCell.ALIGN_MIDDLE
                cel1.HorizontalAlignment = iTextSharp.text.pdf.PdfPCell.ALIGN_LEFT
                cel1.MinimumHeight = tabloyazı * 2.5
                ' Top, left and right borders only. This cell and the dotted cells under it share
                ' side borders and have no inner lines, so the wide column reads as one box that
                ' the last dotted cell closes at the bottom.
                cel1.BorderWidthTop = 0.2
                cel1.BorderWidthLeft = 0.2
                cel1.BorderWidthRight = 0.2
                cel1.BorderWidthBottom = 0
                tablo.AddCell(cel1)

                Metin = "Nöbet Tarihi:"
                cel1 = New iTextSharp.text.pdf.PdfPCell(New iTextSharp.text.Phrase(Metin, fntMinikArial))
                cel1.VerticalAlignment = iTextSharp.text.pdf.PdfPCell.ALIGN_MIDDLE
                cel1.HorizontalAlignment = iTextSharp.text.pdf.PdfPCell.ALIGN_LEFT
                cel1.MinimumHeight = tabloyazı * 2.5
                cel1.BorderWidth = 0.2
                tablo.AddCell(cel1)

                Metin = Tarih & vbCrLf & GünAdı
                cel1 = New iTextSharp.text.pdf.PdfPCell(New iTextSharp.text.Phrase(Metin, fntMinikArialBold))
                cel1.VerticalAlignment = iTextSharp.text.pdf.PdfPCell.ALIGN_MIDDLE
                cel1.HorizontalAlignment = iTextSharp.text.pdf.PdfPCell.ALIGN_CENTER
                cel1.MinimumHeight = tabloyazı * 2.5
                cel1.BorderWidth = 0.2
                tablo.AddCell(cel1)


                ' Each dotted cell opens the next row of the box and is paired with a label and
                ' value in the two narrow columns, or with one two-column cell.
                cel1 = New iTextSharp.text.pdf.PdfPCell(New iTextSharp.text.Phrase(CizgiStr, fntMinikArial))
                cel1.VerticalAlignment = iTextSharp.text.pdf.PdfPCell.ALIGN_MIDDLE
                cel1.HorizontalAlignment = iTextSharp.text.pdf.PdfPCell.ALIGN_LEFT
                cel1.MinimumHeight = tabloyazı * 2.5
                cel1.BorderWidthTop = 0
                cel1.BorderWidthLeft = 0.2
                cel1.BorderWidthRight = 0.2
                cel1.BorderWidthBottom = 0
                tablo.AddCell(cel1)

                Metin = "Başlama Saati:"
                cel1 = New iTextSharp.text.pdf.PdfPCell(New iTextSharp.text.Phrase(Metin, fntMinikArial))
                cel1.VerticalAlignment = iTextSharp.text.pdf.PdfPCell.ALIGN_MIDDLE
                cel1.HorizontalAlignment = iTextSharp.text.pdf.PdfPCell.ALIGN_LEFT
                cel1.MinimumHeight = tabloyazı * 2.5
                cel1.BorderWidth = 0.2
                tablo.AddCell(cel1)

                Metin = ".....:....."
                cel1 = New iTextSharp.text.pdf.PdfPCell(New iTextSharp.text.Phrase(Metin, fntMinikArialBold))
                ' Bottom-aligned so the hour and minute blanks sit on the lower edge of the row.
                cel1.VerticalAlignment = iTextSharp.text.pdf.PdfPCell.ALIGN_BOTTOM
                cel1.HorizontalAlignment = iTextSharp.text.pdf.PdfPCell.ALIGN_CENTER
                cel1.MinimumHeight = tabloyazı * 2.5
                cel1.BorderWidth = 0.2
                tablo.AddCell(cel1)

                cel1 = New iTextSharp.text.pdf.PdfPCell(New iTextSharp.text.Phrase(CizgiStr, fntMinikArial))
                cel1.VerticalAlignment = iTextSharp.text.pdf.PdfPCell.ALIGN_MIDDLE
                cel1.HorizontalAlignment = iTextSharp.text.pdf.PdfPCell.ALIGN_LEFT
                cel1.MinimumHeight = tabloyazı * 2.5
                cel1.BorderWidthTop = 0
                cel1.BorderWidthLeft = 0.2
                cel1.BorderWidthRight = 0.2
                cel1.BorderWidthBottom = 0
                tablo.AddCell(cel1)

                Metin = "Bitiş Saati:"
                cel1 = New iTextSharp.text.pdf.PdfPCell(New iTextSharp.text.Phrase(Metin, fntMinikArial))
                cel1.VerticalAlignment = iTextSharp.text.pdf.PdfPCell.ALIGN_MIDDLE
                cel1.HorizontalAlignment = iTextSharp.text.pdf.PdfPCell.ALIGN_LEFT
                cel1.MinimumHeight = tabloyazı * 2.5
                cel1.BorderWidth = 0.2
                tablo.AddCell(cel1)

                Metin = ".....:....."
                cel1 = New iTextSharp.text.pdf.PdfPCell(New iTextSharp.text.Phrase(Metin, fntMinikArialBold))
                cel1.VerticalAlignment = iTextSharp.text.pdf.PdfPCell.ALIGN_BOTTOM
                cel1.HorizontalAlignment = iTextSharp.text.pdf.PdfPCell.ALIGN_CENTER
                cel1.MinimumHeight = tabloyazı * 2.5
                cel1.BorderWidth = 0.2
                tablo.AddCell(cel1)

                cel1 = New iTextSharp.text.pdf.PdfPCell(New iTextSharp.text.Phrase(CizgiStr, fntMinikArial))
                cel1.VerticalAlignment = iTextSharp.text.pdf.PdfPCell.ALIGN_MIDDLE
                cel1.HorizontalAlignment = iTextSharp.text.pdf.PdfPCell.ALIGN_LEFT
                cel1.MinimumHeight = tabloyazı * 2.5
                cel1.BorderWidthTop = 0
                cel1.BorderWidthLeft = 0.2
                cel1.BorderWidthRight = 0.2
                cel1.BorderWidthBottom = 0
                tablo.AddCell(cel1)

                Metin = "ÖĞRETİM ŞEKLİ"
                cel1 = New iTextSharp.text.pdf.PdfPCell(New iTextSharp.text.Phrase(Metin, fntMinikArialBold))
                cel1.VerticalAlignment = iTextSharp.text.pdf.PdfPCell.ALIGN_MIDDLE
                cel1.HorizontalAlignment = iTextSharp.text.pdf.PdfPCell.ALIGN_CENTER
                cel1.MinimumHeight = tabloyazı * 2.5
                cel1.BorderWidth = 0.2
                ' Spans both narrow columns so this row is still 1 + 2 = 3 cells wide.
                cel1.Colspan = 2
                tablo.AddCell(cel1)

                cel1 = New iTextSharp.text.pdf.PdfPCell(New iTextSharp.text.Phrase(CizgiStr, fntMinikArial))
                cel1.VerticalAlignment = iTextSharp.text.pdf.PdfPCell.ALIGN_MIDDLE
                cel1.HorizontalAlignment = iTextSharp.text.pdf.PdfPCell.ALIGN_LEFT
                cel1.MinimumHeight = tabloyazı * 2.5
                cel1.BorderWidthTop = 0
                cel1.BorderWidthLeft = 0.2
                cel1.BorderWidthRight = 0.2
                ' Only this last dotted cell draws a bottom border, closing the box.
                cel1.BorderWidthBottom = 0.2
                tablo.AddCell(cel1)

                Metin = "[ ]SABAHÇI [ ]ÖĞLENCİ [ ]TAM GÜN"
                cel1 = New iTextSharp.text.pdf.PdfPCell(New iTextSharp.text.Phrase(Metin, fntMinikArialBold))
                cel1.VerticalAlignment = iTextSharp.text.pdf.PdfPCell.ALIGN_MIDDLE
                cel1.HorizontalAlignment = iTextSharp.text.pdf.PdfPCell.ALIGN_CENTER
                cel1.MinimumHeight = tabloyazı * 2.5
                cel1.BorderWidth = 0.2
                cel1.Colspan = 2
                tablo.AddCell(cel1)
                ' The heading table is finished here; each later table is added below it in the
                ' order it is built.
                PDF.Add(tablo)
                Dim Yazı As String
                ' One column per duty slot, i.e. every grid column from index 3; a grid with 7
                ' columns gives 4 slots.
                Dim başlıksayısı As Integer = .ColumnCount - 3
                Dim tablo02 As New iTextSharp.text.pdf.PdfPTable(başlıksayısı)
                tablo02.TotalWidth = PDF.PageSize.Width - PDF.LeftMargin - PDF.RightMargin
                tablo02.LockedWidth = True
                tablo02.SpacingAfter = 1

                Dim C1 As iTextSharp.text.pdf.PdfPCell
                Yazı = "NÖBETÇİ ÖĞRETMENLER HEYETİ"
                C1 = New iTextSharp.text.pdf.PdfPCell(New iTextSharp.text.Phrase(Yazı.ToString, fntMinikArialBold))
                C1.HorizontalAlignment = iTextSharp.text.pdf.PdfPCell.ALIGN_CENTER
                C1.VerticalAlignment = iTextSharp.text.pdf.PdfPCell.ALIGN_MIDDLE
                C1.MinimumHeight = tabloyazı * 2.5
                C1.BorderWidth = 0
                ' The title spans all slot columns so it forms a row of its own above the slot
                ' cells.
                C1.Colspan = başlıksayısı
                tablo02.AddCell(C1)


                For j = 3 To .ColumnCount - 1
                    If xNöbetciGöster = True Then
                        ' Header text, three line breaks of signing space, then the row's value.
                        ' Appending an empty string turns a Nothing cell value into empty text.
                        Yazı = .Columns.Item(j).HeaderText & vbCrLf & vbCrLf & vbCrLf &
                                .Rows(i).Cells(j).Value & ""
                    Else
                        ' Two dotted blanks with the same spacing, for a name and signature
                        ' written by hand.
                        Yazı = "......................." & vbCrLf & vbCrLf & vbCrLf & "......................."
                    End If


                    C1 = New iTextSharp.text.pdf.PdfPCell(New iTextSharp.text.Phrase(Yazı.ToString, fntMinikArial))
                    C1.HorizontalAlignment = iTextSharp.text.pdf.PdfPCell.ALIGN_CENTER
                    C1.VerticalAlignment = iTextSharp.text.pdf.PdfPCell.ALIGN_TOP
                    ' The 50-point minimum leaves room for the three blank lines between the two
                    ' texts.
                    C1.MinimumHeight = 50
                    C1.BorderWidth = 0
                    tablo02.AddCell(C1)
                Next

                PDF.Add(tablo02)
                Dim tablo03 As New iTextSharp.text.pdf.PdfPTable(1)
                tablo03.TotalWidth = PDF.PageSize.Width - PDF.LeftMargin - PDF.RightMargin
                tablo03.LockedWidth = True
                tablo03.SpacingBefore = 5
                tablo03.SpacingAfter = 1
                Yazı = "DERSE GELMEYEN ÖĞRETMENLER VE DERSİ BOŞ GEÇEN SINIFLAR"
                C1 = New iTextSharp.text.pdf.PdfPCell(New iTextSharp.text.Phrase(Yazı.ToString, fntMinikArialBold))
                C1.HorizontalAlignment = iTextSharp.text.pdf.PdfPCell.ALIGN_CENTER
                C1.VerticalAlignment = iTextSharp.text.pdf.PdfPCell.ALIGN_MIDDLE
                C1.MinimumHeight = tabloyazı * 2.5
                C1.BorderWidth = 0.2
                tablo03.AddCell(C1)
                PDF.Add(tablo03)

                ' Absence grid with 12 columns in parts 4, ten times 1, and 2, which is 16 parts.
                ' On 555 points the name column is about 138.8, each lesson column about 34.7 and
                ' the remarks column about 69.4.
                Kolon = 12
                Dim Tablo04 As New iTextSharp.text.pdf.PdfPTable(Kolon)
                Tablo04.TotalWidth = PDF.PageSize.Width - PDF.LeftMargin - PDF.RightMargin
                Tablo04.LockedWidth = True
                Tablo04.SpacingAfter = 5

                Dim GenişlikYüzdesi03(Kolon - 1) As Single

                For r As Integer = 0 To Kolon - 1

                    If r = 0 Then
                        GenişlikYüzdesi03(r) = 4
                    Else
                        If r = Kolon - 1 Then
                            GenişlikYüzdesi03(r) = 2
                        Else
                            GenişlikYüzdesi03(r) = 1
                        End If

                    End If

                Next
                Tablo04.SetWidths(GenişlikYüzdesi03)

                Yazı = "Derse Gelmeyen Öğretmenin Adı Soyadı"
                C1 = New iTextSharp.text.pdf.PdfPCell(New iTextSharp.text.Phrase(Yazı.ToString, fntMinikArialBold))
                C1.HorizontalAlignment = iTextSharp.text.pdf.PdfPCell.ALIGN_CENTER
                C1.VerticalAlignment = iTextSharp.text.pdf.PdfPCell.ALIGN_MIDDLE
                C1.MinimumHeight = 15
                C1.BorderWidth = 0.2
                Tablo04.AddCell(C1)

                ' Headers for lessons 1 to 10 fill the ten middle columns between the name and
                ' remarks columns.
                For k = 1 To 10
                    Yazı = k & ". Ders"
                    C1 = New iTextSharp.text.pdf.PdfPCell(New iTextSharp.text.Phrase(Yazı.ToString, fntMinikArialBold))
                    C1.HorizontalAlignment = iTextSharp.text.pdf.PdfPCell.ALIGN_CENTER
                    C1.VerticalAlignment = iTextSharp.text.pdf.PdfPCell.ALIGN_MIDDLE
                    C1.MinimumHeight = 15
                    C1.BorderWidth = 0.2
                    Tablo04.AddCell(C1)
                Next
                Yazı = "Düşünceler"
                C1 = New iTextSharp.text.pdf.PdfPCell(New iTextSharp.text.Phrase(Yazı.ToString, fntMinikArialBold))
                C1.HorizontalAlignment = iTextSharp.text.pdf.PdfPCell.ALIGN_CENTER
                C1.VerticalAlignment = iTextSharp.text.pdf.PdfPCell.ALIGN_MIDDLE
                C1.MinimumHeight = 15
                C1.BorderWidth = 0.2
                Tablo04.AddCell(C1)
                ' Eight empty rows of 12 bordered cells (96 cells) give the handwritten entry
                ' lines; the cells per row must equal Kolon.
                For k = 1 To 8
                    For j = 1 To Kolon
                        Yazı = ""
                        C1 = New iTextSharp.text.pdf.PdfPCell(New iTextSharp.text.Phrase(Yazı.ToString, fntMinikArialBold))
                        C1.HorizontalAlignment = iTextSharp.text.pdf.PdfPCell.ALIGN_CENTER
                        C1.VerticalAlignment = iTextSharp.text.pdf.PdfPCell.ALIGN_MIDDLE
                        C1.MinimumHeight = 15
                        C1.BorderWidth = 0.2
                        Tablo04.AddCell(C1)
                    Next
                Next
                PDF.Add(Tablo04)


                Dim tablo05 As New iTextSharp.text.pdf.PdfPTable(1)
                tablo05.TotalWidth = PDF.PageSize.Width - PDF.LeftMargin - PDF.RightMargin
                tablo05.LockedWidth = True
                tablo05.SpacingBefore = 5
                tablo05.SpacingAfter = 1
                Yazı = "Boş geçen derslerin nasıl doldurulduğu: "
                C1 = New iTextSharp.text.pdf.PdfPCell(New iTextSharp.text.Phrase(Yazı.ToString, fntMinik))
                C1.HorizontalAlignment = iTextSharp.text.pdf.PdfPCell.ALIGN_LEFT
                C1.VerticalAlignment = iTextSharp.text.pdf.PdfPCell.ALIGN_MIDDLE
                C1.BorderWidth = 0
                tablo05.AddCell(C1)

                ' Four 225-dot lines in a single-column table give writing space for how missed
                ' lessons were covered.
                For k = 1 To 4
                    Yazı = StrDup(225, ".")

                    C1 = New iTextSharp.text.pdf.PdfPCell(New iTextSharp.text.Phrase(Yazı.ToString, fntMinik))
                    C1.HorizontalAlignment = iTextSharp.text.pdf.PdfPCell.ALIGN_LEFT
                    C1.VerticalAlignment = iTextSharp.text.pdf.PdfPCell.ALIGN_MIDDLE
                    C1.BorderWidth = 0
                    tablo05.AddCell(C1)
                Next
                PDF.Add(tablo05)

                ' Late-arrival grid with 5 columns in parts 3, 1, 1, 1, 2, which is 8 parts. On
                ' 555 points the name column is about 208.1, the three middle ones about 69.4 and
                ' remarks about 138.8.
                Kolon = 5
                Dim Tablo06 As New iTextSharp.text.pdf.PdfPTable(Kolon)
                Tablo06.TotalWidth = PDF.PageSize.Width - PDF.LeftMargin - PDF.RightMargin
                Tablo06.LockedWidth = True
                Tablo06.SpacingAfter = 5
                Dim GenişlikYüzdesi05(Kolon - 1) As Single

                For r As Integer = 0 To Kolon - 1
                    If r = 0 Then
                        GenişlikYüzdesi05(r) = 3
                    Else
                        If r = Kolon - 1 Then

                            GenişlikYüzdesi05(r) = 2
                        Else
                            GenişlikYüzdesi05(r) = 1
                        End If

                    End If

                Next

                Tablo06.SetWidths(GenişlikYüzdesi05)

                Yazı = "DERSİNE GEÇ GİREN ÖĞRETMENİN"
                C1 = New iTextSharp.text.pdf.PdfPCell(New iTextSharp.text.Phrase(Yazı.ToString, fntMinikArialBold))
                C1.HorizontalAlignment = iTextSharp.text.pdf.PdfPCell.ALIGN_CENTER
                C1.VerticalAlignment = iTextSharp.text.pdf.PdfPCell.ALIGN_MIDDLE
                C1.MinimumHeight = 15
                C1.BorderWidth = 0.2
                ' The title row spans all five columns and is followed by exactly five header
                ' cells.
                C1.Colspan = Kolon
                Tablo06.AddCell(C1)

                Yazı = "Adı Soyadı"
                C1 = New iTextSharp.text.pdf.PdfPCell(New iTextSharp.text.Phrase(Yazı.ToString, fntMinikArialBold))
                C1.HorizontalAlignment = iTextSharp.text.pdf.PdfPCell.ALIGN_CENTER
                C1.VerticalAlignment = iTextSharp.text.pdf.PdfPCell.ALIGN_MIDDLE
                C1.MinimumHeight = 15
                C1.BorderWidth = 0.2
                Tablo06.AddCell(C1)

                Yazı = "Kaç Dakika Geç Kaldığı"
                C1 = New iTextSharp.text.pdf.PdfPCell(New iTextSharp.text.Phrase(Yazı.ToString, fntMinikArialBold))
                C1.HorizontalAlignment = iTextSharp.text.pdf.PdfPCell.ALIGN_CENTER
                C1.VerticalAlignment = iTextSharp.text.pdf.PdfPCell.ALIGN_MIDDLE
                C1.MinimumHeight = 15
                C1.BorderWidth = 0.2
                Tablo06.AddCell(C1)

                Yazı = "Geç Kaldığı Ders Saati"
                C1 = New iTextSharp.text.pdf.PdfPCell(New iTextSharp.text.Phrase(Yazı.ToString, fntMinikArialBold))
                C1.HorizontalAlignment = iTextSharp.text.pdf.PdfPCell.ALIGN_CENTER
                C1.VerticalAlignment = iTextSharp.text.pdf.PdfPCell.ALIGN_MIDDLE
                C1.MinimumHeight = 15
                C1.BorderWidth = 0.2
                Tablo06.AddCell(C1)

                Yazı = "Dersine Geç Girdiği Sınıf"
                C1 = New iTextSharp.text.pdf.PdfPCell(New iTextSharp.text.Phrase(Yazı.ToString, fntMinikArialBold))
                C1.HorizontalAlignment = iTextSharp.text.pdf.PdfPCell.ALIGN_CENTER
                C1.VerticalAlignment = iTextSharp.text.pdf.PdfPCell.ALIGN_MIDDLE
                C1.MinimumHeight = 15
                C1.BorderWidth = 0.2
                Tablo06.AddCell(C1)

                Yazı = "DÜŞÜNCELER"
                C1 = New iTextSharp.text.pdf.PdfPCell(New iTextSharp.text.Phrase(Yazı.ToString, fntMinikArialBold))
                C1.HorizontalAlignment = iTextSharp.text.pdf.PdfPCell.ALIGN_CENTER
                C1.VerticalAlignment = iTextSharp.text.pdf.PdfPCell.ALIGN_MIDDLE
                C1.MinimumHeight = 15
                C1.BorderWidth = 0.2
                Tablo06.AddCell(C1)

                ' Four empty rows of five bordered cells for handwritten entries.
                For k = 1 To 4
                    For j = 1 To Kolon
                        Yazı = ""
                        C1 = New iTextSharp.text.pdf.PdfPCell(New iTextSharp.text.Phrase(Yazı.ToString, fntMinikArial))
                        C1.HorizontalAlignment = iTextSharp.text.pdf.PdfPCell.ALIGN_CENTER
                        C1.VerticalAlignment = iTextSharp.text.pdf.PdfPCell.ALIGN_MIDDLE
                        C1.MinimumHeight = 15
                        C1.BorderWidth = 0.2
                        Tablo06.AddCell(C1)
                    Next
                Next
                PDF.Add(Tablo06)


                Dim tablo07 As New iTextSharp.text.pdf.PdfPTable(1)
                tablo07.TotalWidth = PDF.PageSize.Width - PDF.LeftMargin - PDF.RightMargin
                tablo07.LockedWidth = True
                tablo07.SpacingBefore = 5
                tablo07.SpacingAfter = 1
                Yazı = "Nöbet süresince bir olay olup olmadığı, oldu ise olayın çeşidi ve alınan önlemler: "
                C1 = New iTextSharp.text.pdf.PdfPCell(New iTextSharp.text.Phrase(Yazı.ToString, fntMinik))
                C1.HorizontalAlignment = iTextSharp.text.pdf.PdfPCell.ALIGN_LEFT
                C1.VerticalAlignment = iTextSharp.text.pdf.PdfPCell.ALIGN_MIDDLE
                C1.BorderWidth = 0
                tablo07.AddCell(C1)

                ' Three dotted lines, one fewer than in the covered-lessons section above.
                For k = 1 To 3
                    Yazı = StrDup(225, ".")

                    C1 = New iTextSharp.text.pdf.PdfPCell(New iTextSharp.text.Phrase(Yazı.ToString, fntMinik))
                    C1.HorizontalAlignment = iTextSharp.text.pdf.PdfPCell.ALIGN_LEFT
                    C1.VerticalAlignment = iTextSharp.text.pdf.PdfPCell.ALIGN_MIDDLE
                    C1.BorderWidth = 0
                    tablo07.AddCell(C1)
                Next
                PDF.Add(tablo07)

                Dim tablo08 As New iTextSharp.text.pdf.PdfPTable(1)
                tablo08.TotalWidth = PDF.PageSize.Width - PDF.LeftMargin - PDF.RightMargin
                tablo08.LockedWidth = True
                tablo08.SpacingBefore = 5
                tablo08.SpacingAfter = 1

                Yazı = "Yukarıdaki bilgileri içeren nöbet tutanağı tarafımızdan düzenlenmiştir."
                C1 = New iTextSharp.text.pdf.PdfPCell(New iTextSharp.text.Phrase(Yazı.ToString, fntMinikArialBold))
                C1.HorizontalAlignment = iTextSharp.text.pdf.PdfPCell.ALIGN_LEFT
                C1.VerticalAlignment = iTextSharp.text.pdf.PdfPCell.ALIGN_MIDDLE
                C1.MinimumHeight = tabloyazı * 2.5
                C1.BorderWidth = 0
                tablo08.AddCell(C1)
                PDF.Add(tablo08)

                ' The signature row uses the same slot count as the teachers table, so each name
                ' sits under its own column.
                Dim imzaSayısı As Integer = .ColumnCount - 3
                Dim tablo09 As New iTextSharp.text.pdf.PdfPTable(imzaSayısı)
                tablo09.TotalWidth = PDF.PageSize.Width - PDF.LeftMargin - PDF.RightMargin
                tablo09.LockedWidth = True
                tablo09.SpacingAfter = 1

                For j = 3 To .ColumnCount - 1
                    If xNöbetciGöster = True Then
                        ' Only the cell value is shown here, without the header text printed in
                        ' the teachers table.
                        Yazı = .Rows(i).Cells(j).Value & ""
                    Else
                        Yazı = "......................." & vbCrLf & vbCrLf & vbCrLf & "......................."
                    End If

                    C1 = New iTextSharp.text.pdf.PdfPCell(New iTextSharp.text.Phrase(Yazı.ToString, fntMinikArial))
                    C1.HorizontalAlignment = iTextSharp.text.pdf.PdfPCell.ALIGN_CENTER
                    C1.VerticalAlignment = iTextSharp.text.pdf.PdfPCell.ALIGN_MIDDLE
                    C1.MinimumHeight = 30
                    C1.BorderWidth = 0
                    tablo09.AddCell(C1)
                Next
                PDF.Add(tablo09)
                Dim tablo011 As New iTextSharp.text.pdf.PdfPTable(1)
                tablo011.TotalWidth = PDF.PageSize.Width - PDF.LeftMargin - PDF.RightMargin
                tablo011.LockedWidth = True
                tablo011.SpacingBefore = 5
                tablo011.SpacingAfter = 1
                ' OnayAdSoyad and OnayÜnvan go on their own lines under the ONAY heading,
                ' bottom-aligned in a 30-point cell.
                Yazı = "ONAY" & vbCrLf & OnayAdSoyad & vbCrLf & OnayÜnvan

                C1 = New iTextSharp.text.pdf.PdfPCell(New iTextSharp.text.Phrase(Yazı.ToString, fntMinikArialBold))
                C1.HorizontalAlignment = iTextSharp.text.pdf.PdfPCell.ALIGN_CENTER
                C1.VerticalAlignment = iTextSharp.text.pdf.PdfPCell.ALIGN_BOTTOM
                C1.MinimumHeight = 30
                C1.BorderWidth = 0
                tablo011.AddCell(C1)

                PDF.Add(tablo011)
                ' Advances the page number and forces the next day onto a fresh page. A day that
                ' runs over one page still uses only one page number.
                sayfa = sayfa + 1
                PDF.NewPage()

50:
            Next


        End With

        ' Closing finalises the file at Konum, and this must happen before PdfReader opens the
        ' same path below.
        PDF.Close()


        ' When DemoBoolean is False, the finished file is copied into puantajdemorapor.pdf with
        ' img.jpg drawn on every page, and the first file is removed. Otherwise the first file is
        ' opened unchanged.
        If DemoBoolean = False Then


            Dim okuyucu As iTextSharp.text.pdf.PdfReader = Nothing
            Dim birleştirici As iTextSharp.text.pdf.PdfStamper = Nothing
            Dim resim As iTextSharp.text.Image = Nothing
            Dim içerik As iTextSharp.text.pdf.PdfContentByte = Nothing
            Dim sayfaÖlçüsü As iTextSharp.text.Rectangle = Nothing
            Dim xSayfa As Integer = 0
            Dim Sol As Single
            Dim Yukari As Single
            Dim ResimYolu As String = Application.StartupPath & "\" & "img.jpg"
            Dim İkincilResimYolu As String = Application.StartupPath & "\" & "puantajdemorapor.pdf"
            okuyucu = New iTextSharp.text.pdf.PdfReader(Konum)
            ' The size of page 1 is used to place the image on every page. All pages here are
            ' created as A4, so one size serves them all.
            sayfaÖlçüsü = okuyucu.GetPageSizeWithRotation(1)
            ' The output stream and the stamper are created before the image check below.
            Dim demoAkışı As New IO.FileStream(İkincilResimYolu, IO.FileMode.Create)
            birleştirici = New iTextSharp.text.pdf.PdfStamper(okuyucu, demoAkışı)
            ' Without img.jpg the user gets a warning, the generated file at Konum is deleted, and
            ' no PDF is opened.
            If IO.File.Exists(ResimYolu) = False Then
                MsgBox("Programı DEMO olarak çalıştırdığınız için raporlar bölümünü kullanamazsınız.", MsgBoxStyle.Critical, "UYARI")

                IO.File.Delete(Konum)
                Exit Sub
            End If
            resim = iTextSharp.text.Image.GetInstance(ResimYolu)

            ' An oversize image is scaled to fit with its aspect ratio kept, then centred: 1190 x
            ' 842 on a 595 x 842 page becomes 595 x 421 at (0, 210.5). A smaller image keeps its
            ' size and is only centred, e.g. 200 x 100 lands at (197.5, 371).
            If resim.Width > sayfaÖlçüsü.Width OrElse resim.Height > sayfaÖlçüsü.Height Then

                resim.ScaleToFit(sayfaÖlçüsü.Width, sayfaÖlçüsü.Height)
                Sol = (sayfaÖlçüsü.Width - resim.ScaledWidth) / 2.0F
                Yukari = (sayfaÖlçüsü.Height - resim.ScaledHeight) / 2.0F

            Else
                Sol = (sayfaÖlçüsü.Width - resim.Width) / 2.0F
                Yukari = (sayfaÖlçüsü.Height - resim.Height) / 2.0F

            End If
            resim.SetAbsolutePosition(Sol, Yukari)

            ' Stamper pages are numbered from 1, so the loop runs from 1 through NumberOfPages.
            xSayfa = okuyucu.NumberOfPages
            For i = 1 To xSayfa
                ' Under-content is drawn beneath the existing page content, so the tables and text
                ' stay on top of the image.
                içerik = birleştirici.GetUnderContent(i)
                içerik.AddImage(resim)
            Next

            ' The stamper writes the copy first, then the stream and reader are released, and only
            ' after that is Konum deleted.
            birleştirici.Close()
            demoAkışı.Close() ' this iTextSharp port leaves the output stream open
            okuyucu.Close()
            ' Only the stamped copy is kept, and it is opened with the default PDF handler.
            If IO.File.Exists(Konum) = True Then
                IO.File.Delete(Konum)
            End If
            System.Diagnostics.Process.Start(İkincilResimYolu) 'dosyayı açar


        Else
            ' Opens the unstamped file with the system's default PDF handler.
            System.Diagnostics.Process.Start(Konum) 'dosyayı açar

        End If
100:
    End Sub

    Private Sub GridNöbetYerleri_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles GridNöbetYerleri.CellContentClick

    End Sub
End Class
