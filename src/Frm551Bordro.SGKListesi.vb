' Builds a landscape A4 PDF of SGK premium totals over every row of GridÖgretmenler, then opens
' it. The click handler first picks a free output file name beside the executable. It then writes
' three tables in order: a title with Kurum/Ay/Yıl header, a five-column premium table, and a
' four-column summary of person count, days, taxes and amount due. The totals rest on form-level
' state: for each teacher row it sets RowindÖgrt and pTCNO, calls ÖgretmenSec, then reads column 1
' of GridHakedisler and GridKesintiler by row position. After Document.Close, DemoBoolean decides
' whether the finished file is opened directly or first copied with img.jpg drawn under each page.
Imports System.IO
Imports System.Math
Imports iTextSharp.text
Imports iTextSharp.text.pdf

Partial Public Class Frm551Bordro
    Inherits System.Windows.Forms.Form

    Private Sub BtnSGK_Click(sender As Object, e As EventArgs) Handles BtnSGK.Click
        ' SAYAC is appended to the base name, so the candidate names run sgk-tutarlari0.pdf,
        ' sgk-tutarlari1.pdf and so on, one step per failed attempt below.
        Dim SAYAC As Integer = 0
        Dim vPDFCikti As String = "sgk-tutarlari"
        Dim vdosyaAdi As String

