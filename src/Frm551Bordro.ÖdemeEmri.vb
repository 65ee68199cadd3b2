' Builds an A4 payment-order PDF from values held on the form when the button is clicked, then
' opens the result. The handler first picks an unused output name, calls SabitlerBilgiAl and
' NakitBilgiAl, and checks codes with NakitKodKontrol. It then stacks iTextSharp tables in page
' order: a heading block, two half-width blocks shown side by side, an 18-column code table whose
' data rows come from NakitKodAl, a totals row, a summary row, a notes block and an approval row.
' After the document is closed, a DemoBoolean of False sends the file through a step that lays
' img.jpg under every page of a second file and opens that one; otherwise the plain file is
' opened.
Imports System.IO
Imports iTextSharp.text
Imports iTextSharp.text.pdf

Partial Public Class Frm551Bordro
    Inherits Form

    ''' <summary>
    ''' Runs the whole job in one synchronous pass: choose the file name, load data, lay out the
    ''' tables, close the document, optionally stamp it, then launch a viewer. Every table except
    ''' table_1 is handed to the document in reading order. table_1 is drawn at fixed page
    ''' coordinates instead, and table_2 depends on that.
    ''' </summary>
    Private Sub BtnNakit_Click(sender As Object, e As EventArgs) Handles BtnNakit.Click
        Dim Bul As Boolean
        ' Suffix counter for the output name, so the first candidate is "ödeme-emri0.pdf" in the
        ' application folder, then "ödeme-emri1.pdf", and so on.
        Dim SayDosya As Integer = 0
        Dim AdDosya As String = "ödeme-emri"
        Dim Dosya As String
        ' Walks the numbered names until one is either absent or could be removed. For example, if
        ' ödeme-emri0.pdf is held open so that File.Delete throws, the Catch moves to
        ' ödeme-emri1.pdf. If that file does not exist, Bul is False and the loop ends with Dosya
        ' pointing at it.
        Do
            Dosya = Application.StartupPath & "\" & AdDosya & CStr(SayDosya) & ".pdf"
            Try
                ' A missing file skips the whole If, so control goes straight to Exit Do and this
                ' name is used as it is.
                Bul = File.Exists(Dosya)
                If Bul = True Then
                    Dim Görüntüleyici As Process
                    Görüntüleyici = Process.Start(Dosya)
                    ' Process.Start on a document returns Nothing when no new process is started,
                    ' for example when the file is handed to a viewer that is already running; a
                    ' returned one is killed and waited for, so the delete finds the file released.
                    If Görüntüleyici IsNot Nothing Then Görüntüleyici.Kill() : Görüntüleyici.WaitForExit()
                    ' Reached only after a viewer launched by Process.Start has been killed, or
                    ' when no process came back. Any exception here or in the launch lands in the
                    ' Catch, so a file that cannot be removed is never reused as the output.
                    File.Delete(Dosya)
                End If
            Catch ex As Exception
                ' Continue Do jumps back to the top of the loop and skips Exit Do. Nothing caps
                ' the suffix, so the loop keeps going as long as every candidate name throws.
                SayDosya = SayDosya + 1
                Continue Do
            End Try
            ' Reached only when the current name did not exist or was deleted, so Dosya names a
            ' path with no file on disk when the PDF writer opens it.
            Exit Do
        Loop

        ' Both calls come before the first read of a form-level value (MuhBirimKodu, used in
        ' table_0), so every field printed below is read after they have run.
        SabitlerBilgiAl()
        NakitBilgiAl()

        ' A failed check only shows the warning. Generation goes on, so the code columns of the
        ' main table are printed with whatever values the later NakitKodAl calls leave.
        If NakitKodKontrol() = False Then
            MsgBox("Ödeme Emri Belgesi için gerekli olan ekonımik ve Fonsiyonel kodlar girilmemiş. Ödeme Emri Verileri bölümünden giriş yapınız.", MsgBoxStyle.Critical, "UYARI")
        End If


        ' A4 with 20-point margins on all sides. iTextSharp's A4 is 595 × 842 points, so every
        ' full-width table below gets 595 − 20 − 20 = 555 points, and every half-width one gets
        ' 277.5.
        Dim kdoc As New iTextSharp.text.Document(iTextSharp.text.PageSize.A4, 20, 20, 20, 20)

        ' The writer is bound to the document and the output stream before Open, because opening
        ' the document starts writing through this writer.
        Dim PDFWrite As PdfWriter = PdfWriter.GetInstance(kdoc, New FileStream(Dosya, FileMode.OpenOrCreate))

        ' A Document created just above is never open yet, so Open always runs here.
        If kdoc.IsOpen = False Then
            kdoc.Open()
        End If
        ' Direct content is requested after Open because iTextSharp refuses it while the document
        ' is closed. It is needed later to draw table_1 at absolute coordinates with
        ' WriteSelectedRows.
        Dim PCb As PdfContentByte = PDFWrite.DirectContent
        ' Identity-H encoding with the font embedded lets the Turkish letters in the labels (İ, Ş,
        ' Ğ) render, and the PDF does not depend on fonts installed on the reading machine. The
        ' path is fixed, so CreateFont throws if that file is absent.
        Dim yaziTipi As BaseFont = BaseFont.CreateFont("C:\windows\fonts\tahoma.ttf", BaseFont.IDENTITY_H, BaseFont.EMBEDDED)

        ' All font variants share yaziTipi. In iTextSharp's Font constructor the third argument 1
        ' is bold and 0 is normal, and the sizes run from 13 points down to 6.
        Dim BaslıkStil As New iTextSharp.text.Font(yaziTipi, 13, 1)
        Dim BaslıkStil_ As New iTextSharp.text.Font(yaziTipi, 11, 1)
        Dim HucreBaslıkStil As New iTextSharp.text.Font(yaziTipi, 9, 1)
        Dim HucreBaslıkStilKucuk As New iTextSharp.text.Font(yaziTipi, 8, 1)
        Dim SıraStilUfak As New iTextSharp.text.Font(yaziTipi, 7, 1)
        Dim SıraStilUfakKucuk As New iTextSharp.text.Font(yaziTipi, 6, 1)
        Dim HucreIcerikStil As New iTextSharp.text.Font(yaziTipi, 8, 0)
        Dim HucreIcerikStilUfak As New iTextSharp.text.Font(yaziTipi, 7, 0)
        Dim HucreIcerikStilUfakKucuk As New iTextSharp.text.Font(yaziTipi, 6, 0)

        '1.YATAY
        Dim Gelen As String = ""
        ' Base row height in points. Label cells in table_1 use SatirYüksekligi × 6 / 5 = 18
        ' points, and the label cells in table_2 use the full 15.
        Dim SatirYüksekligi As Double = 15
        Dim KolonSayisi As Integer = 1
        ' The heading is a single full-width, borderless cell holding the spaced-out title,
        ' centred both ways.
        Dim table_ As New PdfPTable(KolonSayisi)
        table_.TotalWidth = kdoc.PageSize.Width - kdoc.LeftMargin - kdoc.RightMargin
        table_.LockedWidth = True
        Gelen = "Ö D E M E     E M R İ     B E L G E S İ"
        Dim NktHücre_1_1 As New PdfPCell(New Phrase(Gelen, BaslıkStil))
        NktHücre_1_1.VerticalAlignment = Element.ALIGN_MIDDLE
        NktHücre_1_1.HorizontalAlignment = Element.ALIGN_CENTER
        NktHücre_1_1.BorderWidth = 0
        NktHücre_1_1.Rowspan = 3
        table_.AddCell(NktHücre_1_1)
        kdoc.Add(table_)


        KolonSayisi = 3
        Dim table_0 As New PdfPTable(KolonSayisi)
        ' Half the usable width, 277.5 points, pinned to the left. The weights 5:10:20 (sum 35)
        ' split it into about 39.6, 79.3 and 158.6 points. The borderless empty third cell only
        ' fills out the row.
        table_0.TotalWidth = (kdoc.PageSize.Width - kdoc.LeftMargin - kdoc.RightMargin) / 2
        table_0.LockedWidth = True
        table_0.HorizontalAlignment = Element.ALIGN_LEFT
        Dim Genişlikk_0 As Single() = New Single(2) {5, 10, 20}
        table_0.SetWidths(Genişlikk_0)
        Gelen = "Muhasebe Birim Kodu"
        Dim NktHücre_0_0 As New PdfPCell(New Phrase(Gelen, HucreIcerikStilUfak))
        NktHücre_0_0.VerticalAlignment = Element.ALIGN_MIDDLE
        NktHücre_0_0.HorizontalAlignment = Element.ALIGN_CENTER
        NktHücre_0_0.BorderWidth = 0.2
        NktHücre_0_0.MinimumHeight = 15
        table_0.AddCell(NktHücre_0_0)
        Gelen = MuhBirimKodu
        Dim NktHücre_0_1 As New PdfPCell(New Phrase(Gelen, SıraStilUfak))
        NktHücre_0_1.VerticalAlignment = Element.ALIGN_MIDDLE
        NktHücre_0_1.HorizontalAlignment = Element.ALIGN_CENTER
        NktHücre_0_1.BorderWidth = 0.2
        table_0.AddCell(NktHücre_0_1)
        Gelen = ""
        Dim NktHücre_0_2 As New PdfPCell(New Phrase(Gelen, HucreIcerikStilUfak))
        NktHücre_0_2.VerticalAlignment = Element.ALIGN_MIDDLE
        NktHücre_0_2.HorizontalAlignment = Element.ALIGN_CENTER
        NktHücre_0_2.BorderWidth = 0
        table_0.AddCell(NktHücre_0_2)
        kdoc.Add(table_0)

        ' Second header block: five columns on the left half. The weights 5,10,5,5,10 (sum 35)
        ' give about 39.6, 79.3, 39.6, 39.6 and 79.3 points. Each of its five rows adds up to
        ' exactly five columns once colspans and rowspans are counted.
        Dim table_1 As New PdfPTable(5)
        table_1.TotalWidth = (kdoc.PageSize.Width - kdoc.LeftMargin - kdoc.RightMargin) / 2
        table_1.LockedWidth = True
        Dim Genişlikk_1 As Single() = New Single(4) {5, 10, 5, 5, 10}
        table_1.SetWidths(Genişlikk_1)
        Gelen = "Muhasebe Birim Adı"
        Dim NktHücre_1_0 As New PdfPCell(New Phrase(Gelen, HucreIcerikStilUfak))
        NktHücre_1_0.VerticalAlignment = Element.ALIGN_MIDDLE
        NktHücre_1_0.HorizontalAlignment = Element.ALIGN_CENTER
        NktHücre_1_0.BorderWidth = 0.2
        NktHücre_1_0.MinimumHeight = SatirYüksekligi * 6 / 5
        table_1.AddCell(NktHücre_1_0)
        Gelen = MuhBirimAdı
        Dim NktHücre_1_1_ As New PdfPCell(New Phrase(Gelen, SıraStilUfak))
        NktHücre_1_1_.VerticalAlignment = Element.ALIGN_MIDDLE
        NktHücre_1_1_.HorizontalAlignment = Element.ALIGN_LEFT
        NktHücre_1_1_.BorderWidth = 0.2
        ' The unit name spans columns 1–2, so "Bütçe Yılı" and its value take columns 3 and 4,
        ' which completes the first row.
        NktHücre_1_1_.Colspan = 2
        table_1.AddCell(NktHücre_1_1_)
        Gelen = "Bütçe Yılı"
        Dim NktHücre_1_2 As New PdfPCell(New Phrase(Gelen, HucreIcerikStilUfak))
        NktHücre_1_2.VerticalAlignment = Element.ALIGN_MIDDLE
        NktHücre_1_2.HorizontalAlignment = Element.ALIGN_CENTER
        NktHücre_1_2.BorderWidth = 0.2
        table_1.AddCell(NktHücre_1_2)
        Gelen = Bütceyılı
        Dim NktHücre_1_3 As New PdfPCell(New Phrase(Gelen, SıraStilUfak))
        NktHücre_1_3.VerticalAlignment = Element.ALIGN_MIDDLE
        NktHücre_1_3.HorizontalAlignment = Element.ALIGN_CENTER
        NktHücre_1_3.BorderWidth = 0.2
        table_1.AddCell(NktHücre_1_3)

        ' This cell, KurumKodu and "Yevmiyenin" each span two rows and fill columns 0–2 of rows 2
        ' and 3. Row 2 is completed by "Tarihi" and a blank, and row 3 by "No'su" and a blank, in
        ' columns 3–4.
        Gelen = "Kurum Birim Kodu"
        Dim NktHücre_1_4 As New PdfPCell(New Phrase(Gelen, HucreIcerikStilUfak))
        NktHücre_1_4.VerticalAlignment = Element.ALIGN_MIDDLE
        NktHücre_1_4.HorizontalAlignment = Element.ALIGN_CENTER
        NktHücre_1_4.BorderWidth = 0.2
        NktHücre_1_4.MinimumHeight = SatirYüksekligi * 6 / 5
        NktHücre_1_4.Rowspan = 2
        table_1.AddCell(NktHücre_1_4)
        Gelen = KurumKodu
        Dim NktHücre_1_5 As New PdfPCell(New Phrase(Gelen, HucreIcerikStilUfak))
        NktHücre_1_5.VerticalAlignment = Element.ALIGN_MIDDLE
        NktHücre_1_5.HorizontalAlignment = Element.ALIGN_CENTER
        NktHücre_1_5.BorderWidth = 0.2
        NktHücre_1_5.Rowspan = 2
        table_1.AddCell(NktHücre_1_5)
        Gelen = "Yevmiyenin"
        Dim NktHücre_1_6 As New PdfPCell(New Phrase(Gelen, HucreIcerikStilUfak))
        NktHücre_1_6.VerticalAlignment = Element.ALIGN_MIDDLE
        NktHücre_1_6.HorizontalAlignment = Element.ALIGN_CENTER
        NktHücre_1_6.BorderWidth = 0.2
        NktHücre_1_6.Rowspan = 2
        table_1.AddCell(NktHücre_1_6)
        Gelen = "Tarihi"
        Dim NktHücre_1_7 As New PdfPCell(New Phrase(Gelen, HucreIcerikStilUfak))
        NktHücre_1_7.VerticalAlignment = Element.ALIGN_MIDDLE
        NktHücre_1_7.HorizontalAlignment = Element.ALIGN_LEFT
        NktHücre_1_7.BorderWidth = 0.2
        NktHücre_1_7.MinimumHeight = SatirYüksekligi * 6 / 5
        table_1.AddCell(NktHücre_1_7)
        Gelen = ""
        Dim NktHücre_1_8 As New PdfPCell(New Phrase(Gelen, HucreIcerikStilUfak))
        NktHücre_1_8.VerticalAlignment = Element.ALIGN_MIDDLE
        NktHücre_1_8.HorizontalAlignment = Element.ALIGN_CENTER
        NktHücre_1_8.BorderWidth = 0.2
        table_1.AddCell(NktHücre_1_8)
        Gelen = "No'su"
        Dim NktHücre_1_9 As New PdfPCell(New Phrase(Gelen, HucreIcerikStilUfak))
        NktHücre_1_9.VerticalAlignment = Element.ALIGN_MIDDLE
        NktHücre_1_9.HorizontalAlignment = Element.ALIGN_LEFT
        NktHücre_1_9.BorderWidth = 0.2
        NktHücre_1_9.MinimumHeight = SatirYüksekligi * 6 / 5
        table_1.AddCell(NktHücre_1_9)
        Gelen = ""
        Dim NktHücre_1_10 As New PdfPCell(New Phrase(Gelen, HucreIcerikStilUfak))
        NktHücre_1_10.VerticalAlignment = Element.ALIGN_MIDDLE
        NktHücre_1_10.HorizontalAlignment = Element.ALIGN_CENTER
        NktHücre_1_10.BorderWidth = 0.2
        table_1.AddCell(NktHücre_1_10)
        Gelen = "Kurum Adı"
        Dim NktHücre_1_11 As New PdfPCell(New Phrase(Gelen, HucreIcerikStilUfak))
        NktHücre_1_11.VerticalAlignment = Element.ALIGN_MIDDLE
        NktHücre_1_11.HorizontalAlignment = Element.ALIGN_CENTER
        NktHücre_1_11.BorderWidth = 0.2
        NktHücre_1_11.MinimumHeight = SatirYüksekligi * 6 / 5
        table_1.AddCell(NktHücre_1_11)
        ' The institution name is a fixed string here, not a form value, and it spans the four
        ' remaining columns of its row.
        Gelen = "MİLLİ EĞİTİM BAKANLIĞI"
        Dim NktHücre_1_12 As New PdfPCell(New Phrase(Gelen, SıraStilUfak))
        NktHücre_1_12.VerticalAlignment = Element.ALIGN_MIDDLE
        NktHücre_1_12.HorizontalAlignment = Element.ALIGN_CENTER
        NktHücre_1_12.BorderWidth = 0.2
        NktHücre_1_12.Colspan = 4
        table_1.AddCell(NktHücre_1_12)
        Gelen = "Birim Adı"
        Dim NktHücre_1_13 As New PdfPCell(New Phrase(Gelen, HucreIcerikStilUfak))
        NktHücre_1_13.VerticalAlignment = Element.ALIGN_MIDDLE
        NktHücre_1_13.HorizontalAlignment = Element.ALIGN_CENTER
        NktHücre_1_13.BorderWidth = 0.2
        NktHücre_1_13.MinimumHeight = SatirYüksekligi * 6 / 5
        table_1.AddCell(NktHücre_1_13)
        Gelen = OkulAdı
        Dim NktHücre_1_14 As New PdfPCell(New Phrase(Gelen, SıraStilUfak))
        NktHücre_1_14.VerticalAlignment = Element.ALIGN_MIDDLE
        NktHücre_1_14.HorizontalAlignment = Element.ALIGN_CENTER
        NktHücre_1_14.BorderWidth = 0.2
        NktHücre_1_14.Colspan = 4
        table_1.AddCell(NktHücre_1_14)
        ' iTextSharp only stores a row once all its columns are filled, and WriteSelectedRows
        ' draws only stored rows. CompleteRow pads a partial last row with default cells. With the
        ' current cells every row is already full, so it adds nothing.
        table_1.CompleteRow()
        ' Draws all rows (0 through −1, meaning to the end) with the top-left corner at x = 20 and
        ' y = 842 − 55 = 787 points, straight onto the page. Because it is not added to the
        ' document flow, it takes no vertical space, and the right-aligned, half-width table_2
        ' added next appears beside it.
        table_1.WriteSelectedRows(0, -1, 20, kdoc.PageSize.Height - 55, PCb)

        ' Taxpayer block on the right half. The weights 1:5:12 (sum 18) over 277.5 points give
        ' about 15.4, 77.1 and 185 points. The rotated label in column 0 spans six rows, which
        ' matches the six label/value pairs that follow.
        Dim table_2 As New PdfPTable(3)
        table_2.TotalWidth = (kdoc.PageSize.Width - kdoc.LeftMargin - kdoc.RightMargin) / 2
        table_2.LockedWidth = True
        table_2.HorizontalAlignment = Element.ALIGN_RIGHT
        Dim Genişlikk As Single() = New Single(2) {1, 5, 12}
        table_2.SetWidths(Genişlikk)
        Gelen = "İlgilinin"
        Dim NktHücre_2_0 As New PdfPCell(New Phrase(Gelen, HucreIcerikStilUfak))
        NktHücre_2_0.VerticalAlignment = Element.ALIGN_MIDDLE
        NktHücre_2_0.HorizontalAlignment = Element.ALIGN_CENTER
        NktHücre_2_0.BorderWidth = 0.2
        ' Rotating by 90 degrees runs the label vertically, so it fits the 15-point first column
        ' across the six spanned rows.
        NktHücre_2_0.Rotation = 90
        NktHücre_2_0.Rowspan = 6
        table_2.AddCell(NktHücre_2_0)

        Gelen = "Adı Soyadı"
        Dim NktHücre_2_1 As New PdfPCell(New Phrase(Gelen, HucreIcerikStilUfak))
        NktHücre_2_1.VerticalAlignment = Element.ALIGN_MIDDLE
        NktHücre_2_1.HorizontalAlignment = Element.ALIGN_LEFT
        NktHücre_2_1.BorderWidth = 0.2
        NktHücre_2_1.MinimumHeight = SatirYüksekligi
        table_2.AddCell(NktHücre_2_1)
        ' The value printed beside "Adı Soyadı" is OkulAdı, the same field table_1 prints as Birim
        ' Adı.
        Gelen = OkulAdı
        Dim NktHücre_2_2 As New PdfPCell(New Phrase(Gelen, SıraStilUfak))
        NktHücre_2_2.VerticalAlignment = Element.ALIGN_MIDDLE
        NktHücre_2_2.HorizontalAlignment = Element.ALIGN_LEFT
        NktHücre_2_2.BorderWidth = 0.2
        table_2.AddCell(NktHücre_2_2)
        Gelen = "TC/Vergi Kimlik No"
        Dim NktHücre_2_3 As New PdfPCell(New Phrase(Gelen, HucreIcerikStilUfak))
        NktHücre_2_3.VerticalAlignment = Element.ALIGN_MIDDLE
        NktHücre_2_3.HorizontalAlignment = Element.ALIGN_LEFT
        NktHücre_2_3.BorderWidth = 0.2
        NktHücre_2_3.MinimumHeight = SatirYüksekligi
        table_2.AddCell(NktHücre_2_3)
        Gelen = VergiNo
        Dim NktHücre_2_4 As New PdfPCell(New Phrase(Gelen, SıraStilUfak))
        NktHücre_2_4.VerticalAlignment = Element.ALIGN_MIDDLE
        NktHücre_2_4.HorizontalAlignment = Element.ALIGN_LEFT
        NktHücre_2_4.BorderWidth = 0.2
        table_2.AddCell(NktHücre_2_4)
        Gelen = "Banka Şube Adı"
        Dim NktHücre_2_5 As New PdfPCell(New Phrase(Gelen, HucreIcerikStilUfak))
        NktHücre_2_5.VerticalAlignment = Element.ALIGN_MIDDLE
        NktHücre_2_5.HorizontalAlignment = Element.ALIGN_LEFT
        NktHücre_2_5.BorderWidth = 0.2
        NktHücre_2_5.MinimumHeight = SatirYüksekligi
        table_2.AddCell(NktHücre_2_5)
        Gelen = ŞubeAdı
        Dim NktHücre_2_6 As New PdfPCell(New Phrase(Gelen, SıraStilUfak))
        NktHücre_2_6.VerticalAlignment = Element.ALIGN_MIDDLE
        NktHücre_2_6.HorizontalAlignment = Element.ALIGN_LEFT
        NktHücre_2_6.BorderWidth = 0.2
        table_2.AddCell(NktHücre_2_6)
        Gelen = "Banka Hesap No"
        Dim NktHücre_2_7 As New PdfPCell(New Phrase(Gelen, HucreIcerikStilUfak))
        NktHücre_2_7.VerticalAlignment = Element.ALIGN_MIDDLE
        NktHücre_2_7.HorizontalAlignment = Element.ALIGN_LEFT
        NktHücre_2_7.BorderWidth = 0.2
        NktHücre_2_7.MinimumHeight = SatirYüksekligi
        table_2.AddCell(NktHücre_2_7)
        Gelen = HesapNo
        Dim NktHücre_2_8 As New PdfPCell(New Phrase(Gelen, SıraStilUfak))
        NktHücre_2_8.VerticalAlignment = Element.ALIGN_MIDDLE
        NktHücre_2_8.HorizontalAlignment = Element.ALIGN_LEFT
        NktHücre_2_8.BorderWidth = 0.2
        table_2.AddCell(NktHücre_2_8)
        Gelen = "SGK Sicil No"
        Dim NktHücre_2_9 As New PdfPCell(New Phrase(Gelen, HucreIcerikStilUfak))
        NktHücre_2_9.VerticalAlignment = Element.ALIGN_MIDDLE
        NktHücre_2_9.HorizontalAlignment = Element.ALIGN_LEFT
        NktHücre_2_9.BorderWidth = 0.2
        NktHücre_2_9.MinimumHeight = SatirYüksekligi
        table_2.AddCell(NktHücre_2_9)
        Gelen = SGKsicilNo
        Dim NktHücre_2_10 As New PdfPCell(New Phrase(Gelen, SıraStilUfak))
        NktHücre_2_10.VerticalAlignment = Element.ALIGN_MIDDLE
        NktHücre_2_10.HorizontalAlignment = Element.ALIGN_LEFT
        NktHücre_2_10.BorderWidth = 0.2
        table_2.AddCell(NktHücre_2_10)

        Gelen = "Bağlı Old. Vergi Dairesi"
        Dim NktHücre_2_11 As New PdfPCell(New Phrase(Gelen, HucreIcerikStilUfak))
        NktHücre_2_11.VerticalAlignment = Element.ALIGN_MIDDLE
        NktHücre_2_11.HorizontalAlignment = Element.ALIGN_LEFT
        NktHücre_2_11.BorderWidth = 0.2
        NktHücre_2_11.MinimumHeight = SatirYüksekligi
        table_2.AddCell(NktHücre_2_11)
        Gelen = VergiDairesi
        Dim NktHücre_2_12 As New PdfPCell(New Phrase(Gelen, SıraStilUfak))
        NktHücre_2_12.VerticalAlignment = Element.ALIGN_MIDDLE
        NktHücre_2_12.HorizontalAlignment = Element.ALIGN_LEFT
        NktHücre_2_12.BorderWidth = 0.2
        table_2.AddCell(NktHücre_2_12)
        ' Same padding role as in table_1. Here the six pairs plus the rotated cell already fill
        ' six complete rows.
        table_2.CompleteRow()
        kdoc.Add(table_2)

        '3.YATAY
        KolonSayisi = 18
        ' Main code table. It spans the full 555 points and has 3 points of spacing before and
        ' after, separating it from the blocks above and the totals row below.
        Dim table As New PdfPTable(KolonSayisi)
        table.SpacingAfter = 3
        table.SpacingBefore = 3
        table.TotalWidth = kdoc.PageSize.Width - kdoc.LeftMargin - kdoc.RightMargin
        table.LockedWidth = True
        ' Column weights, traced by index: 0→3, 5→2, 10→2, 15 and 16→6, 17→14, and every other
        ' column →1. They sum to 45, so each unit is 555 / 45 ≈ 12.33 points. That makes the
        ' account column 37 points, single-digit columns 12.3, the 2-weight columns 24.7, the two
        ' amount columns 74 each, and the name column about 172.7.
        Dim Genişlik(KolonSayisi - 1) As Integer
        For uz As Integer = 0 To KolonSayisi - 1
            If uz = 0 Then
                Genişlik(uz) = 3
            ElseIf uz = 5 Then
                Genişlik(uz) = 2
            ElseIf uz = 10 Then
                Genişlik(uz) = 2
            ElseIf uz = 15 Or uz = 16 Then
                Genişlik(uz) = 6
            ElseIf uz = KolonSayisi - 1 Then
                Genişlik(uz) = 14
            Else
                Genişlik(uz) = 1
            End If
        Next
        table.SetWidths(Genişlik)

        ' Running number for the row-1 digit headings. It restarts at 1 after columns 5, 9 and 10,
        ' so each code group is numbered from 1.
        Dim Sıra As Integer = 1
        ' Twenty rows: rows 0 and 1 are headings, and rows 2 through 19 are the 18 data lines.
        For satır As Integer = 0 To 19
            For kolon As Integer = 0 To KolonSayisi - 1
                Gelen = ""
                ' A blank placeholder cell. Every branch that matches replaces it, and in data
                ' rows it is always replaced just before styling.
                Dim NktHücre As New PdfPCell(New Phrase(Gelen, HucreIcerikStilUfak))
                ' Row 0 headings. A branch that spans several columns sets kolon to the last index
                ' it covers, so the For's Next continues after the span. For example, at kolon 1
                ' the five-wide "Kurumsal Kod" sets kolon to 5, and the next pass starts at 6. Row
                ' 0 ends up with seven cells whose widths add up to 1+5+4+1+4+2+1 = 18.
                If satır = 0 And kolon = 0 Then
                    Gelen = "Hesap No"
                    NktHücre = New PdfPCell(New Phrase(Gelen, HucreIcerikStilUfak))
                    NktHücre.Rowspan = 2
                    NktHücre.BackgroundColor = iTextSharp.text.BaseColor.CYAN
                End If
                If satır = 0 And kolon = 1 Then
                    Gelen = "Kurumsal Kod"
                    NktHücre = New PdfPCell(New Phrase(Gelen, HucreIcerikStilUfak))
                    NktHücre.Colspan = 5
                    NktHücre.BackgroundColor = iTextSharp.text.BaseColor.CYAN
                    kolon = 5
                End If
                If satır = 0 And kolon = 6 Then
                    Gelen = "Fonksiyonel Kod"
                    NktHücre = New PdfPCell(New Phrase(Gelen, HucreIcerikStilUfak))
                    NktHücre.Colspan = 4
                    NktHücre.BackgroundColor = iTextSharp.text.BaseColor.CYAN
                    kolon = 9
                End If
                If satır = 0 And kolon = 10 Then
                    Gelen = "Finans Kodu"
                    NktHücre = New PdfPCell(New Phrase(Gelen, HucreIcerikStilUfak))
                    NktHücre.BackgroundColor = iTextSharp.text.BaseColor.CYAN
                End If
                If satır = 0 And kolon = 11 Then
                    Gelen = "Ekonomik / Ayrıntı Kodu"
                    NktHücre = New PdfPCell(New Phrase(Gelen, HucreIcerikStilUfak))
                    NktHücre.BackgroundColor = iTextSharp.text.BaseColor.CYAN
                    NktHücre.Colspan = 4
                    kolon = 14
                End If
                If satır = 0 And kolon = 15 Then
                    Gelen = "TUTAR"
                    NktHücre = New PdfPCell(New Phrase(Gelen, HucreIcerikStilUfak))
                    NktHücre.BackgroundColor = iTextSharp.text.BaseColor.CYAN
                    NktHücre.Colspan = 2
                    kolon = 16
                End If
                If satır = 0 And kolon = 17 Then
                    Gelen = "HESAP AYRINTI ADI"
                    NktHücre = New PdfPCell(New Phrase(Gelen, HucreIcerikStilUfak))
                    NktHücre.BackgroundColor = iTextSharp.text.BaseColor.CYAN
                    NktHücre.Rowspan = 2
                End If
                ' In row 1, columns 0 and 17 are already covered by the two-row "Hesap No" and
                ' "HESAP AYRINTI ADI" cells from row 0. No cell is added for them, because an
                ' extra cell would push every later cell one column to the right.
                If satır = 1 And kolon = 0 Then
                ElseIf satır = 1 And kolon = 17 Then
                Else
                    ' Traced output for row 1: columns 1–5 show 1–5, columns 6–9 show 1–4, column
                    ' 10 shows 1, and columns 11–14 show 1–4. The resets after columns 5, 9 and 10
                    ' produce the restarts.
                    If satır = 1 And kolon < 15 Then
                        Gelen = CStr(Sıra)
                        NktHücre = New PdfPCell(New Phrase(Gelen, HucreIcerikStilUfak))
                        NktHücre.BackgroundColor = iTextSharp.text.BaseColor.CYAN
                        Sıra = Sıra + 1
                        If kolon = 5 Or kolon = 9 Or kolon = 10 Then Sıra = 1
                    End If
                    If satır = 1 And kolon = 15 Then
                        Gelen = "BORÇ"
                        NktHücre = New PdfPCell(New Phrase(Gelen, HucreIcerikStilUfak))
                        NktHücre.BackgroundColor = iTextSharp.text.BaseColor.CYAN
                    End If
                    If satır = 1 And kolon = 16 Then
                        Gelen = "ALACAK"
                        NktHücre = New PdfPCell(New Phrase(Gelen, HucreIcerikStilUfak))
                        NktHücre.BackgroundColor = iTextSharp.text.BaseColor.CYAN
                    End If
                    ' This is reached for each of row 1's 16 added cells, so NakitVeriAl runs 16
                    ' times, all before the first data row is built.
                    If satır = 1 Then
                        NakitVeriAl()
                    End If
                    ' For a data row, the row index picks a label. NakitKodAl is called with that
                    ' label, and some rows also set an amount: NktBORC on rows 2–4, NktALACAK on
                    ' rows 7–13, 15 and 17. Rows with an empty label still call NakitKodAl with
                    ' "". The block runs once per column, so each row calls NakitKodAl 18 times
                    ' with the same label.
                    If satır > 1 Then
                        Dim Ayrıntı As String = ""

                        If satır = 2 Then
                            Ayrıntı = "Ders Ücreti Karşılığında Görevlendirilenler"
                            NakitKodAl(Ayrıntı)
                            ' Neither NktBORC nor NktALACAK is cleared between rows in this
                            ' handler. On a row that assigns neither, the amount cells print
                            ' whatever values those fields hold at that moment.
                            NktBORC = DersÜcretiToplam
                        End If
                        If satır = 3 Then
                            Ayrıntı = "Sosyal Güvenlik Pirimi Ödemeleri - Geçici Personel"
                            NakitKodAl(Ayrıntı)
                            NktBORC = SosyalGüvenlikToplam
                        End If
                        If satır = 4 Then
                            Ayrıntı = "Sağlık Pirimi Ödemeleri - Geçici Personel"
                            NakitKodAl(Ayrıntı)
                            NktBORC = SağlıkSigortaToplam
                        End If
                        If satır = 5 Then
                            Ayrıntı = ""
                            NakitKodAl(Ayrıntı)
                        End If
                        If satır = 6 Then
                            Ayrıntı = ""
                            NakitKodAl(Ayrıntı)
                        End If
                        If satır = 7 Then
                            Ayrıntı = "Gelir Vergisi"
                            NakitKodAl(Ayrıntı)
                            NktALACAK = GelirVergisiToplam
                        End If
                        If satır = 8 Then
                            Ayrıntı = "Damga Vergisi"
                            NakitKodAl(Ayrıntı)
                            NktALACAK = DamgaVergisiToplam
                        End If
                        If satır = 9 Then
                            Ayrıntı = "Kısa Vadeli Sig. Kol. Primi İşveren-İşçi"
                            NakitKodAl(Ayrıntı)
                            NktALACAK = kısavadeliToplam
                        End If
                        If satır = 10 Then
                            Ayrıntı = "Malüllük Yaşlılık ve Emeklilik Pirimi İştirakçi-işçi"
                            NakitKodAl(Ayrıntı)
                            NktALACAK = MalüllükİşçiToplam
                        End If
                        If satır = 11 Then
                            Ayrıntı = "Malüllük Yaşlılık ve Emeklilik Pirimi İşveren-işçi"
                            NakitKodAl(Ayrıntı)
                            NktALACAK = MalüllükİşverenToplam
                        End If
                        If satır = 12 Then
                            Ayrıntı = "Genel Sağlık Sigorta Primi İştirakçi-işçi"
                            NakitKodAl(Ayrıntı)
                            NktALACAK = GenSağlıkİşçiToplam
                        End If
                        If satır = 13 Then
                            Ayrıntı = "Genel Sağlık Sigorta Primi İşveren-işçi"
                            NakitKodAl(Ayrıntı)
                            NktALACAK = GenSağlıkİşverenToplam
                        End If
                        If satır = 14 Then
                            Ayrıntı = ""
                            NakitKodAl(Ayrıntı)
                        End If
                        If satır = 15 Then
                            Ayrıntı = "Sosyal Güvenlik Destek Pirimi"
                            NakitKodAl(Ayrıntı)
                            NktALACAK = 0
                        End If
                        If satır = 16 Then
                            Ayrıntı = ""
                            NakitKodAl(Ayrıntı)
                        End If
                        If satır = 17 Then
                            Ayrıntı = "PERSONEL GİDERLERİ"
                            NakitKodAl(Ayrıntı)
                            NktALACAK = PersonelGideriToplam
                        End If
                        If satır = 18 Then
                            Ayrıntı = ""
                            NakitKodAl(Ayrıntı)
                        End If
                        If satır = 19 Then
                            Ayrıntı = ""
                            NakitKodAl(Ayrıntı)
                        End If

                        ' After NakitKodAl, columns 0–14 overwrite Ayrıntı with the code fields:
                        ' NktHesapNo, NktK1–NktK5, NktF1–NktF4, NktFN and NktE1–NktE4, in column
                        ' order, which puts each code piece under its heading from row 0.
                        If kolon = 0 Then
                            Ayrıntı = NktHesapNo
                        End If
                        If kolon = 1 Then
                            Ayrıntı = NktK1
                        End If
                        If kolon = 2 Then
                            Ayrıntı = NktK2
                        End If
                        If kolon = 3 Then
                            Ayrıntı = NktK3
                        End If
                        If kolon = 4 Then
                            Ayrıntı = NktK4
                        End If
                        If kolon = 5 Then
                            Ayrıntı = NktK5
                        End If
                        If kolon = 6 Then
                            Ayrıntı = NktF1
                        End If
                        If kolon = 7 Then
                            Ayrıntı = NktF2
                        End If
                        If kolon = 8 Then
                            Ayrıntı = NktF3
                        End If
                        If kolon = 9 Then
                            Ayrıntı = NktF4
                        End If
                        If kolon = 10 Then
                            Ayrıntı = NktFN
                        End If
                        If kolon = 11 Then
                            Ayrıntı = NktE1
                        End If
                        If kolon = 12 Then
                            Ayrıntı = NktE2
                        End If
                        If kolon = 13 Then
                            Ayrıntı = NktE3
                        End If
                        If kolon = 14 Then
                            Ayrıntı = NktE4
                        End If
                        If kolon = 15 Then
                            ' FormatNumber uses two decimals and the current culture's separators.
                            ' For example, 1234.5 prints as "1.234,50" under a Turkish culture.
                            Ayrıntı = FormatNumber(NktBORC)
                        End If
                        If kolon = 16 Then
                            Ayrıntı = FormatNumber(NktALACAK)
                        End If
                        If kolon = 17 Then
                            ' Column 17 keeps Ayrıntı exactly as it stands after the NakitKodAl
                            ' call. That value starts as the row's label, so the label normally
                            ' appears as the detail name.
                            Ayrıntı = Ayrıntı
                        End If
                        Gelen = Ayrıntı
                        ' Zero amounts print blank. The match is against FormatNumber's output
                        ' for 0 in the current culture ("0,00" in Turkish), while any non-zero
                        ' amount stays.
                        If Gelen = FormatNumber(0) Then Gelen = ""
                        NktHücre = New PdfPCell(New Phrase(Gelen, HucreIcerikStilUfak))
                    End If
                    ' The styling shared by every main-table cell: centred, a 0.2-point border and
                    ' a 15-point minimum height. Header rows keep the centring.
                    NktHücre.VerticalAlignment = Element.ALIGN_MIDDLE
                    NktHücre.HorizontalAlignment = Element.ALIGN_CENTER
                    NktHücre.BorderWidth = 0.2
                    NktHücre.MinimumHeight = 15
                    ' In data rows, the two amount columns are right-aligned so the decimal places
                    ' line up, and the name column is left-aligned. The code columns stay centred.
                    If satır > 1 Then
                        If kolon = 17 Then NktHücre.HorizontalAlignment = Element.ALIGN_LEFT
                        If kolon = 16 Then NktHücre.HorizontalAlignment = Element.ALIGN_RIGHT
                        If kolon = 15 Then NktHücre.HorizontalAlignment = Element.ALIGN_RIGHT
                    End If
                    table.AddCell(NktHücre)
                End If
            Next
        Next
        ' The finished table joins the flow after table_2.
        kdoc.Add(table)

        ' The totals row reuses the same 18 weights, so its cells line up with the main table.
        ' "TOPLAM" spans columns 0–14. BorcToplam and AlacakToplam fall under BORÇ and ALACAK, and
        ' the last blank sits under the name column (15+1+1+1 = 18).
        Dim table_1_ As New PdfPTable(KolonSayisi)
        table_1_.TotalWidth = kdoc.PageSize.Width - kdoc.LeftMargin - kdoc.RightMargin
        table_1_.LockedWidth = True
        Dim Genişlik_1_(KolonSayisi - 1) As Integer
        For uz As Integer = 0 To KolonSayisi - 1
            If uz = 0 Then
                Genişlik_1_(uz) = 3
            ElseIf uz = 5 Then
                Genişlik_1_(uz) = 2
            ElseIf uz = 10 Then
                Genişlik_1_(uz) = 2
            ElseIf uz = 15 Or uz = 16 Then
                Genişlik_1_(uz) = 6
            ElseIf uz = KolonSayisi - 1 Then
                Genişlik_1_(uz) = 14
            Else
                Genişlik_1_(uz) = 1
            End If
        Next
        table_1_.SetWidths(Genişlik_1_)
        Gelen = "TOPLAM"
        Dim NktHücre__ As New PdfPCell(New Phrase(Gelen, HucreBaslıkStilKucuk))
        NktHücre__.VerticalAlignment = Element.ALIGN_MIDDLE
        NktHücre__.HorizontalAlignment = Element.ALIGN_CENTER
        NktHücre__.BorderWidth = 0.2
        NktHücre__.Colspan = 15
        ' The 25-point height of the spanning label sets the height of the whole row, since a row
        ' is as tall as its tallest cell.
        NktHücre__.MinimumHeight = 25
        NktHücre__.BackgroundColor = iTextSharp.text.BaseColor.CYAN
        table_1_.AddCell(NktHücre__)
        Gelen = FormatNumber(BorcToplam)
        NktHücre__ = New PdfPCell(New Phrase(Gelen, HucreBaslıkStilKucuk))
        NktHücre__.VerticalAlignment = Element.ALIGN_MIDDLE
        NktHücre__.HorizontalAlignment = Element.ALIGN_RIGHT
        NktHücre__.BorderWidth = 0.2
        NktHücre__.MinimumHeight = 15
        NktHücre__.BackgroundColor = iTextSharp.text.BaseColor.CYAN
        table_1_.AddCell(NktHücre__)
        Gelen = FormatNumber(AlacakToplam)
        NktHücre__ = New PdfPCell(New Phrase(Gelen, HucreBaslıkStilKucuk))
        NktHücre__.VerticalAlignment = Element.ALIGN_MIDDLE
        NktHücre__.HorizontalAlignment = Element.ALIGN_RIGHT
        NktHücre__.BorderWidth = 0.2
        NktHücre__.MinimumHeight = 15
        NktHücre__.BackgroundColor = iTextSharp.text.BaseColor.CYAN
        table_1_.AddCell(NktHücre__)
        Gelen = ""
        NktHücre__ = New PdfPCell(New Phrase(Gelen, HucreIcerikStilUfak))
        NktHücre__.VerticalAlignment = Element.ALIGN_MIDDLE
        NktHücre__.HorizontalAlignment = Element.ALIGN_CENTER
        NktHücre__.BorderWidth = 0.2
        NktHücre__.MinimumHeight = 15
        NktHücre__.BackgroundColor = iTextSharp.text.BaseColor.CYAN
        table_1_.AddCell(NktHücre__)
        kdoc.Add(table_1_)


        ' Summary block: six columns weighted 1,2,2,2,2,4 (sum 13). That is about 42.7 points for
        ' the first column, 85.4 for each of the next four, and 170.8 for the signature column.
        KolonSayisi = 6
        Dim table_2_ As New PdfPTable(KolonSayisi)
        table_2_.TotalWidth = kdoc.PageSize.Width - kdoc.LeftMargin - kdoc.RightMargin
        table_2_.SpacingBefore = 4
        table_2_.LockedWidth = True
        Dim Genişlik_2_(KolonSayisi - 1) As Integer
        For uz As Integer = 0 To KolonSayisi - 1
            If uz = 0 Then
                Genişlik_2_(uz) = 1
            ElseIf uz = KolonSayisi - 1 Then
                Genişlik_2_(uz) = 4
            Else
                Genişlik_2_(uz) = 2
            End If
        Next
        table_2_.SetWidths(Genişlik_2_)
        ' Two rows of six cells each: the headings with a date-and-signature cell at the end, then
        ' the values with a second signature cell at the end.
        Gelen = "VERİLE EMRİ NO"
        Dim NktHücre___ As New PdfPCell(New Phrase(Gelen, HucreIcerikStilUfak))
        NktHücre___.VerticalAlignment = Element.ALIGN_MIDDLE
        NktHücre___.HorizontalAlignment = Element.ALIGN_CENTER
        NktHücre___.BorderWidth = 0.2
        NktHücre___.MinimumHeight = 15
        NktHücre___.BackgroundColor = iTextSharp.text.BaseColor.CYAN
        table_2_.AddCell(NktHücre___)
        Gelen = "TAHAKKUK EDEN"
        NktHücre___ = New PdfPCell(New Phrase(Gelen, HucreIcerikStilUfak))
        NktHücre___.VerticalAlignment = Element.ALIGN_MIDDLE
        NktHücre___.HorizontalAlignment = Element.ALIGN_CENTER
        NktHücre___.BorderWidth = 0.2
        NktHücre___.MinimumHeight = 30
        NktHücre___.BackgroundColor = iTextSharp.text.BaseColor.CYAN
        table_2_.AddCell(NktHücre___)
        Gelen = "KESİNTİ TOPLAMI"
        NktHücre___ = New PdfPCell(New Phrase(Gelen, HucreIcerikStilUfak))
        NktHücre___.VerticalAlignment = Element.ALIGN_MIDDLE
        NktHücre___.HorizontalAlignment = Element.ALIGN_CENTER
        NktHücre___.BorderWidth = 0.2
        NktHücre___.MinimumHeight = 30
        NktHücre___.BackgroundColor = iTextSharp.text.BaseColor.CYAN
        table_2_.AddCell(NktHücre___)
        Gelen = "NET TUTAR"
        NktHücre___ = New PdfPCell(New Phrase(Gelen, HucreIcerikStilUfak))
        NktHücre___.VerticalAlignment = Element.ALIGN_MIDDLE
        NktHücre___.HorizontalAlignment = Element.ALIGN_CENTER
        NktHücre___.BorderWidth = 0.2
        NktHücre___.MinimumHeight = 30
        NktHücre___.BackgroundColor = iTextSharp.text.BaseColor.CYAN
        table_2_.AddCell(NktHücre___)
        Gelen = "PERSONEL GİDERLERİ"
        NktHücre___ = New PdfPCell(New Phrase(Gelen, HucreIcerikStilUfak))
        NktHücre___.VerticalAlignment = Element.ALIGN_MIDDLE
        NktHücre___.HorizontalAlignment = Element.ALIGN_CENTER
        NktHücre___.BorderWidth = 0.2
        NktHücre___.MinimumHeight = 30
        NktHücre___.BackgroundColor = iTextSharp.text.BaseColor.CYAN
        table_2_.AddCell(NktHücre___)
        ' Border = 0 removes all four borders, so the signature text reads as free text beside the
        ' grid.
        Gelen = "...../...../20....." & vbNewLine & "GERÇEKLEŞTİRME GÖREVLİSİ"
        NktHücre___ = New PdfPCell(New Phrase(Gelen, HucreIcerikStilUfak))
        NktHücre___.VerticalAlignment = Element.ALIGN_MIDDLE
        NktHücre___.HorizontalAlignment = Element.ALIGN_CENTER
        NktHücre___.Border = 0
        NktHücre___.MinimumHeight = 30
        table_2_.AddCell(NktHücre___)
        Gelen = ""
        NktHücre___ = New PdfPCell(New Phrase(Gelen, HucreIcerikStilUfak))
        NktHücre___.VerticalAlignment = Element.ALIGN_MIDDLE
        NktHücre___.HorizontalAlignment = Element.ALIGN_CENTER
        NktHücre___.BorderWidth = 0.2
        NktHücre___.MinimumHeight = 41
        table_2_.AddCell(NktHücre___)
        ' TAHAKKUK EDEN shows BorcToplam, KESİNTİ TOPLAMI shows BorcToplam − PersonelGideriToplam,
        ' and NET TUTAR and PERSONEL GİDERLERİ both show PersonelGideriToplam. For example, with
        ' 10000 and 8000 the four cells read 10000, 2000, 8000 and 8000, formatted with two
        ' decimals.
        Gelen = FormatNumber(BorcToplam)
        NktHücre___ = New PdfPCell(New Phrase(Gelen, HucreBaslıkStilKucuk))
        NktHücre___.VerticalAlignment = Element.ALIGN_MIDDLE
        NktHücre___.HorizontalAlignment = Element.ALIGN_CENTER
        NktHücre___.BorderWidth = 0.2
        NktHücre___.MinimumHeight = 41
        table_2_.AddCell(NktHücre___)
        Gelen = FormatNumber(BorcToplam - PersonelGideriToplam)
        NktHücre___ = New PdfPCell(New Phrase(Gelen, HucreBaslıkStilKucuk))
        NktHücre___.VerticalAlignment = Element.ALIGN_MIDDLE
        NktHücre___.HorizontalAlignment = Element.ALIGN_CENTER
        NktHücre___.BorderWidth = 0.2
        NktHücre___.MinimumHeight = 41
        table_2_.AddCell(NktHücre___)
        Gelen = FormatNumber(PersonelGideriToplam)
        NktHücre___ = New PdfPCell(New Phrase(Gelen, HucreBaslıkStilKucuk))
        NktHücre___.VerticalAlignment = Element.ALIGN_MIDDLE
        NktHücre___.HorizontalAlignment = Element.ALIGN_CENTER
        NktHücre___.BorderWidth = 0.2
        NktHücre___.MinimumHeight = 41
        table_2_.AddCell(NktHücre___)
        Gelen = FormatNumber(PersonelGideriToplam)
        NktHücre___ = New PdfPCell(New Phrase(Gelen, HucreBaslıkStilKucuk))
        NktHücre___.VerticalAlignment = Element.ALIGN_MIDDLE
        NktHücre___.HorizontalAlignment = Element.ALIGN_CENTER
        NktHücre___.BorderWidth = 0.2
        ' This cell asks for only 15 points, but its neighbours ask for 41, so the row is drawn at
        ' least 41 points high.
        NktHücre___.MinimumHeight = 15
        table_2_.AddCell(NktHücre___)
        Gelen = "..............." & vbNewLine & "Müd. Yrd"
        NktHücre___ = New PdfPCell(New Phrase(Gelen, HucreIcerikStilUfak))
        NktHücre___.VerticalAlignment = Element.ALIGN_MIDDLE
        NktHücre___.HorizontalAlignment = Element.ALIGN_CENTER
        NktHücre___.Border = 0
        NktHücre___.MinimumHeight = 15
        table_2_.AddCell(NktHücre___)
        kdoc.Add(table_2_)

        KolonSayisi = 5
        ' Notes block: five columns weighted 1,1,1,1,4 (sum 8), which gives about 69.4 points each
        ' for the first four and 277.5 for the notes column.
        Dim table_3 As New PdfPTable(KolonSayisi)
        table_3.TotalWidth = kdoc.PageSize.Width - kdoc.LeftMargin - kdoc.RightMargin
        table_3.SpacingBefore = 4
        table_3.LockedWidth = True
        Dim Genişlik_3(KolonSayisi - 1) As Integer
        For uz As Integer = 0 To KolonSayisi - 1
            If uz = KolonSayisi - 1 Then
                Genişlik_3(uz) = 4
            Else
                Genişlik_3(uz) = 1
            End If
        Next
        table_3.SetWidths(Genişlik_3)

        ' The first row pairs "Tetkik eden", spanning columns 0–3, with the notes heading in
        ' column 4. The next row places Memur, Şef and the two-wide Müdür Yrd. in columns 0–3.
        Gelen = "Tetkik eden"
        Dim NktHücre__0 As New PdfPCell(New Phrase(Gelen, HucreIcerikStilUfak))
        NktHücre__0.VerticalAlignment = Element.ALIGN_MIDDLE
        NktHücre__0.HorizontalAlignment = Element.ALIGN_CENTER
        NktHücre__0.BorderWidth = 0.2
        NktHücre__0.Colspan = 4
        NktHücre__0.MinimumHeight = 15
        NktHücre__0.BackgroundColor = iTextSharp.text.BaseColor.CYAN
        table_3.AddCell(NktHücre__0)
        Gelen = "Adres Açıklama ve Ekler"
        NktHücre__0 = New PdfPCell(New Phrase(Gelen, HucreIcerikStilUfak))
        NktHücre__0.VerticalAlignment = Element.ALIGN_MIDDLE
        NktHücre__0.HorizontalAlignment = Element.ALIGN_CENTER
        NktHücre__0.BorderWidth = 0.2
        NktHücre__0.MinimumHeight = 15
        NktHücre__0.BackgroundColor = iTextSharp.text.BaseColor.CYAN
        table_3.AddCell(NktHücre__0)
        Gelen = "Memur"
        NktHücre__0 = New PdfPCell(New Phrase(Gelen, HucreIcerikStilUfak))
        NktHücre__0.VerticalAlignment = Element.ALIGN_MIDDLE
        NktHücre__0.HorizontalAlignment = Element.ALIGN_CENTER
        NktHücre__0.BorderWidth = 0.2
        NktHücre__0.MinimumHeight = 15
        NktHücre__0.BackgroundColor = iTextSharp.text.BaseColor.CYAN
        table_3.AddCell(NktHücre__0)
        Gelen = "Şef"
        NktHücre__0 = New PdfPCell(New Phrase(Gelen, HucreIcerikStilUfak))
        NktHücre__0.VerticalAlignment = Element.ALIGN_MIDDLE
        NktHücre__0.HorizontalAlignment = Element.ALIGN_CENTER
        NktHücre__0.BorderWidth = 0.2
        NktHücre__0.MinimumHeight = 15
        NktHücre__0.BackgroundColor = iTextSharp.text.BaseColor.CYAN
        table_3.AddCell(NktHücre__0)
        Gelen = "Müdür Yrd."
        NktHücre__0 = New PdfPCell(New Phrase(Gelen, HucreIcerikStilUfak))
        NktHücre__0.VerticalAlignment = Element.ALIGN_MIDDLE
        NktHücre__0.HorizontalAlignment = Element.ALIGN_CENTER
        NktHücre__0.BorderWidth = 0.2
        NktHücre__0.MinimumHeight = 15
        NktHücre__0.Colspan = 2
        NktHücre__0.BackgroundColor = iTextSharp.text.BaseColor.CYAN
        table_3.AddCell(NktHücre__0)
        ' The notes text names the unit and the payroll period as PuantajAyı-PuantajYılı, then
        ' lists four attachments separated by blank lines.
        Gelen = OkulAdı & " " & PuantajAyı & "-" & PuantajYılı & " ayı SGK'lı Çalışan öğretmen Ücret Ödemeleri"
        Gelen = Gelen & vbNewLine & vbNewLine & "  EKLER: "
        Gelen = Gelen & vbNewLine & vbNewLine & "      1) Banka listesi"
        Gelen = Gelen & vbNewLine & vbNewLine & "      2) Bordro"
        Gelen = Gelen & vbNewLine & vbNewLine & "      3) Puantaj Çizelgesi"
        Gelen = Gelen & vbNewLine & vbNewLine & "      4) SGK Bildirgesi"
        NktHücre__0 = New PdfPCell(New Phrase(Gelen, HucreIcerikStilUfak))
        NktHücre__0.VerticalAlignment = Element.ALIGN_MIDDLE
        NktHücre__0.HorizontalAlignment = Element.ALIGN_LEFT
        NktHücre__0.BorderWidth = 0.2
        NktHücre__0.MinimumHeight = 15
        ' Spanning five rows keeps column 4 filled for rows 2–6 of this table. Columns 0–3 of
        ' those rows get, in order: the three signature blanks, "Ödemeye Esas Belgenin", the four
        ' document headings, and the four blanks. Every row then reaches five columns.
        NktHücre__0.Rowspan = 5
        table_3.AddCell(NktHücre__0)
        ' Three blank 55-point cells, the third spanning two columns, give signing space under
        ' Memur, Şef and Müdür Yrd.
        For jk As Integer = 1 To 3
            Gelen = ""
            NktHücre__0 = New PdfPCell(New Phrase(Gelen, HucreIcerikStilUfak))
            NktHücre__0.VerticalAlignment = Element.ALIGN_MIDDLE
            NktHücre__0.HorizontalAlignment = Element.ALIGN_CENTER
            NktHücre__0.BorderWidth = 0.2
            NktHücre__0.MinimumHeight = 55
            If jk = 3 Then NktHücre__0.Colspan = 2
            table_3.AddCell(NktHücre__0)
        Next
        Gelen = "Ödemeye Esas Belgenin"
        NktHücre__0 = New PdfPCell(New Phrase(Gelen, HucreIcerikStilUfak))
        NktHücre__0.VerticalAlignment = Element.ALIGN_MIDDLE
        NktHücre__0.HorizontalAlignment = Element.ALIGN_CENTER
        NktHücre__0.BorderWidth = 0.2
        NktHücre__0.Colspan = 4
        NktHücre__0.MinimumHeight = 15
        NktHücre__0.BackgroundColor = iTextSharp.text.BaseColor.CYAN
        table_3.AddCell(NktHücre__0)
        Gelen = "Türü"
        NktHücre__0 = New PdfPCell(New Phrase(Gelen, HucreIcerikStilUfak))
        NktHücre__0.VerticalAlignment = Element.ALIGN_MIDDLE
        NktHücre__0.HorizontalAlignment = Element.ALIGN_CENTER
        NktHücre__0.BorderWidth = 0.2
        NktHücre__0.MinimumHeight = 15
        NktHücre__0.BackgroundColor = iTextSharp.text.BaseColor.CYAN
        table_3.AddCell(NktHücre__0)
        Gelen = "Tarihi"
        NktHücre__0 = New PdfPCell(New Phrase(Gelen, HucreIcerikStilUfak))
        NktHücre__0.VerticalAlignment = Element.ALIGN_MIDDLE
        NktHücre__0.HorizontalAlignment = Element.ALIGN_CENTER
        NktHücre__0.BorderWidth = 0.2
        NktHücre__0.MinimumHeight = 15
        NktHücre__0.BackgroundColor = iTextSharp.text.BaseColor.CYAN
        table_3.AddCell(NktHücre__0)
        Gelen = "Nosu"
        NktHücre__0 = New PdfPCell(New Phrase(Gelen, HucreIcerikStilUfak))
        NktHücre__0.VerticalAlignment = Element.ALIGN_MIDDLE
        NktHücre__0.HorizontalAlignment = Element.ALIGN_CENTER
        NktHücre__0.BorderWidth = 0.2
        NktHücre__0.MinimumHeight = 15
        NktHücre__0.BackgroundColor = iTextSharp.text.BaseColor.CYAN
        table_3.AddCell(NktHücre__0)
        Gelen = "Tutarı"
        NktHücre__0 = New PdfPCell(New Phrase(Gelen, HucreIcerikStilUfak))
        NktHücre__0.VerticalAlignment = Element.ALIGN_MIDDLE
        NktHücre__0.HorizontalAlignment = Element.ALIGN_CENTER
        NktHücre__0.BorderWidth = 0.2
        NktHücre__0.MinimumHeight = 15
        NktHücre__0.BackgroundColor = iTextSharp.text.BaseColor.CYAN
        table_3.AddCell(NktHücre__0)
        ' Four blank 25-point cells under Türü, Tarihi, Nosu and Tutarı complete the last row next
        ' to the spanned notes cell.
        For jk As Integer = 1 To 4
            Gelen = ""
            NktHücre__0 = New PdfPCell(New Phrase(Gelen, HucreIcerikStilUfak))
            NktHücre__0.VerticalAlignment = Element.ALIGN_MIDDLE
            NktHücre__0.HorizontalAlignment = Element.ALIGN_CENTER
            NktHücre__0.BorderWidth = 0.2
            NktHücre__0.MinimumHeight = 25
            table_3.AddCell(NktHücre__0)
        Next
        kdoc.Add(table_3)

        KolonSayisi = 4
        ' No SetWidths call is made, so the four columns share 555 points equally at 138.75 each.
        ' The 75-point cells leave room for stamps and signatures, and the approval cell prints
        ' OnayAdSoyad and OnayÜnvan under the date line.
        Dim table_4 As New PdfPTable(KolonSayisi)
        table_4.TotalWidth = kdoc.PageSize.Width - kdoc.LeftMargin - kdoc.RightMargin
        table_4.SpacingBefore = 4
        table_4.LockedWidth = True
        Gelen = ""
        Dim NktHücre_0 As New PdfPCell(New Phrase(Gelen, HucreIcerikStilUfak))
        NktHücre_0.VerticalAlignment = Element.ALIGN_MIDDLE
        NktHücre_0.HorizontalAlignment = Element.ALIGN_CENTER
        NktHücre_0.BorderWidth = 0.2
        NktHücre_0.MinimumHeight = 75
        table_4.AddCell(NktHücre_0)
        Gelen = "UYGUNDUR" & vbNewLine & "...../...../20....." & vbNewLine & "Harcama Yetkilisi" & vbNewLine & OnayAdSoyad & vbNewLine & OnayÜnvan
        NktHücre_0 = New PdfPCell(New Phrase(Gelen, HucreIcerikStilUfak))
        NktHücre_0.VerticalAlignment = Element.ALIGN_MIDDLE
        NktHücre_0.HorizontalAlignment = Element.ALIGN_CENTER
        NktHücre_0.BorderWidth = 0.2
        NktHücre_0.MinimumHeight = 75
        table_4.AddCell(NktHücre_0)
        Gelen = "ÖDEYİNİZ / MAHSUP EDİNİZ" & vbNewLine & vbNewLine & vbNewLine
        NktHücre_0 = New PdfPCell(New Phrase(Gelen, HucreIcerikStilUfak))
        NktHücre_0.VerticalAlignment = Element.ALIGN_MIDDLE
        NktHücre_0.HorizontalAlignment = Element.ALIGN_CENTER
        NktHücre_0.BorderWidth = 0.2
        NktHücre_0.MinimumHeight = 75
        table_4.AddCell(NktHücre_0)
        Gelen = "ÖDEYİNİZ / MAHSUP EDİNİZ" & vbNewLine & "...../...../20....." & vbNewLine & "Muhasebe Yetkilisi" & vbNewLine & vbNewLine
        NktHücre_0 = New PdfPCell(New Phrase(Gelen, HucreIcerikStilUfak))
        NktHücre_0.VerticalAlignment = Element.ALIGN_MIDDLE
        NktHücre_0.HorizontalAlignment = Element.ALIGN_CENTER
        NktHücre_0.BorderWidth = 0.2
        NktHücre_0.MinimumHeight = 75
        table_4.AddCell(NktHücre_0)
        kdoc.Add(table_4)

        ' Closing writes out the finished PDF. This must happen before the PdfReader below parses
        ' Dosya or the viewer opens it.
        kdoc.Close()

        ' A DemoBoolean of False takes the stamping path. A value of True skips it and opens the
        ' generated file directly.
        If DemoBoolean = False Then
            Dim pdfReader As PdfReader = Nothing
            Dim pdfStamper As PdfStamper = Nothing
            Dim image As iTextSharp.text.Image = Nothing
            Dim cb As PdfContentByte = Nothing
            Dim rect As iTextSharp.text.Rectangle = Nothing
            Dim totalPages As Integer

            Dim x, Y As Single
            Dim fileName As String
            Dim newFile As String
            totalPages = 0

            ' Both the image and the stamped output have fixed names in the application folder.
            ' FileMode.Create overwrites the output on each run, unlike the numbered names chosen
            ' for Dosya.
            fileName = Application.StartupPath & "\img.jpg"

            newFile = Application.StartupPath & "\puantajdemorapor.pdf"

            pdfReader = New PdfReader(Dosya)

            ' Page 1's size, with rotation applied, is the frame used to centre the image. That
            ' one position is reused on every page.
            rect = pdfReader.GetPageSizeWithRotation(1)

            Dim demoAkışı As New FileStream(newFile, FileMode.Create)
            ' The stamper copies the reader's pages into demoAkışı. Additions made through its
            ' under-content layers appear in that copy, not in Dosya.
            pdfStamper = New PdfStamper(pdfReader, demoAkışı)

            ' The image is checked only after the stamper exists. When it is missing, the user
            ' sees the message, no viewer is launched, and the generated file is deleted.
            Bul = File.Exists(fileName)
            If Bul = False Then
                MsgBox("Programı DEMO olarak çalıştırdığınız için raporlar bölümünü kullanamazsınız.", MsgBoxStyle.Critical, "UYARI")
                demoAkışı.Close() ' the stamper is left unclosed, as closing it would write an unstamped copy
                pdfReader.Close()
                File.Delete(Dosya)
            Else

                image = iTextSharp.text.Image.GetInstance(fileName)

                ' An image larger than the page in either direction is scaled to fit, keeping its
                ' aspect ratio, and then centred. For example, 1000×500 on a 595×842 page scales
                ' by 0.595 to 595×297.5, giving x = 0 and y = (842 − 297.5) / 2 = 272.25. A
                ' 300×200 image stays as it is at x = 147.5, y = 321.
                If image.Width > rect.Width OrElse image.Height > rect.Height Then
                    image.ScaleToFit(rect.Width, rect.Height)
                    x = (rect.Width - image.ScaledWidth) / 2
                    Y = (rect.Height - image.ScaledHeight) / 2
                Else
                    x = (rect.Width - image.Width) / 2
                    Y = (rect.Height - image.Height) / 2
                End If
                image.SetAbsolutePosition(x, Y)

                totalPages = pdfReader.NumberOfPages
                For i As Integer = 1 To totalPages
                    ' Under-content is drawn beneath the existing page content, so the tables and
                    ' text stay on top of the image on every page from 1 to NumberOfPages.
                    cb = pdfStamper.GetUnderContent(i)
                    cb.AddImage(image)
                Next

                ' Closing the stamper writes the stamped copy. The reader is closed afterwards,
                ' which releases Dosya so the delete below can succeed.
                pdfStamper.Close()
                demoAkışı.Close() ' this iTextSharp port leaves the output stream open
                pdfReader.Close()
                ' After the delete, only the stamped copy remains, and it is handed to the
                ' system's default PDF handler.
                Bul = File.Exists(Dosya)
                If Bul = True Then
                    File.Delete(Dosya)
                End If
                Process.Start(newFile)
            End If

        Else
            ' On this path the file just written at Dosya is opened unchanged with the default PDF
            ' handler.
            Process.Start(Dosya)
        End If
    End Sub

End Class
