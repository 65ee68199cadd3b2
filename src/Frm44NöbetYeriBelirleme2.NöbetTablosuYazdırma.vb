' Builds printable duty-roster PDFs with iTextSharp from the form's grids. The single-table path
' turns GridNöbetTablosu into a landscape page, and the all-weeks path stacks week tables on
' portrait pages. Both paths pick a free file name in the startup folder, write a header, body and
' a footer with database notes, and then open the result. When PtjModul.DemoBoolean is False,
' img.jpg is stamped under every page into a second file and the first file is deleted. The helper
' functions read GridNöbetYerleri and GridNöbetciMüdYrd to build the multi-line cell text shown in
' the tables.
Imports System.IO
Imports System.Data.OleDb
Imports iTextSharp
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports iTextSharp.text.html
Imports iTextSharp.text.xml
Imports iTextSharp.text.rtf
Partial Public Class Frm44NöbetYeriBelirleme2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Document and fonts shared by YazdirTümHaftalar; it creates all of them before adding the
    ''' header. YazdirTekTablo declares locals with the same names, which hide these fields inside
    ''' that method.
    ''' </summary>
    Dim raporum As iTextSharp.text.Document
    Dim tahoma As BaseFont
    Dim font16b As iTextSharp.text.Font
    Dim font14b As iTextSharp.text.Font
    Dim font10b As iTextSharp.text.Font
    Dim font8 As iTextSharp.text.Font
    Dim font8b As iTextSharp.text.Font
    Dim fontN As iTextSharp.text.Font
    Dim fontB As iTextSharp.text.Font

#Region "TEK TABLO"

    ''' <summary>
    ''' Returns, as an Object holding a string, every duty holder for one place on one day, joined
    ''' by CRLF. It looks in the column (from index 3 on) whose header equals xNbtGünü and in rows
    ''' from index 1 on whose cell 2 equals xNbtYeri. Two matching rows holding X and Y give "X"
    ''' &amp; vbCrLf &amp; "Y". It returns an empty string when nothing matches.
    ''' </summary>
    Function TekTabloyaNöbetciAl(xNbtYeri As String, xNbtGünü As String)
        TekTabloyaNöbetciAl = ""
        With Me.GridNöbetYerleri
            ' Headers are compared as exact strings, so a day name with other case or spacing
            ' matches no column.
            For kolon As Integer = 3 To .ColumnCount - 1
                If .Columns.Item(kolon).HeaderText = xNbtGünü Then
                    For satır As Integer = 1 To .Rows.Count - 1
                        If .Rows(satır).Cells(2).Value = xNbtYeri Then
                            If TekTabloyaNöbetciAl = "" Then
                                TekTabloyaNöbetciAl = .Rows(satır).Cells(kolon).Value
                            Else
                                TekTabloyaNöbetciAl = TekTabloyaNöbetciAl & vbCrLf & .Rows(satır).Cells(kolon).Value
                            End If
                        End If
                    Next
                End If
            Next
        End With
    End Function

    ''' <summary>
    ''' Fills the last row of GridNöbetTablosu, from column 2 onward, with the duty text for each
    ''' column's day header. The grid must therefore already have its final row before this runs.
    ''' </summary>
    Sub TekNöbetTablosuMüdYrdAl()
        With Me.GridNöbetTablosu
            For kolon As Integer = 2 To .ColumnCount - 1
                Dim GünüAd = .Columns.Item(kolon).HeaderText
                .Rows(.Rows.Count - 1).Cells(kolon).Value = TekTabloyaMüdYrdAl(GünüAd)
            Next
        End With
    End Sub

    ''' <summary>
    ''' Joins the entries for one day from GridNöbetciMüdYrd, starting at row 0. Cell 2 holds the
    ''' day, cell 3 the name, and cell 1 is appended in parentheses. Two rows (cell1 A, cell3 X) and
    ''' (cell1 B, cell3 Y) give "X (A)" &amp; vbCrLf &amp; "Y (B)".
    ''' </summary>
    Function TekTabloyaMüdYrdAl(xNbtGünü As String)
        TekTabloyaMüdYrdAl = ""
        With Me.GridNöbetciMüdYrd
            For nt = 0 To .Rows.Count - 1
                If .Rows(nt).Cells(2).Value = xNbtGünü Then
                    ' Concatenating with "" turns a Nothing or DBNull name into an empty string,
                    ' so such rows are skipped instead of adding an empty line.
                    If .Rows(nt).Cells(3).Value & "" <> "" Then
                        ' Adds nothing when the whole accumulated text equals this row's bare
                        ' name.
                        If TekTabloyaMüdYrdAl = .Rows(nt).Cells(3).Value Then
                        ElseIf TekTabloyaMüdYrdAl = "" Then
                            TekTabloyaMüdYrdAl = .Rows(nt).Cells(3).Value & " (" & .Rows(nt).Cells(1).Value & ")"
                        Else
                            TekTabloyaMüdYrdAl = TekTabloyaMüdYrdAl & vbCrLf & .Rows(nt).Cells(3).Value & " (" & .Rows(nt).Cells(1).Value & ")"
                        End If

                    End If

                End If
            Next
        End With
    End Function

    ''' <summary>
    ''' Prints GridNöbetTablosu as one landscape A4 table. xSatırYüksekligi sets the minimum body
    ''' row height in points, and xFontSize sets the body font; the first column uses one point
    ''' more. When xHaftaSonu is True, the last two grid columns are left out.
    ''' </summary>
    Sub YazdirTekTablo(xSatırYüksekligi As Integer, xFontSize As Integer, xHaftaSonu As Boolean)
        Dim sonEk As Integer = 0
        Dim raporDosya As String = "nöbettablosu"
        Dim EVET As Boolean
        Dim KACINCIREKOR As Integer = 10
' Retry target. Each failure to clear an existing file moves on to the next numbered name, e.g.
' nöbettablosu0.pdf, then nöbettablosu1.pdf.
TekrarDene:
        ''PROGRAM BAŞLANGIYORDA AÇIK PDF VARSA HATA ÜRETTİĞİNDEN BENZER DOSYA ADI KULANIYORUM
            KACINCIREKOR = 10
ÇIK:    ''------------------------AÇIK EKRANLAR VARSA KAPAT BAŞLA -----------------------
            Dim RaporAdı As String = Application.StartupPath & "\" & raporDosya & sonEk & ".pdf"
            'PROGRAM BAŞLANGIYORDA AÇIK PDF VARSA HATA ÜRETTİĞİNDEN AŞAĞIDAKİ KOD BLUĞUNU AKTİF YAPTIM !!!
            Try
                ' An existing file is opened through the shell, that process is killed, and the
                ' file is deleted. Any exception here, including a locked file, jumps back with a
                ' higher suffix, so the writer below only gets a name that is absent or was just
                ' removed.
                EVET = File.Exists(RaporAdı)
                If EVET = True Then
                    Dim ilkpdf = Process.Start(RaporAdı)
                    ilkpdf.Kill()
                    File.Delete(RaporAdı)
                End If
            Catch ex As Exception
                sonEk += 1
                GoTo TekrarDene
            End Try

            Dim satırsayi As Integer = 0
            ' Loads il, ilçe, OkulAdı and OnayAdSoyad, which the header and signature cells use
            ' below.
            PtjModul.SabitlerBilgiAl()
            Dim sonsatır As Integer = GridNöbetTablosu.Rows.Count - 1
            Dim sonsütün As Integer = GridNöbetTablosu.ColumnCount - 1
            ' Grid column 0 is never printed, because the loops run from 1 to sonsütün. With 9
            ' grid columns this prints columns 1–8, or columns 1–6 when weekends are excluded.
            If xHaftaSonu = True Then sonsütün = GridNöbetTablosu.ColumnCount - 3

            Dim Rapor As New iTextSharp.text.Document(PageSize.A4.Rotate, 20, 20, 20, 20)
            ' The writer must be attached before Open. OpenOrCreate starts from an empty file
            ' here, because any old file was deleted above.
            Dim RDWriter As PdfWriter = PdfWriter.GetInstance(Rapor, New FileStream(RaporAdı.ToString, FileMode.OpenOrCreate)) 'EKRAN ÇIKTISI İÇİN

            ' Header layout with four columns. "Kurum" and the institution span three rows, so the
            ' start date, end date and week count pairs fill the two right columns one row each.
            Dim table As New pdf.PdfPTable(4) ' BAŞLIK OLUŞTURMA
            table.SpacingAfter = 4
            table.TotalWidth = Rapor.PageSize.Width - Rapor.LeftMargin - Rapor.RightMargin
            table.LockedWidth = True
            ' Relative widths 2:16:3:5 out of 26. The institution text gets 16/26 of the usable
            ' width.
            Dim widths = New Single() {2, 16, 3, 5}
            table.SetWidths(widths)
            Dim satırYükseklik As Double = xSatırYüksekligi
            Dim FontSize As Double = xFontSize
            Dim SayfadakiSatırSayısı As Integer = ((Rapor.PageSize.Height - Rapor.TopMargin - Rapor.BottomMargin) / satırYükseklik)
            Dim tahoma As BaseFont = BaseFont.CreateFont("C:\windows\fonts\tahoma.ttf", BaseFont.IDENTITY_H, BaseFont.EMBEDDED)
            Dim font16b As New iTextSharp.text.Font(tahoma, 16, iTextSharp.text.Font.BOLD)
            Dim font14b As New iTextSharp.text.Font(tahoma, 14, iTextSharp.text.Font.BOLD)
            Dim font10b As New iTextSharp.text.Font(tahoma, 10, iTextSharp.text.Font.NORMAL)
            Dim font10c As New iTextSharp.text.Font(tahoma, 10, iTextSharp.text.Font.BOLD)
            Dim font8 As New iTextSharp.text.Font(tahoma, FontSize, iTextSharp.text.Font.NORMAL)
            Dim font8b As New iTextSharp.text.Font(tahoma, FontSize + 1, iTextSharp.text.Font.BOLD)
            Dim aciklama As String = ""
            Dim n As Integer = 1

            Dim c17 As PdfPCell = New PdfPCell(New Phrase("N Ö B E T Ç İ   Ö Ğ R E T M E N L E R   T A B L O S U", font16b))
            c17.VerticalAlignment = Element.ALIGN_MIDDLE
            c17.HorizontalAlignment = Element.ALIGN_CENTER
            c17.Colspan = 4
            c17.MinimumHeight = 40
            c17.Border = PdfPCell.NO_BORDER
            table.AddCell(c17)

            c17 = New PdfPCell(New Phrase("Kurum: ", font10b))
            c17.VerticalAlignment = Element.ALIGN_MIDDLE
            c17.Border = PdfPCell.NO_BORDER
            c17.Rowspan = 3
            table.AddCell(c17)

            c17 = New PdfPCell(New Phrase(il & " / " & ilçe & " / " & OkulAdı, font10c))
            c17.VerticalAlignment = Element.ALIGN_MIDDLE
            c17.Border = PdfPCell.NO_BORDER
            c17.Rowspan = 3
            table.AddCell(c17)

            c17 = New PdfPCell(New Phrase("Başlama Tarihi: ", font10b))
            c17.VerticalAlignment = Element.ALIGN_MIDDLE
            c17.Border = PdfPCell.NO_BORDER
            table.AddCell(c17)

            c17 = New PdfPCell(New Phrase(DTbaşTarih.Value.ToLongDateString, font10c))
            c17.VerticalAlignment = Element.ALIGN_MIDDLE
            c17.Border = PdfPCell.NO_BORDER
            table.AddCell(c17)

            c17 = New PdfPCell(New Phrase("Bitiş Tarihi: ", font10b))
            c17.VerticalAlignment = Element.ALIGN_MIDDLE
            c17.Border = PdfPCell.NO_BORDER
            table.AddCell(c17)

            c17 = New PdfPCell(New Phrase(DTsonTarih.Value.ToLongDateString, font10c))
            c17.VerticalAlignment = Element.ALIGN_MIDDLE
            c17.Border = PdfPCell.NO_BORDER
            table.AddCell(c17)

            c17 = New PdfPCell(New Phrase("Hafta Sayısı: ", font10b))
            c17.VerticalAlignment = Element.ALIGN_MIDDLE
            c17.Border = PdfPCell.NO_BORDER
            table.AddCell(c17)

            c17 = New PdfPCell(New Phrase(LBLhaftaSayısı.Text, font10c))
            c17.VerticalAlignment = Element.ALIGN_MIDDLE
            c17.Border = PdfPCell.NO_BORDER
            table.AddCell(c17)

            ' Open must come before the first Add; content added to a closed iTextSharp document
            ' raises an error.
            If Rapor.IsOpen = False Then Rapor.Open()
            Rapor.Add(table)

            ' Column headers are a separate table from the body, but both use sonsütün columns and
            ' the same widths array, so they line up on the page.
            Dim sTable As New pdf.PdfPTable(sonsütün) ' BAŞLIK OLUŞTURMA
            sTable.WidthPercentage = 100
            'SATIR ARASI BOŞLUK
            sTable.SpacingAfter = 1
            sTable.TotalWidth = Rapor.PageSize.Width - Rapor.LeftMargin - Rapor.RightMargin
            sTable.LockedWidth = True
            ' The first printed column is weighted 5 and every other column 4. With 8 columns the
            ' total is 33, so the first column takes 5/33 of the width.
            Dim genişlik(sonsütün - 1) As Integer
            For j = 0 To sonsütün - 1
                If j = 0 Then
                    genişlik(j) = 5
                Else
                    genişlik(j) = 4
                End If
            Next
            sTable.SetWidths(genişlik)
            Dim bilgi As String = ""
            Dim tür As String = ""
            With GridNöbetTablosu
                For sütn = 1 To sonsütün
                    bilgi = .Columns.Item(sütn).HeaderText & ""
                    c17 = New PdfPCell(New Phrase(bilgi.ToString, font8b))
                    c17.HorizontalAlignment = Element.ALIGN_CENTER
                    c17.VerticalAlignment = Element.ALIGN_MIDDLE
                    c17.MinimumHeight = 30
                    c17.BorderWidth = 0.2
                    sTable.AddCell(c17)
                    KACINCIREKOR = 20
                Next
            End With
            Rapor.Add(sTable)

            Dim sRow As Integer = 1
            Dim sTableS As New pdf.PdfPTable(sonsütün)
            sTableS.TotalWidth = Rapor.PageSize.Width - Rapor.LeftMargin - Rapor.RightMargin
            sTableS.LockedWidth = True
            sTableS.SpacingAfter = 1
            sTableS.SetWidths(genişlik)

            With GridNöbetTablosu
                ' Every grid row is printed, including the last row that TekNöbetTablosuMüdYrdAl
                ' fills.
                For satır As Integer = 0 To .Rows.Count - 1
                    For sütn = 1 To sonsütün
                        bilgi = .Rows(satır).Cells(sütn).Value & ""
                        ' Printed column 1 is bold and left-aligned as the row label. The other
                        ' columns are centered in the normal body font.
                        If sütn = 1 Then
                            c17 = New PdfPCell(New Phrase(bilgi.ToString, font8b))
                            c17.HorizontalAlignment = Element.ALIGN_LEFT
                        Else
                            c17 = New PdfPCell(New Phrase(bilgi.ToString, font8))
                            c17.HorizontalAlignment = Element.ALIGN_CENTER
                        End If
                        c17.MinimumHeight = satırYükseklik
                        c17.VerticalAlignment = Element.ALIGN_MIDDLE
                        c17.BorderWidth = 0.2
                        sTableS.AddCell(c17)
                    Next
                Next
            End With

            Rapor.Add(sTableS)


            '-------------------------
            Dim table2 As New pdf.PdfPTable(2)
            table2.HorizontalAlignment = Element.ALIGN_LEFT
            table2.WidthPercentage = 100
            table2.SpacingBefore = 10
            table2.SpacingAfter = 10
            table2.TotalWidth = Rapor.PageSize.Width - Rapor.LeftMargin - Rapor.RightMargin
            table2.LockedWidth = True
            Dim widths2 = New Single() {12, 3}
            table2.SetWidths(widths2)
            Dim aciklama2 As String = "AÇIKLAMALAR"
            c17 = New PdfPCell(New Phrase(aciklama2, font10c))
            c17.MinimumHeight = 10
            c17.HorizontalAlignment = Element.ALIGN_LEFT
            c17.VerticalAlignment = Element.ALIGN_MIDDLE
            c17.Border = PdfPCell.NO_BORDER
            c17.Colspan = 2
            table2.AddCell(c17)
            aciklama2 = NöbetAciklamaAl()
            c17 = New PdfPCell(New Phrase(aciklama2, font8))
            c17.MinimumHeight = 10
            c17.HorizontalAlignment = Element.ALIGN_LEFT
            c17.VerticalAlignment = Element.ALIGN_MIDDLE
            c17.Border = PdfPCell.NO_BORDER
            table2.AddCell(c17)
            ' Leaves the date blank to be written by hand, followed by the approver name from
            ' SabitlerBilgiAl and the title.
            c17 = New PdfPCell(New Phrase("....../....../20......" & vbNewLine & OnayAdSoyad & vbNewLine & "Okul Müdürü", font8b))
            c17.MinimumHeight = 12
            c17.HorizontalAlignment = Element.ALIGN_CENTER
            c17.VerticalAlignment = Element.ALIGN_MIDDLE
            c17.Border = PdfPCell.NO_BORDER
            table2.AddCell(c17)
            Rapor.Add(table2)
            ' Close finishes the PDF on disk. PdfReader below needs the finished file.
            Rapor.Close()
            '-------------------------------

            If PtjModul.DemoBoolean = False Then

                'RAPORU AL VE ALTINA IMG EKLE
                Dim NormalPdfFile As PdfReader = Nothing
                ' Stamping path. It reads the finished report, draws img.jpg under the content of
                ' every page and writes puantajdemorapor.pdf.
                Dim stamper As PdfStamper = Nothing
                Dim image As iTextSharp.text.Image = Nothing
                Dim cb As PdfContentByte = Nothing
                Dim Sayfa As iTextSharp.text.Rectangle = Nothing
                Dim SayfaSayisi As Integer = 0 'Sayfa sayisi saklanacak
                Dim xpos As Single
                Dim ypos As Single

                Dim EkMetinDosyaAdresi As String = Application.StartupPath & "\img.jpg"
                Dim RaporAdıDemo As String = Application.StartupPath & "\puantajdemorapor.pdf"
                NormalPdfFile = New PdfReader(RaporAdı)
                ' Page 1 size with rotation applied, so for this landscape report the width is the
                ' long side, 842 x 595 points.
                Sayfa = NormalPdfFile.GetPageSizeWithRotation(1)
                Dim demoAkışı As New FileStream(RaporAdıDemo, FileMode.Create)
                stamper = New PdfStamper(NormalPdfFile, demoAkışı)

                Dim DosyaVarMI = File.Exists(EkMetinDosyaAdresi)
                ' Without img.jpg, the user gets the message, the plain report is deleted and no
                ' file is opened.
                If DosyaVarMI = False Then
                    MsgBox("Programı DEMO olarak çalıştırdığınız için raporlar bölümünü kullanamazsınız.", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "UYARI")
                    File.Delete(RaporAdı)
                    Exit Sub
                End If

                image = iTextSharp.text.Image.GetInstance(EkMetinDosyaAdresi)
                ' An image larger than the page is scaled down to fit; a smaller one keeps its
                ' size. In both cases it is centered. A 400 x 300 image on 842 x 595 is placed at
                ' (221, 147.5).
                If image.Width > Sayfa.Width OrElse image.Height > Sayfa.Height Then
                    image.ScaleToFit(Sayfa.Width, Sayfa.Height)
                    xpos = (Sayfa.Width - image.ScaledWidth) / 2
                    ypos = (Sayfa.Height - image.ScaledHeight) / 2
                Else
                    xpos = (Sayfa.Width - image.Width) / 2
                    ypos = (Sayfa.Height - image.Height) / 2
                End If
                image.SetAbsolutePosition(xpos, ypos)
                SayfaSayisi = NormalPdfFile.NumberOfPages
                For i As Integer = 1 To SayfaSayisi
                    ' Under-content puts the image behind the table text on each page instead of
                    ' covering it.
                    cb = stamper.GetUnderContent(i)
                    cb.AddImage(image)
                Next
                stamper.Close()
                demoAkışı.Close() ' this iTextSharp port leaves the output stream open
                NormalPdfFile.Close()


                ' Only the stamped copy is kept and opened.
                EVET = File.Exists(RaporAdı)
                If EVET = True Then File.Delete(RaporAdı)
                Dim kitapsayfasınıpdfocr = Process.Start(RaporAdıDemo)

            Else
                ' Opens the unstamped report in the default PDF viewer.
                Process.Start(RaporAdı)
            End If

        KACINCIREKOR = 100
    End Sub

    ''' <summary>
    ''' Builds the footer notes from table nöbetaçıklama. Each row adds a new line, then the sıra
    ''' value, ") " and the v1 value. Two rows give vbNewLine &amp; "1) a" &amp; vbNewLine &amp; "2)
    ''' b", so the text starts with a line break. It returns an empty string for an empty table.
    ''' </summary>
    Function NöbetAciklamaAl() As String
        NöbetAciklamaAl = ""
        Dim aciklama As String = ""

            ' Reuses the shared PtjModul.rs and sets it to Nothing at the end. A caller must not
            ' expect a recordset it opened in that field to survive this call.
            PtjModul.rs = New ADODB.Recordset
            Dim sorgu As String = "Select * from nöbetaçıklama"
            PtjModul.rs.Open(sorgu, PtjModul.conn, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)
            ' An empty recordset is at EOF right away, so nothing is read.
            If PtjModul.rs.EOF And PtjModul.rs.EOF Then
            Else
                PtjModul.rs.MoveFirst()
                Do While Not PtjModul.rs.EOF
                    aciklama = aciklama & vbNewLine & PtjModul.rs.Fields("sıra").Value & ") " & PtjModul.rs.Fields("v1").Value & ""
                    PtjModul.rs.MoveNext()
                Loop
            End If
            PtjModul.rs.Close()
            PtjModul.rs = Nothing
        NöbetAciklamaAl = aciklama
    End Function