10:     vdosyaAdi = Application.StartupPath & "\" & vPDFCikti & SAYAC & ".pdf"
        ' Any exception here, whether from opening, killing or deleting, jumps back to the label
        ' with the next counter value. So when control falls through, the chosen path either did
        ' not exist or has just been deleted.
        Try
            If System.IO.File.Exists(vdosyaAdi) = True Then
                Dim pdfProcess As Process = Process.Start(vdosyaAdi)
                ' Process.Start returns Nothing when no new process is started; a returned one is
                ' killed and waited for, so the delete finds the file released.
                If pdfProcess IsNot Nothing Then pdfProcess.Kill() : pdfProcess.WaitForExit()
                System.IO.File.Delete(vdosyaAdi)
            End If
        Catch ex As Exception
            SAYAC = SAYAC + 1
            GoTo 10
        End Try

        ' SabitlerBilgiAl runs before the header cells read OkulAdı, PuantajAyı and PuantajYılı,
        ' so it has to stay ahead of them.
        SabitlerBilgiAl()

        Dim SütunSayısı As Integer = 5

        ' Rotating A4 gives a landscape page. With 20-point margins on every side, 842 - 40 = 802
        ' points of usable width remain, and every table below locks to that width.
        Dim Document As iTextSharp.text.Document = New iTextSharp.text.Document(PageSize.A4.Rotate, 20, 20, 20, 20)
        ' The writer has to be bound to the document before Open is called further down. The
        ' stream targets the path cleared above.
        PdfWriter.GetInstance(Document, New FileStream(vdosyaAdi, FileMode.OpenOrCreate))
        Dim FirstHeaderTable As iTextSharp.text.pdf.PdfPTable = New iTextSharp.text.pdf.PdfPTable(2)


        FirstHeaderTable.TotalWidth = Document.PageSize.Width - Document.LeftMargin - Document.RightMargin
        FirstHeaderTable.LockedWidth = True
        ' Widths are relative: 1:9 of 802 points gives about 80 points to the labels and 722 to
        ' the values.
        Dim FirstHeaderTablerWidths As Single() = New Single(1) {1.0F, 9.0F}
        FirstHeaderTable.SetWidths(FirstHeaderTablerWidths)

        Dim rowHeight As Double = 20

        ' Identity-H encoding with embedding lets Turkish letters such as İ, ı and ş print from
        ' the embedded Tahoma glyphs. The path is fixed, so CreateFont throws before the document
        ' is opened if the font is not there.
        Dim BF As BaseFont = BaseFont.CreateFont("C:\windows\fonts\tahoma.ttf", BaseFont.IDENTITY_H, True)
        ' Every font below is built from the same Tahoma base and differs only in size and weight.
        Dim SFont As iTextSharp.text.Font = New iTextSharp.text.Font(BF, 13, iTextSharp.text.Font.BOLD)
        Dim MFont As iTextSharp.text.Font = New iTextSharp.text.Font(BF, 11, iTextSharp.text.Font.BOLD)
        Dim MFontX As iTextSharp.text.Font = New iTextSharp.text.Font(BF, 9, iTextSharp.text.Font.BOLD)
        Dim NFont As iTextSharp.text.Font = New iTextSharp.text.Font(BF, 8, iTextSharp.text.Font.BOLD)
        Dim FontZ As iTextSharp.text.Font = New iTextSharp.text.Font(BF, 7, iTextSharp.text.Font.BOLD)
        Dim TinyFont As iTextSharp.text.Font = New iTextSharp.text.Font(BF, 6, iTextSharp.text.Font.BOLD)
        Dim tinyFont1 As iTextSharp.text.Font = New iTextSharp.text.Font(BF, 8, iTextSharp.text.Font.NORMAL)
        Dim MiniFont As iTextSharp.text.Font = New iTextSharp.text.Font(BF, 6, iTextSharp.text.Font.NORMAL)
        Dim nanofont As iTextSharp.text.Font = New iTextSharp.text.Font(BF, 5, iTextSharp.text.Font.NORMAL)
        Dim pontoFont As iTextSharp.text.Font = New iTextSharp.text.Font(BF, 5, iTextSharp.text.Font.BOLD)


        Dim HücreYazısı As String = ""
        Dim sAmaç As String = "SGK ÖDEME - BİLDİRGE TUTARLARI"

        Dim Cell As iTextSharp.text.pdf.PdfPCell = New iTextSharp.text.pdf.PdfPCell(New iTextSharp.text.Phrase(sAmaç, SFont))

        Cell.HorizontalAlignment = PdfPCell.ALIGN_CENTER
        Cell.VerticalAlignment = Element.ALIGN_MIDDLE
        Cell.BorderWidth = 0.0F
        ' Colspan 2 makes the title fill the whole first row, so the label/value cells that follow
        ' pair up into Kurum, Ay and Yıl rows.
        Cell.Colspan = 2
        FirstHeaderTable.AddCell(Cell)

        'kurum
        Cell = New iTextSharp.text.pdf.PdfPCell(New iTextSharp.text.Phrase("Kurum: ", tinyFont1))
        Cell.VerticalAlignment = Element.ALIGN_MIDDLE
        Cell.BorderWidth = 0.0F
        FirstHeaderTable.AddCell(Cell)
        Cell = New iTextSharp.text.pdf.PdfPCell(New iTextSharp.text.Phrase(OkulAdı, MFontX))
        Cell.VerticalAlignment = Element.ALIGN_MIDDLE
        Cell.BorderWidth = 0.0F
        FirstHeaderTable.AddCell(Cell)

        Cell = New iTextSharp.text.pdf.PdfPCell(New iTextSharp.text.Phrase("Ay: ", tinyFont1))
        Cell.VerticalAlignment = Element.ALIGN_MIDDLE
        Cell.BorderWidth = 0.0F
        FirstHeaderTable.AddCell(Cell)
        Cell = New iTextSharp.text.pdf.PdfPCell(New iTextSharp.text.Phrase(PuantajAyı, MFontX))
        Cell.VerticalAlignment = Element.ALIGN_MIDDLE
        Cell.BorderWidth = 0.0F
        FirstHeaderTable.AddCell(Cell)

        Cell = New iTextSharp.text.pdf.PdfPCell(New iTextSharp.text.Phrase("Yıl: ", tinyFont1))
        Cell.VerticalAlignment = Element.ALIGN_MIDDLE
        Cell.BorderWidth = 0.0F
        FirstHeaderTable.AddCell(Cell)
        Cell = New iTextSharp.text.pdf.PdfPCell(New iTextSharp.text.Phrase(PuantajYılı, MFontX))
        Cell.VerticalAlignment = Element.ALIGN_MIDDLE
        Cell.BorderWidth = 0.0F
        FirstHeaderTable.AddCell(Cell)

        ' Cells can only be added to an open document; the IsOpen check keeps Open from being
        ' called twice.
        If Document.IsOpen = False Then Document.Open()
        Document.Add(FirstHeaderTable)

        SütunSayısı = 5

        ' This table holds only the column headings. The figures go into SecondTable, which is
        ' built later with the same widths so their columns line up.
        Dim Table As iTextSharp.text.pdf.PdfPTable = New iTextSharp.text.pdf.PdfPTable(SütunSayısı)
        Table.WidthPercentage = 100
        Table.SpacingBefore = 5
        Table.TotalWidth = Document.PageSize.Width - Document.LeftMargin - Document.RightMargin
        Table.LockedWidth = True
        Dim GridArray As Integer() = New Integer(SütunSayısı - 1) {}

        ' Builds the relative widths 1, 8, 2, 2, 2 (sum 15). Of 802 points, S.NO gets about 53,
        ' AÇIKLAMA about 428 and each amount column about 107.
        For Gi = 0 To SütunSayısı - 1
            If Gi = 0 Then GridArray(Gi) = 1
            If Gi = 1 Then GridArray(Gi) = 8
            If Gi >= 2 Then GridArray(Gi) = 2
        Next

        Table.SetWidths(GridArray)

        Cell = New iTextSharp.text.pdf.PdfPCell(New iTextSharp.text.Phrase("S.NO", MFontX))
        Cell.VerticalAlignment = Element.ALIGN_MIDDLE
        Cell.HorizontalAlignment = PdfPCell.ALIGN_CENTER
        Cell.BorderWidth = 0.2F
        ' A PdfPTable row takes the height of its tallest cell, so setting 31 on this first cell
        ' raises the whole heading row.
        Cell.MinimumHeight = 31.0F
        Table.AddCell(Cell)

        Cell = New iTextSharp.text.pdf.PdfPCell(New iTextSharp.text.Phrase("AÇIKLAMA", MFontX))
        Cell.VerticalAlignment = Element.ALIGN_MIDDLE
        Cell.HorizontalAlignment = PdfPCell.ALIGN_CENTER
        Cell.BorderWidth = 0.2F
        Table.AddCell(Cell)

        Cell = New iTextSharp.text.pdf.PdfPCell(New iTextSharp.text.Phrase("PİRİME ESAS KAZANÇ TUTARI", MFontX))
        Cell.VerticalAlignment = Element.ALIGN_MIDDLE
        Cell.HorizontalAlignment = PdfPCell.ALIGN_CENTER
        Cell.BorderWidth = 0.2F
        Table.AddCell(Cell)

        Cell = New iTextSharp.text.pdf.PdfPCell(New iTextSharp.text.Phrase("PİRİM ORANI" & vbCrLf & "%", MFontX))
        Cell.VerticalAlignment = Element.ALIGN_MIDDLE
        Cell.HorizontalAlignment = PdfPCell.ALIGN_CENTER
        Cell.BorderWidth = 0.2F
        Table.AddCell(Cell)

        Cell = New iTextSharp.text.pdf.PdfPCell(New iTextSharp.text.Phrase("PİRİM TUTARI", MFontX))
        Cell.VerticalAlignment = Element.ALIGN_MIDDLE
        Cell.HorizontalAlignment = PdfPCell.ALIGN_CENTER
        Cell.BorderWidth = 0.2F
        Table.AddCell(Cell)

        Document.Add(Table)

        'olmamış toplam tutarlar
        Dim SoloBürütÜcret As Double = 0
        ' Each Solo total starts at zero and grows across all teacher rows. With an empty teacher
        ' grid, every figure printed below stays 0.
        Dim SoloPirimGün As Double = 0
        Dim SoloHakSGK11 As Double = 0
        Dim SoloHakSGK75 As Double = 0
        Dim SoloHakSGK2 As Double = 0
        Dim SoloDestekPirimi As Double = 0
        Dim SoloHakSGK245 As Double = 0
        Dim SoloKesSGK11 As Double = 0
        Dim SoloKesSGK9 As Double = 0
        Dim SoloKesSGK75 As Double = 0
        Dim SoloKesSGK5 As Double = 0
        Dim SoloKesSGK2 As Double = 0
        Dim SoloKesSGK245 As Double = 0
        Dim SoloGelir As Double = 0
        Dim SoloDAMGA As Double = 0
        Dim SoloToplamPirim As Double = 0

        'KİŞİ SAYISI
        Dim KisiSayisi As Integer = 0

        With GridÖgretmenler
            For I As Integer = 0 To .Rows.Count - 1

                ' Moving CurrentCell selects the row on screen before the lookup. The selected
                ' cell is Cells(1), the same cell whose value becomes pTCNO.
                .CurrentCell = .Rows(I).Cells(1)

                ' RowindÖgrt and pTCNO are form-level values and must be set before ÖgretmenSec is
                ' called. Each row needs a value in Cells(1), because ToString on an empty value
                ' throws. The inner loops then read the two grids as they stand after that call.
                RowindÖgrt = I
                pTCNO = .Rows(I).Cells(1).Value.ToString
                ÖgretmenSec()

                ' Counts every visited row, so KisiSayisi ends equal to the teacher grid's row
                ' count.
                KisiSayisi = KisiSayisi + 1
                ' Figures are picked by row position, not by label. Row 0 feeds SoloBürütÜcret,
                ' row 1 SoloPirimGün, and rows 2 to 6 the SoloHak totals. Rows past 6 are ignored,
                ' and a grid with fewer rows simply adds nothing for the missing ones.
                For J As Integer = 0 To GridHakedisler.Rows.Count - 1
                    If J = 0 Then SoloBürütÜcret += Convert.ToDouble(GridHakedisler.Rows(J).Cells(1).Value)
                    If J = 1 Then SoloPirimGün += Convert.ToDouble(GridHakedisler.Rows(J).Cells(1).Value)
                    If J = 2 Then SoloHakSGK11 += Convert.ToDouble(GridHakedisler.Rows(J).Cells(1).Value)
                    If J = 3 Then SoloHakSGK75 += Convert.ToDouble(GridHakedisler.Rows(J).Cells(1).Value)
                    If J = 4 Then SoloHakSGK2 += Convert.ToDouble(GridHakedisler.Rows(J).Cells(1).Value)

                    If J = 5 Then SoloDestekPirimi += Convert.ToDouble(GridHakedisler.Rows(J).Cells(1).Value)
                    If J = 6 Then SoloHakSGK245 += Convert.ToDouble(GridHakedisler.Rows(J).Cells(1).Value)
                Next
                ' Deductions map by position as well. Rows 0 to 5 go to the SoloKes totals, row 6
                ' is never read, and rows 7 and 8 supply SoloGelir and SoloDAMGA.
                For K As Integer = 0 To GridKesintiler.Rows.Count - 1
                    If K = 0 Then SoloKesSGK11 += Convert.ToDouble(GridKesintiler.Rows(K).Cells(1).Value)
                    If K = 1 Then SoloKesSGK75 += Convert.ToDouble(GridKesintiler.Rows(K).Cells(1).Value)
                    If K = 2 Then SoloKesSGK2 += Convert.ToDouble(GridKesintiler.Rows(K).Cells(1).Value)
                    If K = 3 Then SoloKesSGK9 += Convert.ToDouble(GridKesintiler.Rows(K).Cells(1).Value)
                    If K = 4 Then SoloKesSGK5 += Convert.ToDouble(GridKesintiler.Rows(K).Cells(1).Value)
                    If K = 5 Then SoloKesSGK245 += Convert.ToDouble(GridKesintiler.Rows(K).Cells(1).Value)
                    If K = 7 Then SoloGelir += Convert.ToDouble(GridKesintiler.Rows(K).Cells(1).Value)
                    If K = 8 Then SoloDAMGA += Convert.ToDouble(GridKesintiler.Rows(K).Cells(1).Value)

                Next

            Next
        End With

        ' SecondTable reuses GridArray, so each figure sits under its heading in Table. It is a
        ' separate PdfPTable, added right after the heading table.
        Dim SecondTable As iTextSharp.text.pdf.PdfPTable = New iTextSharp.text.pdf.PdfPTable(SütunSayısı)

        SecondTable.WidthPercentage = 100
        SecondTable.TotalWidth = Document.PageSize.Width - Document.LeftMargin - Document.RightMargin
        SecondTable.LockedWidth = True
        SecondTable.SetWidths(GridArray)
        ' Each pass fills exactly one five-column row. Passes 1 to 3 add five cells; pass 4 adds
        ' two cells, one cell spanning two columns, and one more. A pass that filled fewer columns
        ' would shift every later cell.
        For ı As Integer = 1 To 4
            HücreYazısı = ""

            If ı = 1 Then
                ' Assigning the Integer loop value to a String uses implicit conversion, giving
                ' "1", "2" and "3" in the S.NO column.
                HücreYazısı = ı
                Cell = New iTextSharp.text.pdf.PdfPCell(New iTextSharp.text.Phrase(HücreYazısı, tinyFont1))
                Cell.VerticalAlignment = Element.ALIGN_MIDDLE
                Cell.HorizontalAlignment = PdfPCell.ALIGN_CENTER
                Cell.BorderWidth = 0.2F
                Cell.MinimumHeight = 20
                SecondTable.AddCell(Cell)
                HücreYazısı = "Kısa Vadeli Sigorta Kolları Primi"
                Cell = New iTextSharp.text.pdf.PdfPCell(New iTextSharp.text.Phrase(HücreYazısı, tinyFont1))
                Cell.VerticalAlignment = Element.ALIGN_MIDDLE
                Cell.HorizontalAlignment = PdfPCell.ALIGN_LEFT
                Cell.BorderWidth = 0.2F
                Cell.MinimumHeight = rowHeight
                SecondTable.AddCell(Cell)

                ' All three premium rows show the same base, the summed SoloBürütÜcret; only the
                ' rate and amount columns differ.
                HücreYazısı = FormatNumber(SoloBürütÜcret)
                Cell = New iTextSharp.text.pdf.PdfPCell(New iTextSharp.text.Phrase(HücreYazısı, tinyFont1))
                Cell.VerticalAlignment = Element.ALIGN_MIDDLE
                Cell.HorizontalAlignment = PdfPCell.ALIGN_RIGHT
                Cell.BorderWidth = 0.2F
                Cell.MinimumHeight = rowHeight
                SecondTable.AddCell(Cell)

                ' The rate is a fixed literal, not derived from the sums. FormatNumber converts
                ' the string and prints it with the regional decimal settings, for example 2.00
                ' under en-US or 2,00 under tr-TR.
                HücreYazısı = FormatNumber("2")
                Cell = New iTextSharp.text.pdf.PdfPCell(New iTextSharp.text.Phrase(HücreYazısı, tinyFont1))
                Cell.VerticalAlignment = Element.ALIGN_MIDDLE
                Cell.HorizontalAlignment = PdfPCell.ALIGN_RIGHT
                Cell.BorderWidth = 0.2F
                Cell.MinimumHeight = rowHeight
                SecondTable.AddCell(Cell)

                ' The amount here is SoloHakSGK2 alone, while the next two rows each add two
                ' totals.
                HücreYazısı = FormatNumber(SoloHakSGK2)
                Cell = New iTextSharp.text.pdf.PdfPCell(New iTextSharp.text.Phrase(HücreYazısı, tinyFont1))
                Cell.VerticalAlignment = Element.ALIGN_MIDDLE
                Cell.HorizontalAlignment = PdfPCell.ALIGN_RIGHT
                Cell.BorderWidth = 0.2F
                Cell.MinimumHeight = rowHeight
                SecondTable.AddCell(Cell)

            ElseIf ı = 2 Then
                HücreYazısı = ı
                Cell = New iTextSharp.text.pdf.PdfPCell(New iTextSharp.text.Phrase(HücreYazısı, tinyFont1))
                Cell.VerticalAlignment = Element.ALIGN_MIDDLE
                Cell.HorizontalAlignment = PdfPCell.ALIGN_CENTER
                Cell.BorderWidth = 0.2F
                Cell.MinimumHeight = rowHeight
                SecondTable.AddCell(Cell)
                HücreYazısı = "Malullük Yaşlılık ve Ölüm Sigortası Primi"
                Cell = New iTextSharp.text.pdf.PdfPCell(New iTextSharp.text.Phrase(HücreYazısı, tinyFont1))
                Cell.VerticalAlignment = Element.ALIGN_MIDDLE
                Cell.HorizontalAlignment = PdfPCell.ALIGN_LEFT
                Cell.BorderWidth = 0.2F
                Cell.MinimumHeight = rowHeight
                SecondTable.AddCell(Cell)

                HücreYazısı = FormatNumber(SoloBürütÜcret)
                Cell = New iTextSharp.text.pdf.PdfPCell(New iTextSharp.text.Phrase(HücreYazısı, tinyFont1))
                Cell.VerticalAlignment = Element.ALIGN_MIDDLE
                Cell.HorizontalAlignment = PdfPCell.ALIGN_RIGHT
                Cell.BorderWidth = 0.2F
                Cell.MinimumHeight = rowHeight
                SecondTable.AddCell(Cell)

                HücreYazısı = FormatNumber("20")
                Cell = New iTextSharp.text.pdf.PdfPCell(New iTextSharp.text.Phrase(HücreYazısı, tinyFont1))
                Cell.VerticalAlignment = Element.ALIGN_MIDDLE
                Cell.HorizontalAlignment = PdfPCell.ALIGN_RIGHT
                Cell.BorderWidth = 0.2F
                Cell.MinimumHeight = rowHeight
                SecondTable.AddCell(Cell)
                ' Adds two deduction totals, for example 1,100 + 900 = 2,000.00 with en-US
                ' formatting.
                HücreYazısı = FormatNumber(SoloKesSGK11 + SoloKesSGK9)
                Cell = New iTextSharp.text.pdf.PdfPCell(New iTextSharp.text.Phrase(HücreYazısı, tinyFont1))
                Cell.VerticalAlignment = Element.ALIGN_MIDDLE
                Cell.HorizontalAlignment = PdfPCell.ALIGN_RIGHT
                Cell.BorderWidth = 0.2F
                Cell.MinimumHeight = rowHeight
                SecondTable.AddCell(Cell)
            ElseIf ı = 3 Then
                HücreYazısı = ı
                Cell = New iTextSharp.text.pdf.PdfPCell(New iTextSharp.text.Phrase(HücreYazısı, tinyFont1))
                Cell.VerticalAlignment = Element.ALIGN_MIDDLE
                Cell.HorizontalAlignment = PdfPCell.ALIGN_CENTER
                Cell.BorderWidth = 0.2F
                Cell.MinimumHeight = rowHeight
                SecondTable.AddCell(Cell)
                HücreYazısı = "Genel Sağlık Sigortası Primi"
                Cell = New iTextSharp.text.pdf.PdfPCell(New iTextSharp.text.Phrase(HücreYazısı, tinyFont1))
                Cell.VerticalAlignment = Element.ALIGN_MIDDLE
                Cell.HorizontalAlignment = PdfPCell.ALIGN_LEFT
                Cell.BorderWidth = 0.2F
                Cell.MinimumHeight = rowHeight
                SecondTable.AddCell(Cell)

                HücreYazısı = FormatNumber(SoloBürütÜcret)
                Cell = New iTextSharp.text.pdf.PdfPCell(New iTextSharp.text.Phrase(HücreYazısı, tinyFont1))
                Cell.VerticalAlignment = Element.ALIGN_MIDDLE
                Cell.HorizontalAlignment = PdfPCell.ALIGN_RIGHT
                Cell.BorderWidth = 0.2F
                Cell.MinimumHeight = rowHeight
                SecondTable.AddCell(Cell)

                ' The rate is a number, so FormatNumber prints 12.5 in the current culture's form.
                HücreYazısı = FormatNumber(12.5)
                Cell = New iTextSharp.text.pdf.PdfPCell(New iTextSharp.text.Phrase(HücreYazısı, tinyFont1))
                Cell.VerticalAlignment = Element.ALIGN_MIDDLE
                Cell.HorizontalAlignment = PdfPCell.ALIGN_RIGHT
                Cell.BorderWidth = 0.2F
                Cell.MinimumHeight = rowHeight
                SecondTable.AddCell(Cell)

                ' Mixes one Hak total and one Kes total: for example 750 + 500 prints 1,250.00.
                HücreYazısı = FormatNumber(SoloHakSGK75 + SoloKesSGK5)
                Cell = New iTextSharp.text.pdf.PdfPCell(New iTextSharp.text.Phrase(HücreYazısı, tinyFont1))
                Cell.VerticalAlignment = Element.ALIGN_MIDDLE
                Cell.HorizontalAlignment = PdfPCell.ALIGN_RIGHT
                Cell.BorderWidth = 0.2F
                Cell.MinimumHeight = rowHeight
                SecondTable.AddCell(Cell)
            ElseIf ı = 4 Then
                ' The closing pass draws no borders. Its two blank cells leave S.NO and AÇIKLAMA
                ' empty, so the label spans the base and rate columns and the total sits under
                ' PİRİM TUTARI. The 35-point minimum on the first cell sets the height of this
                ' row.
                HücreYazısı = ""
                Cell = New iTextSharp.text.pdf.PdfPCell(New iTextSharp.text.Phrase(HücreYazısı, tinyFont1))
                Cell.VerticalAlignment = Element.ALIGN_MIDDLE
                Cell.HorizontalAlignment = PdfPCell.ALIGN_CENTER
                Cell.BorderWidth = 0
                Cell.MinimumHeight = 35
                SecondTable.AddCell(Cell)
                Cell = New iTextSharp.text.pdf.PdfPCell(New iTextSharp.text.Phrase(HücreYazısı, tinyFont1))
                Cell.VerticalAlignment = Element.ALIGN_MIDDLE
                Cell.HorizontalAlignment = PdfPCell.ALIGN_LEFT
                Cell.BorderWidth = 0
                Cell.MinimumHeight = rowHeight
                SecondTable.AddCell(Cell)
                HücreYazısı = "TOPLAM PİRİM:"
                Cell = New iTextSharp.text.pdf.PdfPCell(New iTextSharp.text.Phrase(HücreYazısı, MFontX))
                Cell.VerticalAlignment = Element.ALIGN_MIDDLE
                Cell.HorizontalAlignment = PdfPCell.ALIGN_RIGHT
                Cell.BorderWidth = 0.0F
                Cell.Colspan = 2
                Cell.MinimumHeight = rowHeight
                SecondTable.AddCell(Cell)
                ' SoloToplamPirim is computed only here, from five deduction totals, for example
                ' 150 + 50 + 110 + 90 + 20 = 420. Table2 reuses it, so the summary must stay after
                ' this loop.
                SoloToplamPirim = SoloKesSGK75 + SoloKesSGK5 + SoloKesSGK11 + SoloKesSGK9 + SoloKesSGK2
                HücreYazısı = FormatNumber(SoloToplamPirim)
                Cell = New iTextSharp.text.pdf.PdfPCell(New iTextSharp.text.Phrase(HücreYazısı, MFontX))
                Cell.VerticalAlignment = Element.ALIGN_MIDDLE
                Cell.HorizontalAlignment = PdfPCell.ALIGN_RIGHT
                Cell.BorderWidth = 0.0F
                Cell.MinimumHeight = rowHeight
                SecondTable.AddCell(Cell)

            End If
        Next

        Document.Add(SecondTable)

        ' ikiinci table'ı yapiştir
        Dim Table2 As iTextSharp.text.pdf.PdfPTable = New iTextSharp.text.pdf.PdfPTable(4)

        ' The four columns fill left to right in label/value pairs. Row 1 holds KİŞİ SAYISI and
        ' NET PİRİM, row 2 GÜN SAYISI and GELİR VERGİSİ, then two rows with blank left pairs keep
        ' DAMGA VERGİSİ and NET ÖDENECEK TUTAR in the right-hand pair.
        Table2.HorizontalAlignment = Element.ALIGN_LEFT
        Table2.WidthPercentage = 100
        Table2.SpacingBefore = 10
        Table2.SpacingAfter = 10
        Table2.TotalWidth = Document.PageSize.Width - Document.LeftMargin - Document.RightMargin
        Table2.LockedWidth = True
        ' 2:8:3:2 of 802 points gives about 107, 428, 160 and 107 points.
        Dim GridArray2 As Single() = New Single(3) {2.0F, 8.0F, 3.0F, 2.0F}

        Table2.SetWidths(GridArray2)

        HücreYazısı = "KİŞİ SAYISI:"
        Cell = New iTextSharp.text.pdf.PdfPCell(New iTextSharp.text.Phrase(HücreYazısı, MFontX))
        Cell.MinimumHeight = 10
        Cell.HorizontalAlignment = PdfPCell.ALIGN_RIGHT
        Cell.BorderWidth = 0.0F
        Table2.AddCell(Cell)
        HücreYazısı = CStr(KisiSayisi)
        Cell = New iTextSharp.text.pdf.PdfPCell(New iTextSharp.text.Phrase(HücreYazısı, MFontX))
        Cell.BorderWidth = 0.0F
        Table2.AddCell(Cell)

        HücreYazısı = "NET PİRİM TUTARI:"
        Cell = New iTextSharp.text.pdf.PdfPCell(New iTextSharp.text.Phrase(HücreYazısı, MFontX))
        Cell.HorizontalAlignment = PdfPCell.ALIGN_RIGHT
        Cell.BorderWidth = 0.0F
        Table2.AddCell(Cell)
        HücreYazısı = FormatNumber(SoloToplamPirim)
        Cell = New iTextSharp.text.pdf.PdfPCell(New iTextSharp.text.Phrase(HücreYazısı, MFontX))
        Cell.HorizontalAlignment = PdfPCell.ALIGN_RIGHT
        Cell.BorderWidth = 0.0F
        Table2.AddCell(Cell)

        HücreYazısı = "GÜN SAYISI:"
        Cell = New iTextSharp.text.pdf.PdfPCell(New iTextSharp.text.Phrase(HücreYazısı, MFontX))
        Cell.MinimumHeight = 10
        Cell.HorizontalAlignment = PdfPCell.ALIGN_RIGHT
        Cell.BorderWidth = 0.0F
        Table2.AddCell(Cell)
        ' CStr prints the day total as a bare number without grouping or fixed decimals, for
        ' example 60 or 22,5 under tr-TR, unlike the FormatNumber amounts.
        HücreYazısı = CStr(SoloPirimGün)
        Cell = New iTextSharp.text.pdf.PdfPCell(New iTextSharp.text.Phrase(HücreYazısı, MFontX))
        Cell.BorderWidth = 0.0F
        Table2.AddCell(Cell)

        'gelir vergisi
        HücreYazısı = "GELİR VERGİSİ: "
        Cell = New iTextSharp.text.pdf.PdfPCell(New iTextSharp.text.Phrase(HücreYazısı, MFontX))
        Cell.HorizontalAlignment = PdfPCell.ALIGN_RIGHT
        Cell.BorderWidth = 0.0F
        Table2.AddCell(Cell)
        HücreYazısı = FormatNumber(SoloGelir)
        Cell = New iTextSharp.text.pdf.PdfPCell(New iTextSharp.text.Phrase(HücreYazısı, MFontX))
        Cell.BorderWidth = 0
        Cell.HorizontalAlignment = PdfPCell.ALIGN_RIGHT
        Table2.AddCell(Cell)

        ' The two empty cells take the left pair of the third row, so the damga figure lines up
        ' with the amounts above it.
        HücreYazısı = ""
        Cell = New iTextSharp.text.pdf.PdfPCell(New iTextSharp.text.Phrase(HücreYazısı, MFontX))
        Cell.MinimumHeight = 10
        Cell.BorderWidth = 0.0F
        Table2.AddCell(Cell)
        HücreYazısı = ""
        Cell = New iTextSharp.text.pdf.PdfPCell(New iTextSharp.text.Phrase(HücreYazısı, MFontX))
        Cell.BorderWidth = 0.0F
        Table2.AddCell(Cell)

        'DAMGA VERGİSİ
        HücreYazısı = "DAMGA VERGİSİ: "
        Cell = New iTextSharp.text.pdf.PdfPCell(New iTextSharp.text.Phrase(HücreYazısı, MFontX))
        Cell.HorizontalAlignment = PdfPCell.ALIGN_RIGHT
        Cell.BorderWidth = 0.0F
        Table2.AddCell(Cell)
        HücreYazısı = FormatNumber(SoloDAMGA)
        Cell = New iTextSharp.text.pdf.PdfPCell(New iTextSharp.text.Phrase(HücreYazısı, MFontX))
        Cell.BorderWidth = 0
        Cell.HorizontalAlignment = PdfPCell.ALIGN_RIGHT
        Table2.AddCell(Cell)

        'net ödenecek tutar
        Dim SoloNetÖdenecek As Double = SoloToplamPirim + SoloDAMGA + SoloGelir

        HücreYazısı = ""
        Cell = New iTextSharp.text.pdf.PdfPCell(New iTextSharp.text.Phrase(HücreYazısı, MFontX))
        Cell.MinimumHeight = 10
        Cell.HorizontalAlignment = PdfPCell.ALIGN_RIGHT
        Cell.BorderWidth = 0.0F
        Table2.AddCell(Cell)
        HücreYazısı = ""
        Cell = New iTextSharp.text.pdf.PdfPCell(New iTextSharp.text.Phrase(HücreYazısı, MFontX))
        Cell.BorderWidth = 0.0F
        Table2.AddCell(Cell)

        HücreYazısı = "NET ÖDENECEK TUTAR: "
        Cell = New iTextSharp.text.pdf.PdfPCell(New iTextSharp.text.Phrase(HücreYazısı, MFontX))
        Cell.HorizontalAlignment = PdfPCell.ALIGN_RIGHT
        Cell.BorderWidth = 0.0F
        Table2.AddCell(Cell)

        ' The payable amount adds both taxes to the premium total, for example 420 + 35 + 180 =
        ' 635, shown as 635.00 under en-US.
        HücreYazısı = FormatNumber(SoloNetÖdenecek)
        Cell = New iTextSharp.text.pdf.PdfPCell(New iTextSharp.text.Phrase(HücreYazısı, MFontX))
        Cell.HorizontalAlignment = PdfPCell.ALIGN_RIGHT
        Cell.BorderWidth = 0.0F
        Table2.AddCell(Cell)

        Document.Add(Table2)



        ' Closing finishes the PDF on disk. The PdfReader below opens the same path, so this call
        ' must come before it.
        Document.Close()

        ' With DemoBoolean False, the report takes a second pass that places img.jpg behind every
        ' page into puantajdemorapor.pdf. With it True, the file just written is opened as is.
        If DemoBoolean = False Then
            Dim pdfReader As PdfReader = Nothing
            Dim pdfStamper As PdfStamper = Nothing
            Dim image As iTextSharp.text.Image = Nothing
            Dim pdfContentByte As PdfContentByte = Nothing
            Dim rect As iTextSharp.text.Rectangle = Nothing

            Dim PageCounter As Integer = 0

            Dim xOffSet, yOffSet As Single

            ' Both paths sit beside the executable, like the report itself.
            Dim ImagePath As String = Application.StartupPath & "\img.jpg"
            Dim mPath1 As String = Application.StartupPath & "\puantajdemorapor.pdf"

            pdfReader = New PdfReader(vdosyaAdi)

            ' Only page 1's size is read. For this landscape page it reports about 842 by 595
            ' points, and that one rectangle centres the image on every page.
            rect = pdfReader.GetPageSizeWithRotation(1)

            ' FileMode.Create truncates any earlier puantajdemorapor.pdf before the stamper writes
            ' to it.
            Dim demoAkışı As New FileStream(mPath1, FileMode.Create)
            pdfStamper = New PdfStamper(pdfReader, demoAkışı)


            ' Without the image, nothing is opened, the first PDF is deleted, and
            ' puantajdemorapor.pdf stays as the stream created it.
            If System.IO.File.Exists(ImagePath) = False Then
                MsgBox("Programı DEMO olarak çalıştırdığınız için raporlar bölümünü kullanamazsınız.", MsgBoxStyle.Critical, "UYARI")
                demoAkışı.Close() ' the stamper is left unclosed, as closing it would write an unstamped copy
                pdfReader.Close()
                System.IO.File.Delete(vdosyaAdi)
            Else

                image = iTextSharp.text.Image.GetInstance(ImagePath)

                ' An image larger than the page in either direction is shrunk with its aspect
                ' ratio kept. For example, 1000 by 500 on 842 by 595 scales by 0.842 to 842 by
                ' 421, giving offsets 0 and 87.
                If image.Width > rect.Width OrElse image.Height > rect.Height Then
                    image.ScaleToFit(rect.Width, rect.Height)

                    xOffSet = (rect.Width - image.ScaledWidth) / 2
                    yOffSet = (rect.Height - image.ScaledHeight) / 2
                Else
                    ' A smaller image keeps its own size and is centred: 400 by 300 gives offsets
                    ' 221 and 147.5.
                    xOffSet = (rect.Width - image.Width) / 2
                    yOffSet = (rect.Height - image.Height) / 2
                End If

                ' PDF coordinates start at the bottom-left corner, so these offsets place the
                ' image's lower-left corner and centre it.
                image.SetAbsolutePosition(xOffSet, yOffSet)

                'For Every Page In The Document 
                PageCounter = pdfReader.NumberOfPages
                For index As Integer = 1 To PageCounter
                    ' GetUnderContent draws beneath the existing tables, so the image shows as a
                    ' background rather than covering the figures.
                    pdfContentByte = pdfStamper.GetUnderContent(index)

                    pdfContentByte.AddImage(image)
                Next


                ' Closing the stamper writes the stamped output. The reader is closed after it
                ' because the stamper reads the pages from it while closing.
                pdfStamper.Close()
                demoAkışı.Close() ' this iTextSharp port leaves the output stream open
                pdfReader.Close()

                ' Removes the unstamped intermediate so only the stamped copy stays beside the
                ' executable.
                If System.IO.File.Exists(vdosyaAdi) = True Then
                    System.IO.File.Delete(vdosyaAdi)
                End If

                ' Opens the stamped copy with the system's associated PDF viewer.
                Process.Start(mPath1)

            End If
        Else
            ' Opens the file exactly as written, with no second pass.
            Process.Start(vdosyaAdi)
        End If

    End Sub
End Class
