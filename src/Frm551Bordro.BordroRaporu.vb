' Builds a landscape A4 payroll PDF for paid staff from the form's grids when the print button is
' clicked, then opens it. The handler first picks a free output file in the application folder. It
' then adds a stack of separate tables to the document: a header block, a two-level column
' heading, one row per teacher, a totals row, a summary sentence and a signature row. The heading,
' teacher and totals tables share one column count and relative widths with equal sums (62 at 32
' columns), so their columns line up. Running totals are gathered while teacher rows are written
' and read back for the totals row and the sentence. When DemoBoolean is False, the finished file
' is reread, stamped with an image on every page into a second file, and then deleted.
Imports System.IO
Imports iTextSharp.text
Imports iTextSharp.text.pdf

Partial Public Class Frm551Bordro
    Inherits Form

    ''' <summary>
    ''' Reads form state directly: the detail grids, GridÖgretmenler, TxtNET and fields such as
    ''' MaasKAT and DüzenAdSoyad. Outside the file-choosing block nothing is caught, so a failed
    ''' number conversion, a missing font file or a locked output path ends the click with an
    ''' exception.
    ''' </summary>
    Private Sub BtnYazdırBordro_Click(sender As Object, e As EventArgs) Handles BtnYazdırBordro.Click
        ' Suffix for the output name; the first candidate is ücretli-bordro0.pdf in the
        ' application folder, and the suffix only grows when the block below fails.
        Dim dosyano As Integer = 0
        Dim ismi As String = "ücretli-bordro"
        Dim tamyol As String
        Dim varmı As Boolean
        Dim ToplamDersSaati As Double
        Dim Sütunsayısı As Integer