#End Region
#Region "TÜM HAFTALAR"

    ''' <summary>
    ''' Print button for all weeks; all the work is in YazdirTümHaftalar.
    ''' </summary>
    Private Sub BtnYazdırTümHaftalar_Click(sender As Object, e As EventArgs) Handles BtnYazdırTümHaftalar.Click
        YazdirTümHaftalar()
    End Sub

    ''' <summary>
    ''' Prints every enabled week on portrait A4 using the shared document and font fields. The
    ''' header holds only the title and the institution, and the footer holds the notes and the
    ''' signature. File naming, stamping and opening follow the same steps as YazdirTekTablo.
    ''' </summary>
    Sub YazdirTümHaftalar()

        Dim sonEk As Integer = 0
        Dim raporDosya As String = "nöbettablosu-tümhaftalar"
        Dim EVET As Boolean
        Dim KACINCIREKOR As Integer = 10
TekrarDene:
        ''PROGRAM BAŞLANGIYORDA AÇIK PDF VARSA HATA ÜRETTİĞİNDEN BENZER DOSYA ADI KULANIYORUM
        KACINCIREKOR = 10
        ÇIK:    ''------------------------AÇIK EKRANLAR VARSA KAPAT BAŞLA -----------------------
        ' Same retry scheme as the single table, with names nöbettablosu-tümhaftalar0.pdf, -1.pdf
        ' and so on.
        Dim RaporAdı As String = Application.StartupPath & "\" & raporDosya & sonEk & ".pdf"
        'PROGRAM BAŞLANGIYORDA AÇIK PDF VARSA HATA ÜRETTİĞİNDEN AŞAĞIDAKİ KOD BLUĞUNU AKTİF YAPTIM !!!
        Try

            EVET = File.Exists(RaporAdı)
            If EVET = True Then
                Dim ilkpdf = Process.Start(RaporAdı)
                ilkpdf.Kill()
                File.Delete(RaporAdı)
            End If

        Catch ex As Exception
            sonEk += 1
            GoTo TekrarDene
        End Try

        Dim satırsayi As Integer = 0
        PtjModul.SabitlerBilgiAl()


        raporum = New iTextSharp.text.Document(PageSize.A4, 20, 20, 20, 20)
        Dim RDWriter As PdfWriter = PdfWriter.GetInstance(raporum, New FileStream(RaporAdı.ToString, FileMode.OpenOrCreate)) 'EKRAN ÇIKTISI İÇİN
        '-----------------------------------BAŞLIK BÖLÜMÜ BAŞLIYOR-----------------------------------------------------
        Dim table As New pdf.PdfPTable(2) ' BAŞLIK OLUŞTURMA
        table.SpacingAfter = 4
        table.TotalWidth = raporum.PageSize.Width - raporum.LeftMargin - raporum.RightMargin
        table.LockedWidth = True
        Dim widths = New Single() {2, 16}
        table.SetWidths(widths)
        ' Splits half the usable page height, minus 100 points, across the duty places, so two
        ' weeks fit on one page. On A4: 842 - 40 = 802, half is 401, minus 100 is 301; with 10
        ' places the row height is 30.1 points.
        Dim satırYükseklik As Double = ((raporum.PageSize.Height - raporum.TopMargin - raporum.BottomMargin) / 2 - 100) / GridNöbetYerleri.Rows.Count
        Dim FontSize As Double = 7
        Dim SayfadakiSatırSayısı As Integer = ((raporum.PageSize.Height - raporum.TopMargin - raporum.BottomMargin) / satırYükseklik)
        ' Every font field must be set here before the week helpers run. fontN is 7 pt and fontB
        ' is 8 pt bold, and the footer uses both.
        tahoma = BaseFont.CreateFont("C:\windows\fonts\tahoma.ttf", BaseFont.IDENTITY_H, BaseFont.EMBEDDED)
        font16b = New iTextSharp.text.Font(tahoma, 16, iTextSharp.text.Font.BOLD)
        font14b = New iTextSharp.text.Font(tahoma, 14, iTextSharp.text.Font.BOLD)
        font10b = New iTextSharp.text.Font(tahoma, 10, iTextSharp.text.Font.BOLD)
        font8 = New iTextSharp.text.Font(tahoma, 8, iTextSharp.text.Font.NORMAL)
        font8b = New iTextSharp.text.Font(tahoma, 8, iTextSharp.text.Font.BOLD)
        fontN = New iTextSharp.text.Font(tahoma, FontSize, iTextSharp.text.Font.NORMAL)
        fontB = New iTextSharp.text.Font(tahoma, FontSize + 1, iTextSharp.text.Font.BOLD)
        Dim aciklama As String = ""
        Dim n As Integer = 1
        Dim c17 As PdfPCell = New PdfPCell(New Phrase("N Ö B E T Ç İ   Ö Ğ R E T M E N L E R   T A B L O S U", font16b))
        c17.VerticalAlignment = Element.ALIGN_MIDDLE
        c17.HorizontalAlignment = Element.ALIGN_CENTER
        c17.Colspan = 4
        c17.MinimumHeight = 40
        c17.Border = PdfPCell.NO_BORDER
        table.AddCell(c17)

        c17 = New PdfPCell(New Phrase("Kurum: ", font8))
        c17.VerticalAlignment = Element.ALIGN_MIDDLE
        c17.Border = PdfPCell.NO_BORDER
        table.AddCell(c17)

        c17 = New PdfPCell(New Phrase(il & " / " & ilçe & " / " & OkulAdı, font8b))
        c17.VerticalAlignment = Element.ALIGN_MIDDLE
        c17.Border = PdfPCell.NO_BORDER
        table.AddCell(c17)

        If raporum.IsOpen = False Then raporum.Open()
        raporum.Add(table)
        '-----------------------------------BAŞLIK BÖLÜMÜ BİTTİ-----------------------------------------------------

        If RBTNhafta1.Enabled = True Then
            HaftaTarihAlÖgrt(RBTNhafta1.Text, Mid(LBLhafta1.Text, 1, 10))
            TabloNöbetçiAl()
            TümHaftaTabloEkleÖgrt(satırYükseklik, RBTNhafta1.Text)
            TümHaftaTabloEkleMüdYrd(satırYükseklik, 0)
        End If
        If RBTNhafta2.Enabled = True Then
            HaftaTarihAlÖgrt(RBTNhafta2.Text, Mid(LBLhafta2.Text, 1, 10))
            TabloNöbetçiAl()
            TümHaftaTabloEkleÖgrt(satırYükseklik, RBTNhafta2.Text)
            TümHaftaTabloEkleMüdYrd(satırYükseklik, 7)
        End If
        ' Page breaks come only before weeks 3 and 5, pairing weeks 1–2, 3–4 and 5–6. Each week is
        ' tested on its own, so a disabled week 3 lets week 4 continue on week 2's page.
        If RBTNhafta3.Enabled Then
            raporum.NewPage()
            HaftaTarihAlÖgrt(RBTNhafta3.Text, Mid(LBLhafta3.Text, 1, 10))
            TabloNöbetçiAl()
            TümHaftaTabloEkleÖgrt(satırYükseklik, RBTNhafta3.Text)
            TümHaftaTabloEkleMüdYrd(satırYükseklik, 14)
        End If
        If RBTNhafta4.Enabled = True Then
            HaftaTarihAlÖgrt(RBTNhafta4.Text, Mid(LBLhafta4.Text, 1, 10))
            TabloNöbetçiAl()
            TümHaftaTabloEkleÖgrt(satırYükseklik, RBTNhafta4.Text)
            TümHaftaTabloEkleMüdYrd(satırYükseklik, 21)
        End If
        If RBTNhafta5.Enabled = True Then
            raporum.NewPage()
            HaftaTarihAlÖgrt(RBTNhafta5.Text, Mid(LBLhafta5.Text, 1, 10))
            TabloNöbetçiAl()
            TümHaftaTabloEkleÖgrt(satırYükseklik, RBTNhafta5.Text)
            TümHaftaTabloEkleMüdYrd(satırYükseklik, 28)
        End If
        If RBTNhafta6.Enabled = True Then
            HaftaTarihAlÖgrt(RBTNhafta6.Text, Mid(LBLhafta6.Text, 1, 10))
            TabloNöbetçiAl()
            TümHaftaTabloEkleÖgrt(satırYükseklik, RBTNhafta6.Text)
            TümHaftaTabloEkleMüdYrd(satırYükseklik, 35)
        End If


        '-------------------------
        Dim table2 As New pdf.PdfPTable(2)
        table2.HorizontalAlignment = Element.ALIGN_LEFT
        table2.WidthPercentage = 100
        table2.SpacingBefore = 10
        table2.SpacingAfter = 10
        table2.TotalWidth = raporum.PageSize.Width - raporum.LeftMargin - raporum.RightMargin
        table2.LockedWidth = True
        Dim widths2 = New Single() {12, 3}
        table2.SetWidths(widths2)
        Dim aciklama2 As String = "AÇIKLAMALAR"
        c17 = New PdfPCell(New Phrase(aciklama2, fontB))
        c17.MinimumHeight = 10
        c17.HorizontalAlignment = Element.ALIGN_LEFT
        c17.VerticalAlignment = Element.ALIGN_MIDDLE
        c17.Border = PdfPCell.NO_BORDER
        c17.Colspan = 2
        table2.AddCell(c17)
        aciklama2 = NöbetAciklamaAl()
        c17 = New PdfPCell(New Phrase(aciklama2, fontN))
        c17.MinimumHeight = 10
        c17.HorizontalAlignment = Element.ALIGN_LEFT
        c17.VerticalAlignment = Element.ALIGN_MIDDLE
        c17.Border = PdfPCell.NO_BORDER
        table2.AddCell(c17)
        c17 = New PdfPCell(New Phrase("....../....../20......" & vbNewLine & OnayAdSoyad & vbNewLine & "Okul Müdürü", fontB))
        c17.MinimumHeight = 12
        c17.HorizontalAlignment = Element.ALIGN_CENTER
        c17.VerticalAlignment = Element.ALIGN_MIDDLE
        c17.Border = PdfPCell.NO_BORDER
        table2.AddCell(c17)
        ' Close finishes the file before it is read for stamping or opened.
        raporum.Add(table2)
        raporum.Close()
        '-------------------------------

        If PtjModul.DemoBoolean = False Then
            'RAPORU AL VE ALTINA IMG EKLE
            Dim NormalPdfFile As PdfReader = Nothing
            Dim stamper As PdfStamper = Nothing
            Dim image As iTextSharp.text.Image = Nothing
            Dim cb As PdfContentByte = Nothing
            Dim Sayfa As iTextSharp.text.Rectangle = Nothing
            Dim SayfaSayisi As Integer = 0 'Sayfa sayisi saklanacak
            Dim xpos As Single
            Dim ypos As Single
            ' Stamping runs exactly as in YazdirTekTablo. Here page 1 is portrait, 595 x 842, so
            ' the centering uses those sides.
            Dim EkMetinDosyaAdresi As String = Application.StartupPath & "\img.jpg"
            Dim RaporAdıDemo As String = Application.StartupPath & "\puantajdemorapor.pdf"
            NormalPdfFile = New PdfReader(RaporAdı)
            Sayfa = NormalPdfFile.GetPageSizeWithRotation(1)
            Dim demoAkışı As New FileStream(RaporAdıDemo, FileMode.Create)
            stamper = New PdfStamper(NormalPdfFile, demoAkışı)

            Dim DosyaVarMI = File.Exists(EkMetinDosyaAdresi)
            If DosyaVarMI = False Then
                MsgBox("Programı DEMO olarak çalıştırdığınız için raporlar bölümünü kullanamazsınız.", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "UYARI")
                File.Delete(RaporAdı)
                Exit Sub
            End If

            image = iTextSharp.text.Image.GetInstance(EkMetinDosyaAdresi)
            If image.Width > Sayfa.Width OrElse image.Height > Sayfa.Height Then
                image.ScaleToFit(Sayfa.Width, Sayfa.Height)
                xpos = (Sayfa.Width - image.ScaledWidth) / 2
                ypos = (Sayfa.Height - image.ScaledHeight) / 2
            Else
                xpos = (Sayfa.Width - image.Width) / 2
                ypos = (Sayfa.Height - image.Height) / 2
            End If
            image.SetAbsolutePosition(xpos, ypos)
            SayfaSayisi = NormalPdfFile.NumberOfPages
            For i As Integer = 1 To SayfaSayisi
                cb = stamper.GetUnderContent(i)
                cb.AddImage(image)
            Next
            stamper.Close()
            demoAkışı.Close() ' this iTextSharp port leaves the output stream open
            NormalPdfFile.Close()

            EVET = File.Exists(RaporAdı)
            If EVET = True Then File.Delete(RaporAdı)
            Dim kitapsayfasınıpdfocr = Process.Start(RaporAdıDemo)

        Else
            ' Opens the unstamped report in the default PDF viewer.
            Process.Start(RaporAdı)
        End If

        KACINCIREKOR = 100
    End Sub
#End Region

End Class