10:     tamyol = Application.StartupPath & "\" & ismi & dosyano & ".pdf"
        ' If the candidate file exists, it is opened with its associated program, that process is
        ' killed and awaited when Start returns one, and the file is deleted. Any exception here,
        ' such as a delete refused while another program holds the file, raises dosyano and jumps
        ' back to label 10. The next try is then ücretli-bordro1.pdf, then 2, and so on, until a
        ' name is absent or deletable.
        Try
            varmı = System.IO.File.Exists(tamyol)
            If varmı = True Then
                Dim Cikti As Process = Process.Start(tamyol)
                If Cikti IsNot Nothing Then Cikti.Kill() : Cikti.WaitForExit()
                System.IO.File.Delete(tamyol)
            End If
        Catch ex As Exception
            dosyano = dosyano + 1
            GoTo 10
        End Try


        ToplamDersSaati = 0
        ' Called before the header cells below read MaasKAT, EkdersGND, EkdersGEC, EkdersDYKhi,
        ' EkdersDYKhs, PuantajAyı and PuantajYılı.
        SabitlerBilgiAl()
        Sütunsayısı = 5


        Dim doc As Document
        ' Rotated A4 is 842 by 595 points; with 20-point margins the usable width is 842 − 20 − 20
        ' = 802, which every table below takes as its locked TotalWidth.
        doc = New Document(PageSize.A4.Rotate(), 20, 20, 20, 20)
        ' The writer must be attached before Open so that it receives all content; it owns the
        ' FileStream, which doc.Close later flushes and closes.
        PdfWriter.GetInstance(doc, New FileStream(tamyol, FileMode.OpenOrCreate))

        Dim PdfTable As New PdfPTable(Sütunsayısı)
        PdfTable.TotalWidth = doc.PageSize.Width - doc.LeftMargin - doc.RightMargin
        PdfTable.LockedWidth = True
        ' Relative widths summing to 26: on 802 points the title column gets 802×14/26 ≈ 431.8,
        ' the school name 185.1, the label column 123.4 and each narrow column about 30.8.
        Dim Genişlik = New Single() {1, 6, 14, 4, 1}
        PdfTable.SetWidths(Genişlik)

        Dim SatirYükseklik As Double = 20


        ' Tahoma is loaded from a fixed Windows path and embedded with Identity-H encoding, so
        ' Turkish letters such as İ, Ş and Ğ print even where the font is not installed; a missing
        ' font file makes CreateFont throw.
        Dim bf As BaseFont = BaseFont.CreateFont("C:\windows\fonts\tahoma.ttf", BaseFont.IDENTITY_H, BaseFont.EMBEDDED)
        ' The third argument is the style, 1 bold and 0 normal, so the ustbaslik fonts are bold
        ' headings and the normal fonts body text; the number is the size in points.
        Dim ustbaslik13 = New iTextSharp.text.Font(bf, 13, 1)
        Dim ustbaslik11 = New iTextSharp.text.Font(bf, 11, 1)
        Dim ustbaslik9 = New iTextSharp.text.Font(bf, 9, 1)
        Dim ustbaslik8 = New iTextSharp.text.Font(bf, 8, 1)
        Dim ustbaslik7 = New iTextSharp.text.Font(bf, 7, 1)
        Dim ustbaslik6 = New iTextSharp.text.Font(bf, 6, 1)
        Dim normal8 = New iTextSharp.text.Font(bf, 8, 0)
        Dim normal6 = New iTextSharp.text.Font(bf, 6, 0)
        Dim normal5 = New iTextSharp.text.Font(bf, 5, 0)
        Dim kalinnormal5 = New iTextSharp.text.Font(bf, 5, 1)

        Dim CellTex As String = ""
        Dim SayfaNo = 1

        ' Placement follows add order and spans. Row 1: Kurum (col 0), the school name (col 1) and
        ' the title (col 2) start their rowspans, and Maaş Katsayısı takes cols 3–4. Rows 2–3:
        ' cols 0–2 are still held, so the Gündüz and Gece pairs land in cols 3–4. Rows 4–5: cols
        ' 0–1 are free again, so Ay and Yıl fill them while the DYK pairs take cols 3–4 beside the
        ' five-row title.
        Dim CellTex1 As New PdfPCell(New Phrase("Kurum: ", ustbaslik6))

        ' 5 is iTextSharp's Element.ALIGN_MIDDLE, so cells with this setting are vertically
        ' centred.
        CellTex1.VerticalAlignment = 5
        CellTex1.BorderWidth = 0.2
        CellTex1.Rowspan = 3
        PdfTable.AddCell(CellTex1)
        CellTex1 = New PdfPCell(New Phrase(ptjModul.OkulAdı, ustbaslik9))
        CellTex1.VerticalAlignment = 5
        CellTex1.BorderWidth = 0.2
        CellTex1.Rowspan = 3
        PdfTable.AddCell(CellTex1)
        CellTex1 = New PdfPCell(New Phrase("Ü C R E T L İ    Ç A L I Ş A N L A R A    A İ T    B O R D R O", ustbaslik13))
        CellTex1.HorizontalAlignment = 1 '0-Left,1-Centre,2-Right
        CellTex1.VerticalAlignment = 5
        CellTex1.BorderWidth = 0
        CellTex1.Rowspan = 5
        PdfTable.AddCell(CellTex1)
        CellTex1 = New PdfPCell(New Phrase("Maaş Katsayısı: ", ustbaslik6))
        CellTex1.VerticalAlignment = 5
        CellTex1.BorderWidth = 0.2
        PdfTable.AddCell(CellTex1)
        CellTex1 = New PdfPCell(New Phrase(MaasKAT, ustbaslik6))
        CellTex1.VerticalAlignment = 5
        CellTex1.BorderWidth = 0.2
        PdfTable.AddCell(CellTex1)

        CellTex1 = New PdfPCell(New Phrase("Ekders Ücreti - Gündüz: ", ustbaslik6))
        CellTex1.VerticalAlignment = 5
        CellTex1.BorderWidth = 0.2
        PdfTable.AddCell(CellTex1)
        ' Rounded to two decimals before becoming the cell text, so 12.3456 prints as 12.35; the
        ' default Math.Round sends exact midpoints to the even digit.
        CellTex1 = New PdfPCell(New Phrase(Math.Round(EkdersGND, 2), ustbaslik6))
        CellTex1.VerticalAlignment = 5
        CellTex1.BorderWidth = 0.2
        PdfTable.AddCell(CellTex1)

        CellTex1 = New PdfPCell(New Phrase("Ekders Ücreti - Gece: ", ustbaslik6))
        CellTex1.VerticalAlignment = 5
        CellTex1.BorderWidth = 0.2
        PdfTable.AddCell(CellTex1)
        CellTex1 = New PdfPCell(New Phrase(Math.Round(EkdersGEC, 2), ustbaslik6))
        CellTex1.VerticalAlignment = 5
        CellTex1.BorderWidth = 0.2
        PdfTable.AddCell(CellTex1)

        CellTex1 = New PdfPCell(New Phrase("Ay: ", ustbaslik6))
        CellTex1.VerticalAlignment = 5
        CellTex1.BorderWidth = 0.2
        PdfTable.AddCell(CellTex1)
        CellTex1 = New PdfPCell(New Phrase(PuantajAyı, ustbaslik6))
        CellTex1.VerticalAlignment = 5
        CellTex1.BorderWidth = 0.2
        PdfTable.AddCell(CellTex1)

        CellTex1 = New PdfPCell(New Phrase("Ekders Ücreti - DYK Gündüz: ", ustbaslik6))
        CellTex1.VerticalAlignment = 5
        CellTex1.BorderWidth = 0.2
        PdfTable.AddCell(CellTex1)
        CellTex1 = New PdfPCell(New Phrase(Math.Round(EkdersDYKhi, 2), ustbaslik6))
        CellTex1.VerticalAlignment = 5
        CellTex1.BorderWidth = 0.2
        PdfTable.AddCell(CellTex1)

        CellTex1 = New PdfPCell(New Phrase("Yıl: ", ustbaslik6))
        CellTex1.VerticalAlignment = 5
        CellTex1.BorderWidth = 0.2
        PdfTable.AddCell(CellTex1)
        CellTex1 = New PdfPCell(New Phrase(PuantajYılı, ustbaslik6))
        CellTex1.VerticalAlignment = 5
        CellTex1.BorderWidth = 0.2
        PdfTable.AddCell(CellTex1)

        CellTex1 = New PdfPCell(New Phrase("Ekders Ücreti - DYK Gece: ", ustbaslik6))
        CellTex1.VerticalAlignment = 5
        CellTex1.BorderWidth = 0.2
        PdfTable.AddCell(CellTex1)
        CellTex1 = New PdfPCell(New Phrase(Math.Round(EkdersDYKhs, 2), ustbaslik6))
        CellTex1.VerticalAlignment = 5
        CellTex1.BorderWidth = 0.2
        PdfTable.AddCell(CellTex1)

        ' This variable is reused as a scratch string in the totals loop, so it holds the
        ' month/year text only until then.
        Dim PuantajAyyili = PuantajAyı & " / " & PuantajYılı

        CellTex1 = New PdfPCell(New Phrase(PuantajAyyili, ustbaslik9))
        CellTex1.VerticalAlignment = 5
        CellTex1.BorderWidth = 0.2
        PdfTable.AddCell(CellTex1)

        ' An iTextSharp Document rejects Add before Open; the check keeps Open to a single call.
        If doc.IsOpen = False Then
            doc.Open()
        End If
        doc.Add(PdfTable)


        ' One column per teacher-grid column and per Ekders, Hakediş and Kesinti row, plus NET
        ' ÖDENEN and İMZA. With 4 teacher columns, 4 Ekders rows, 12 Hakediş rows and 10 Kesinti
        ' rows, this is 4+4+12+10+2 = 32, the total the fixed heading spans below assume.
        Sütunsayısı = GridÖgretmenler.ColumnCount + GridEkders.Rows.Count + GridHakedisler.Rows.Count + GridKesintiler.Rows.Count + 2
        CellTex = ""

        Dim PdfTable2 As New PdfPTable(Sütunsayısı)
        ' LockedWidth, set two lines down, makes TotalWidth the drawn width in points, so this
        ' percentage does not change the size.
        PdfTable2.WidthPercentage = 100
        PdfTable2.TotalWidth = doc.PageSize.Width - doc.LeftMargin - doc.RightMargin
        PdfTable2.LockedWidth = True

        ' Widths are relative. With 32 columns the sum is 1+3+3+3+1+1+1+1+24×2 = 62, so a width-2
        ' column gets 802×2/62 ≈ 25.9 pt.
        Dim SnclGen(Sütunsayısı - 1) As Integer
        For k = 0 To Sütunsayısı - 1
            If k = 0 Then : SnclGen(k) = 1
            ElseIf k = 1 Then : SnclGen(k) = 3
            ElseIf k = 2 Then : SnclGen(k) = 3
            ElseIf k = 3 Then : SnclGen(k) = 3
            ElseIf k = 4 Or k = 5 Or k = 6 Or k = 7 Then : SnclGen(k) = 1
            ElseIf k = 8 Then : SnclGen(k) = 2
            Else : SnclGen(k) = 2
            End If
        Next
        ' SetWidths needs one entry per column, which is why SnclGen is sized from Sütunsayısı.
        ' The same array is reused for the heading and every teacher table so their columns line
        ' up.
        PdfTable2.SetWidths(SnclGen)


        ' These spans add up to 4+4+8+4+10+2 = 32: the teacher columns, the four Ekders rows, Hakediş
        ' rows 0-7 and 8-11, the Kesinti rows, then NET ÖDENEN and İMZA.
        CellTex1 = New PdfPCell(New Phrase("PERSONEL", ustbaslik6))
        CellTex1.VerticalAlignment = 5
        CellTex1.HorizontalAlignment = 1 '0-Left,1-Centre,2-Right
        CellTex1.BorderWidth = 0.2
        ' The six heading spans are fixed numbers, so this row matches the column layout only when
        ' Sütunsayısı is 32.
        CellTex1.Colspan = 4
        CellTex1.BackgroundColor = iTextSharp.text.BaseColor.YELLOW
        PdfTable2.AddCell(CellTex1)

        CellTex1 = New PdfPCell(New Phrase("OKUTTUĞU DERS SAATLERİ", ustbaslik6))
        CellTex1.VerticalAlignment = 5
        CellTex1.HorizontalAlignment = 1 '0-Left,1-Centre,2-Right
        CellTex1.BorderWidth = 0.2
        CellTex1.Colspan = 4
        CellTex1.BackgroundColor = iTextSharp.text.BaseColor.YELLOW
        PdfTable2.AddCell(CellTex1)

        CellTex1 = New PdfPCell(New Phrase("HAKEDİŞLER / GELİRLER", ustbaslik6))
        CellTex1.VerticalAlignment = 5
        CellTex1.HorizontalAlignment = 1 '0-Left,1-Centre,2-Right
        CellTex1.BorderWidth = 0.2
        CellTex1.Colspan = 8
        CellTex1.BackgroundColor = iTextSharp.text.BaseColor.YELLOW

        PdfTable2.AddCell(CellTex1)

        CellTex1 = New PdfPCell(New Phrase("VERGİ MATRAHI VE İSTİSNA", ustbaslik6))
        CellTex1.VerticalAlignment = 5
        CellTex1.HorizontalAlignment = 1 '0-Left,1-Centre,2-Right
        CellTex1.BorderWidth = 0.2
        CellTex1.Colspan = 4
        CellTex1.BackgroundColor = iTextSharp.text.BaseColor.YELLOW
        PdfTable2.AddCell(CellTex1)

        CellTex1 = New PdfPCell(New Phrase("KESİNTİLER", ustbaslik6))
        CellTex1.VerticalAlignment = 5
        CellTex1.HorizontalAlignment = 1 '0-Left,1-Centre,2-Right
        CellTex1.BorderWidth = 0.2
        CellTex1.Colspan = 10
        CellTex1.BackgroundColor = iTextSharp.text.BaseColor.YELLOW
        PdfTable2.AddCell(CellTex1)

        CellTex1 = New PdfPCell(New Phrase("", ustbaslik6))
        CellTex1.VerticalAlignment = 5
        CellTex1.HorizontalAlignment = 1 '0-Left,1-Centre,2-Right
        CellTex1.BorderWidth = 0.2
        CellTex1.Colspan = 2
        CellTex1.BackgroundColor = iTextSharp.text.BaseColor.YELLOW
        PdfTable2.AddCell(CellTex1)
        ' Each band is its own table added in sequence; shared widths, not a shared table, keep
        ' each heading over its columns.
        doc.Add(PdfTable2)

        Dim PdfTable3 As New PdfPTable(Sütunsayısı)
        PdfTable3.WidthPercentage = 100
        PdfTable3.SpacingAfter = 1
        PdfTable3.TotalWidth = doc.PageSize.Width - doc.LeftMargin - doc.RightMargin
        PdfTable3.LockedWidth = True
        PdfTable3.SetWidths(SnclGen)

        ' One yellow cell per teacher-grid column header, in grid order, which is the same order
        ' in which the values are written for each teacher.
        For r = 0 To GridÖgretmenler.ColumnCount - 1
            CellTex = GridÖgretmenler.Columns(r).HeaderText
            CellTex1 = New PdfPCell(New Phrase(CellTex, ustbaslik6))
            CellTex1.VerticalAlignment = 5
            CellTex1.HorizontalAlignment = 1 '0-Left,1-Centre,2-Right
            CellTex1.BorderWidth = 0.2
            CellTex1.BackgroundColor = iTextSharp.text.BaseColor.YELLOW
            PdfTable3.AddCell(CellTex1)
        Next

        ' Ekders names are turned 90 degrees because their columns are narrow: with the 62-unit
        ' width sum, a width-1 column is 802/62 ≈ 12.9 points.
        For r = 0 To GridEkders.Rows.Count - 1
            CellTex = GridEkders.Rows(r).Cells(0).Value
            CellTex1 = New PdfPCell(New Phrase(CellTex, ustbaslik6))
            CellTex1.VerticalAlignment = 5
            CellTex1.HorizontalAlignment = 1 '0-Left,1-Centre,2-Right
            CellTex1.BorderWidth = 0.2
            CellTex1.Rotation = 90
            CellTex1.BackgroundColor = iTextSharp.text.BaseColor.YELLOW
            PdfTable3.AddCell(CellTex1)
        Next

        ' The first cell of each Hakediş and Kesinti row is its name, and the loops below read the
        ' same row's second cell as the amount, so row order sets column order.
        For r = 0 To GridHakedisler.Rows.Count - 1
            CellTex = GridHakedisler.Rows(r).Cells(0).Value
            CellTex1 = New PdfPCell(New Phrase(CellTex, ustbaslik6))
            CellTex1.VerticalAlignment = 5
            CellTex1.HorizontalAlignment = 1 '0-Left,1-Centre,2-Right
            CellTex1.BorderWidth = 0.2
            CellTex1.BackgroundColor = iTextSharp.text.BaseColor.YELLOW
            PdfTable3.AddCell(CellTex1)
        Next

        For r = 0 To GridKesintiler.Rows.Count - 1
            CellTex = GridKesintiler.Rows(r).Cells(0).Value
            CellTex1 = New PdfPCell(New Phrase(CellTex, ustbaslik6))
            CellTex1.VerticalAlignment = 5
            CellTex1.HorizontalAlignment = 1 '0-Left,1-Centre,2-Right
            CellTex1.BorderWidth = 0.2
            CellTex1.BackgroundColor = iTextSharp.text.BaseColor.YELLOW
            PdfTable3.AddCell(CellTex1)
        Next

        ' NET ÖDENEN and İMZA / AÇIKLAMA close the row, taking its last two columns.
        CellTex1 = New PdfPCell(New Phrase("NET ÖDENEN", ustbaslik6))
        CellTex1.VerticalAlignment = 5
        CellTex1.HorizontalAlignment = 1 '0-Left,1-Centre,2-Right
        CellTex1.BorderWidth = 0.2
        CellTex1.Rowspan = 2
        CellTex1.BackgroundColor = iTextSharp.text.BaseColor.YELLOW
        PdfTable3.AddCell(CellTex1)

        CellTex1 = New PdfPCell(New Phrase("İMZA / AÇIKLAMA", ustbaslik6))
        CellTex1.VerticalAlignment = 5
        CellTex1.HorizontalAlignment = 1 '0-Left,1-Centre,2-Right
        CellTex1.BorderWidth = 0.2
        CellTex1.Rowspan = 2
        CellTex1.BackgroundColor = iTextSharp.text.BaseColor.YELLOW
        PdfTable3.AddCell(CellTex1)

        doc.Add(PdfTable3)


        ' ÖĞRETMENLERİN ADINI EKLETİYORUM
        Dim ToplamEkdersGND As Double = 0
        ' The grand totals are declared outside the teacher loop so each one accumulates across
        ' all teachers; each is fed from one fixed row index of one grid.
        Dim ToplamEkdersGEC As Double = 0
        Dim ToplamEkdersDYKgnd As Double = 0
        Dim ToplamEkdersDYKgec As Double = 0
        Dim ToplamHakSGK11 As Double = 0
        Dim ToplamHakSGK75 As Double = 0
        Dim ToplamBürütÜcret As Double = 0
        Dim ToplamPirimGün As Double = 0
        Dim ToplamKesSGK11 As Double = 0
        Dim ToplamKesSGK75 As Double = 0
        Dim ToplamKesSGK2 As Double = 0
        Dim ToplamHakediş As Double = 0
        Dim ToplamAylıkMatrah As Double = 0
        Dim ToplamHakSGK2 As Double = 0
        Dim ToplamDestekPirimi As Double = 0
        Dim ToplamHakSGK245 As Double = 0
        Dim ToplamKesSGK5 As Double = 0
        Dim ToplamSGKPirimi As Double = 0
        Dim ToplamKesSGK9 As Double = 0
        Dim ToplamGelirVergisi As Double = 0
        Dim ToplamDamgaVergisi As Double = 0
        Dim ToplamKesinti As Double = 0
        Dim ToplamKesSGK245 As Double = 0
        Dim ToplamNET As Double = 0

        With GridÖgretmenler
            For r = 0 To .Rows.Count - 1
                ' The teacher row is selected and RowindÖgrt is set before ÖgretmenSec runs; right
                ' after that call, the loop reads GridEkders, GridHakedisler, GridKesintiler and
                ' TxtNET for this teacher. Sütunsayısı was fixed before the loop, so those grids
                ' need the same row counts for every teacher, or the row no longer fits the
                ' columns.
                .CurrentCell = .Rows(r).Cells(1)
                RowindÖgrt = r
                ÖgretmenSec()

                ' Each teacher gets a separate table with the shared widths, added to the document
                ' as soon as it is filled.
                Dim PdfTable4 As New PdfPTable(Sütunsayısı)
                PdfTable4.WidthPercentage = 100
                PdfTable4.SpacingAfter = 1
                PdfTable4.TotalWidth = doc.PageSize.Width - doc.LeftMargin - doc.RightMargin
                PdfTable4.LockedWidth = True
                PdfTable4.SetWidths(SnclGen)

                For j = 0 To .ColumnCount - 1
                    CellTex1 = New PdfPCell(New Phrase(GridÖgretmenler.Rows(r).Cells(j).Value, normal5))
                    CellTex1.VerticalAlignment = 5
                    CellTex1.HorizontalAlignment = 1 '0-Left,1-Centre,2-Right
                    CellTex1.BorderWidth = 0.2
                    ' A row is as tall as its tallest cell, so the 20-point minimum on the teacher
                    ' cells makes the whole row at least 20 points high.
                    CellTex1.MinimumHeight = SatirYükseklik

                    PdfTable4.AddCell(CellTex1)
                Next

                For j = 0 To GridEkders.Rows.Count - 1
                    If j = 0 Then : ToplamEkdersGND = ToplamEkdersGND + Convert.ToDouble(GridEkders.Rows(j).Cells(1).Value) : End If
                    If j = 1 Then : ToplamEkdersGEC = ToplamEkdersGEC + Convert.ToDouble(GridEkders.Rows(j).Cells(1).Value) : End If
                    If j = 2 Then : ToplamEkdersDYKgnd = ToplamEkdersDYKgnd + Convert.ToDouble(GridEkders.Rows(j).Cells(1).Value) : End If
                    If j = 3 Then : ToplamEkdersDYKgec = ToplamEkdersDYKgec + Convert.ToDouble(GridEkders.Rows(j).Cells(1).Value) : End If

                    CellTex1 = New PdfPCell(New Phrase(GridEkders.Rows(j).Cells(1).Value, normal5))
                    CellTex1.VerticalAlignment = 5
                    CellTex1.HorizontalAlignment = 1 '0-Left,1-Centre,2-Right
                    CellTex1.BorderWidth = 0.2

                    PdfTable4.AddCell(CellTex1)
                Next
                ' ToplamDersSaati gets the running total of the four Ekders hour columns across all
                ' teachers so far; after the last teacher it is the grand total, half hours included.
                ToplamDersSaati = ToplamEkdersGND + ToplamEkdersGEC + ToplamEkdersDYKgnd + ToplamEkdersDYKgec

                ' Hakediş rows 0–8 feed nine totals; rows from 9 on are printed but not summed,
                ' which is why totals columns 14–16 stay blank.
                For j = 0 To GridHakedisler.Rows.Count - 1
                    If j = 0 Then : ToplamBürütÜcret = ToplamBürütÜcret + Convert.ToDouble(GridHakedisler.Rows(j).Cells(1).Value) : End If
                    If j = 1 Then : ToplamPirimGün = ToplamPirimGün + Convert.ToDouble(GridHakedisler.Rows(j).Cells(1).Value) : End If
                    If j = 2 Then : ToplamHakSGK11 = ToplamHakSGK11 + Convert.ToDouble(GridHakedisler.Rows(j).Cells(1).Value) : End If
                    If j = 3 Then : ToplamHakSGK75 = ToplamHakSGK75 + Convert.ToDouble(GridHakedisler.Rows(j).Cells(1).Value) : End If
                    If j = 4 Then : ToplamHakSGK2 = ToplamHakSGK2 + Convert.ToDouble(GridHakedisler.Rows(j).Cells(1).Value) : End If
                    If j = 5 Then : ToplamDestekPirimi = ToplamDestekPirimi + Convert.ToDouble(GridHakedisler.Rows(j).Cells(1).Value) : End If
                    If j = 6 Then : ToplamHakSGK245 = ToplamHakSGK245 + Convert.ToDouble(GridHakedisler.Rows(j).Cells(1).Value) : End If
                    If j = 7 Then : ToplamHakediş = ToplamHakediş + Convert.ToDouble(GridHakedisler.Rows(j).Cells(1).Value) : End If
                    If j = 8 Then : ToplamAylıkMatrah = ToplamAylıkMatrah + Convert.ToDouble(GridHakedisler.Rows(j).Cells(1).Value) : End If


                    ' FormatNumber with no digit count uses the regional number format; the Ekders
                    ' hours above go in unformatted.
                    CellTex1 = New PdfPCell(New Phrase(FormatNumber(GridHakedisler.Rows(j).Cells(1).Value), normal5))
                    CellTex1.VerticalAlignment = 5
                    CellTex1.HorizontalAlignment = 1 '0-Left,1-Centre,2-Right
                    CellTex1.BorderWidth = 0.2

                    PdfTable4.AddCell(CellTex1)
                Next

                ' Kesinti rows 0–9 feed ten totals, which the totals row places in columns 17–26.
                For j = 0 To GridKesintiler.Rows.Count - 1
                    If j = 0 Then : ToplamKesSGK11 = ToplamKesSGK11 + Convert.ToDouble(GridKesintiler.Rows(j).Cells(1).Value) : End If
                    If j = 1 Then : ToplamKesSGK75 = ToplamKesSGK75 + Convert.ToDouble(GridKesintiler.Rows(j).Cells(1).Value) : End If
                    If j = 2 Then : ToplamKesSGK2 = ToplamKesSGK2 + Convert.ToDouble(GridKesintiler.Rows(j).Cells(1).Value) : End If
                    If j = 3 Then : ToplamKesSGK9 = ToplamKesSGK9 + Convert.ToDouble(GridKesintiler.Rows(j).Cells(1).Value) : End If
                    If j = 4 Then : ToplamKesSGK5 = ToplamKesSGK5 + Convert.ToDouble(GridKesintiler.Rows(j).Cells(1).Value) : End If
                    If j = 5 Then : ToplamKesSGK245 = ToplamKesSGK245 + Convert.ToDouble(GridKesintiler.Rows(j).Cells(1).Value) : End If
                    If j = 6 Then : ToplamSGKPirimi = ToplamSGKPirimi + Convert.ToDouble(GridKesintiler.Rows(j).Cells(1).Value) : End If
                    If j = 7 Then : ToplamGelirVergisi = ToplamGelirVergisi + Convert.ToDouble(GridKesintiler.Rows(j).Cells(1).Value) : End If
                    If j = 8 Then : ToplamDamgaVergisi = ToplamDamgaVergisi + Convert.ToDouble(GridKesintiler.Rows(j).Cells(1).Value) : End If
                    If j = 9 Then : ToplamKesinti = ToplamKesinti + Convert.ToDouble(GridKesintiler.Rows(j).Cells(1).Value) : End If

                    CellTex1 = New PdfPCell(New Phrase(FormatNumber(GridKesintiler.Rows(j).Cells(1).Value), normal5))
                    CellTex1.VerticalAlignment = 5
                    CellTex1.HorizontalAlignment = 1 '0-Left,1-Centre,2-Right
                    CellTex1.BorderWidth = 0.2

                    PdfTable4.AddCell(CellTex1)

                Next

                ' The net amount comes from TxtNET's text, not a grid. It is formatted for display
                ' and parsed with the current culture for ToplamNET, so empty or non-numeric text
                ' throws.
                CellTex1 = New PdfPCell(New Phrase(FormatNumber(TxtNET.Text), normal5))
                CellTex1.VerticalAlignment = 5
                CellTex1.HorizontalAlignment = 1 '0-Left,1-Centre,2-Right
                CellTex1.BorderWidth = 0.2

                PdfTable4.AddCell(CellTex1)
                ToplamNET = ToplamNET + Convert.ToDouble(TxtNET.Text)

                ' An empty cell under İMZA / AÇIKLAMA completes the row.
                CellTex1 = New PdfPCell(New Phrase("", normal5))
                CellTex1.VerticalAlignment = 5
                CellTex1.HorizontalAlignment = 1 '0-Left,1-Centre,2-Right
                CellTex1.BorderWidth = 0.2

                PdfTable4.AddCell(CellTex1)
                doc.Add(PdfTable4)

            Next

        End With

        ' The totals row merges the four personnel columns into one TOPLAM cell, so it has three
        ' fewer columns; with 32 columns above, it has 29.
        Sütunsayısı = Sütunsayısı - 3
        ' A fresh table for the totals row; its widths come from SnclGenTop, not SnclGen, because
        ' its column count differs.
        Dim PdfTable5 As New PdfPTable(Sütunsayısı)
        PdfTable5.WidthPercentage = 100
        PdfTable5.SpacingAfter = 1
        PdfTable5.TotalWidth = doc.PageSize.Width - doc.LeftMargin - doc.RightMargin
        PdfTable5.LockedWidth = True

        Dim SnclGenTop(Sütunsayısı - 1) As Integer
        For k = 0 To Sütunsayısı - 1
            ' Column 0 gets 10, the sum of the four personnel widths 1+3+3+3, and columns 1–4 get
            ' 1 like the Ekders columns. With 29 columns the sum is 10+4+24×2 = 62, the same as
            ' above, so each total sits under its column.
            If k = 0 Then : SnclGenTop(k) = 10
            ElseIf k = 1 Or k = 2 Or k = 3 Or k = 4 Then : SnclGenTop(k) = 1
            ElseIf k = 5 Then : SnclGenTop(k) = 2
            Else : SnclGenTop(k) = 2
            End If
        Next

        PdfTable5.SetWidths(SnclGenTop)

        ' Totals map to columns as follows: 1–4 Ekders hours, 5–13 Hakediş rows 0–8, 17–26 Kesinti
        ' rows 0–9, and 27 the net sum. Columns 14–16 and 28 stay empty, because PuantajAyyili is
        ' cleared on every pass.
        For j = 0 To Sütunsayısı - 1
            PuantajAyyili = ""
            If j = 0 Then : PuantajAyyili = "TOPLAM" : End If
            If j = 1 Then : PuantajAyyili = FormatNumber(ToplamEkdersGND) : End If
            If j = 2 Then : PuantajAyyili = FormatNumber(ToplamEkdersGEC) : End If
            If j = 3 Then : PuantajAyyili = FormatNumber(ToplamEkdersDYKgnd) : End If
            If j = 4 Then : PuantajAyyili = FormatNumber(ToplamEkdersDYKgec) : End If
            If j = 5 Then : PuantajAyyili = FormatNumber(ToplamBürütÜcret) : End If
            If j = 6 Then : PuantajAyyili = FormatNumber(ToplamPirimGün) : End If
            If j = 7 Then : PuantajAyyili = FormatNumber(ToplamHakSGK11) : End If
            If j = 8 Then : PuantajAyyili = FormatNumber(ToplamHakSGK75) : End If
            If j = 9 Then : PuantajAyyili = FormatNumber(ToplamHakSGK2) : End If
            If j = 10 Then : PuantajAyyili = FormatNumber(ToplamDestekPirimi) : End If
            If j = 11 Then : PuantajAyyili = FormatNumber(ToplamHakSGK245) : End If
            If j = 12 Then : PuantajAyyili = FormatNumber(ToplamHakediş) : End If
            If j = 13 Then : PuantajAyyili = FormatNumber(ToplamAylıkMatrah) : End If
            If j = 17 Then : PuantajAyyili = FormatNumber(ToplamKesSGK11) : End If
            If j = 18 Then : PuantajAyyili = FormatNumber(ToplamKesSGK75) : End If
            If j = 19 Then : PuantajAyyili = FormatNumber(ToplamKesSGK2) : End If
            If j = 20 Then : PuantajAyyili = FormatNumber(ToplamKesSGK9) : End If
            If j = 21 Then : PuantajAyyili = FormatNumber(ToplamKesSGK5) : End If
            If j = 22 Then : PuantajAyyili = FormatNumber(ToplamKesSGK245) : End If
            If j = 23 Then : PuantajAyyili = FormatNumber(ToplamSGKPirimi) : End If
            If j = 24 Then : PuantajAyyili = FormatNumber(ToplamGelirVergisi) : End If
            If j = 25 Then : PuantajAyyili = FormatNumber(ToplamDamgaVergisi) : End If
            If j = 26 Then : PuantajAyyili = FormatNumber(ToplamKesinti) : End If
            If j = 27 Then : PuantajAyyili = FormatNumber(ToplamNET) : End If

            CellTex1 = New PdfPCell(New Phrase(PuantajAyyili, kalinnormal5))
            CellTex1.VerticalAlignment = 5
            CellTex1.HorizontalAlignment = 1 '0-Left,1-Centre,2-Right
            CellTex1.BorderWidth = 0.2
            ' 20 × 3 / 2 = 30 points, so the totals row is half again as tall as a teacher row.
            CellTex1.MinimumHeight = (SatirYükseklik * 3) / 2
            CellTex1.BackgroundColor = iTextSharp.text.BaseColor.GREEN
            PdfTable5.AddCell(CellTex1)

        Next
        doc.Add(PdfTable5)


        ' One full-width borderless cell holds the summary sentence. The sentence joins PuantajAyı
        ' and PuantajYılı itself, because the totals loop has overwritten PuantajAyyili.
        Dim PdfTable6 As New PdfPTable(1)
        PdfTable6.SpacingBefore = 10
        PdfTable6.HorizontalAlignment = 0 '(0,1,2) - (Sol,Orta,Sağ)
        PdfTable6.TotalWidth = doc.PageSize.Width - doc.LeftMargin - doc.RightMargin
        PdfTable6.LockedWidth = True

        ' The hours come from ToplamDersSaati, and the accrued amount from ToplamBürütÜcret, the
        ' total of Hakediş row 0 (TOPLAM BÜRÜT ÜCRET, the gross of all the Ekders lines).
        CellTex = "Yukarıdaki görevlilerce " & PuantajAyı & "-" & PuantajYılı & " ayında toplam -" & YaziyaCevir(ToplamDersSaati) & "- saat ekders okutulmuş ve -" & ParaCevir(ToplamBürütÜcret) & "- tahakkuk ettirilmiştir."
        CellTex1 = New PdfPCell(New Phrase(CellTex, ustbaslik8))
        CellTex1.HorizontalAlignment = 0 '(0,1,2) - (Sol,Orta,Sağ)
        CellTex1.VerticalAlignment = 1
        CellTex1.Border = 0
        PdfTable6.AddCell(CellTex1)
        doc.Add(PdfTable6)


        ' Signature row: 3+10+3 = 16 units over 802 points, so each side column is about 150.4
        ' points and the empty middle 501.3.
        Dim PdfTable7 As New PdfPTable(3)
        PdfTable7.HorizontalAlignment = 0 '(0,1,2) - (Sol,Orta,Sağ)
        PdfTable7.WidthPercentage = 100
        PdfTable7.SpacingBefore = 10
        PdfTable7.SpacingAfter = 10
        PdfTable7.TotalWidth = doc.PageSize.Width - doc.LeftMargin - doc.RightMargin
        PdfTable7.LockedWidth = True
        Dim widths2() As Single = {3, 10, 3}
        PdfTable7.SetWidths(widths2)

        ' The leading line break drops DÜZENLEYEN below the cell top; the name and title follow on
        ' their own lines.
        CellTex1 = New PdfPCell(New Phrase(vbCrLf & "DÜZENLEYEN" & vbCrLf & DüzenAdSoyad & vbCrLf & DüzenÜnvan, normal8))
        CellTex1.MinimumHeight = 10
        CellTex1.HorizontalAlignment = 1 '(0,1,2) - (Sol,Orta,Sağ)
        CellTex1.VerticalAlignment = 1
        CellTex1.Border = 0
        PdfTable7.AddCell(CellTex1)

        Dim BosYazi As String = ""
        Dim BosYazi_Height As Single = 10
        CellTex1 = New PdfPCell(New Phrase(BosYazi, normal6))
        CellTex1.MinimumHeight = BosYazi_Height
        CellTex1.HorizontalAlignment = 1 '(0,1,2) - (Sol,Orta,Sağ)
        CellTex1.VerticalAlignment = 1
        CellTex1.Border = 0
        PdfTable7.AddCell(CellTex1)

        ' The date is printed as dotted blanks, with OnayAdSoyad and the Okul Müdürü title below
        ' it.
        CellTex1 = New PdfPCell(New Phrase("....../....../20......" & vbCrLf & OnayAdSoyad & vbCrLf & "Okul Müdürü", normal8))
        CellTex1.MinimumHeight = BosYazi_Height
        CellTex1.HorizontalAlignment = 1 '(0,1,2) - (Sol,Orta,Sağ)
        CellTex1.VerticalAlignment = 1
        CellTex1.Border = 0
        PdfTable7.AddCell(CellTex1)
        doc.Add(PdfTable7)

        ' Close writes the end of the PDF and closes the file stream; the reader below needs the
        ' finished file, so this must come first.
        doc.Close()


        ' When DemoBoolean is False, the plain file serves only as input: it is reread,
        ' image-stamped into tamyol2, then deleted. Otherwise the plain file is opened as it is.
        If DemoBoolean = False Then
            Dim reader As PdfReader = Nothing
            Dim stamper As PdfStamper = Nothing
            Dim img As iTextSharp.text.Image = Nothing
            Dim cb As PdfContentByte = Nothing
            Dim rect As iTextSharp.text.Rectangle = Nothing
            SayfaNo = 0
            ' Both paths are fixed in the application folder, and FileMode.Create truncates, so
            ' each run overwrites the same puantajdemorapor.pdf.
            Dim imgPath As String = Application.StartupPath & "\img.jpg"
            Dim tamyol2 As String = Application.StartupPath & "\puantajdemorapor.pdf"

            reader = New PdfReader(tamyol)
            ' Page 1 size with rotation applied, 842 by 595 for this landscape document; every
            ' page here has that size, so it serves for centring on all pages.
            rect = reader.GetPageSizeWithRotation(1)

            Dim demoAkışı As New FileStream(tamyol2, FileMode.Create)
            stamper = New PdfStamper(reader, demoAkışı)

            ' Without img.jpg no stamped copy is opened: the message is shown, the streams are
            ' closed and the plain PDF is deleted.
            varmı = System.IO.File.Exists(imgPath)
            If varmı = False Then
                MsgBox("Programı DEMO olarak çalıştırdığınız için raporlar bölümünü kullanamazsınız.", MsgBoxStyle.Critical, "UYARI")
                demoAkışı.Close() ' the stamper is left unclosed, as closing it would write an unstamped copy
                reader.Close()
                System.IO.File.Delete(tamyol)
            Else

                img = iTextSharp.text.Image.GetInstance(imgPath)


                Dim x As Single
                Dim y As Single
                '  logo çok büyükse sayfaya sığıyor.
                If img.Width > rect.Width OrElse img.Height > rect.Height Then
                    ' Example: a 1000×400 image on 842×595 scales by min(842/1000, 595/400) =
                    ' 0.842 to 842×336.8, giving x = 0 and y = (595 − 336.8)/2 ≈ 129.1. A smaller
                    ' image is centred at its own size.
                    img.ScaleToFit(rect.Width, rect.Height)
                    x = (rect.Width - img.ScaledWidth) / 2
                    y = (rect.Height - img.ScaledHeight) / 2
                Else
                    x = (rect.Width - img.Width) / 2
                    y = (rect.Height - img.Height) / 2
                End If

                img.SetAbsolutePosition(x, y)
                ' SayfaNo is reused as the page count; iTextSharp numbers pages from 1.
                SayfaNo = reader.NumberOfPages()
                For pageNum As Integer = 1 To SayfaNo
                    ' Under-content is drawn before the page's own content, so the image sits
                    ' behind the text rather than over it.
                    cb = stamper.GetUnderContent(pageNum)
                    cb.AddImage(img)
                Next

                ' Closing the stamper writes the stamped copy to tamyol2; the reader is closed
                ' afterwards because the stamper reads from it until then.
                stamper.Close()
                demoAkışı.Close() ' this iTextSharp port leaves the output stream open
                reader.Close()
                ' The unstamped file is removed so that only the stamped copy remains.
                varmı = System.IO.File.Exists(tamyol)
                If varmı = True Then
                    System.IO.File.Delete(tamyol)
                End If

                '****Çıktı al
                Process.Start(tamyol2)
            End If


        Else
            '****Çıktı al
            Process.Start(tamyol)
        End If

    End Sub

End Class
