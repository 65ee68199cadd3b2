' Part of the duty-placement form: it marks a teacher's cell in the schedule grid as SABİT or
' DÖNERLİ, and prints a signature circular as a PDF. A right-click on a filled schedule cell
' copies its teacher, day, place and date into the form-level Nbt* fields, then opens a menu that
' shows one item chosen by the cell's colour. The menu handlers read the same cell again, recolour
' it, pass the new status on and save. The circular button fills the circular grid from the
' Ögretmenler table, looks up each teacher's duty in the schedule grid, and writes that grid to an
' A4 PDF with iTextSharp. All of this relies on the schedule grid's layout: row 0 holds dates,
' columns 1 and 2 hold the place code and name, and columns 3 and up hold teacher names by day.
Imports System.Data.OleDb
Imports System.IO
Imports iTextSharp.text.pdf
Imports iTextSharp.text


Imports ADODB

Partial Public Class Frm44NöbetYeriBelirleme2
    Inherits System.Windows.Forms.Form


    Private Sub GridNöbetYerleri_CellMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles GridNöbetYerleri.CellMouseClick
        ' Clicks on the row or column headers arrive with index -1; they are ignored before
        ' CurrentCell is set so that Rows(-1) is never indexed.
        If e.RowIndex < 0 OrElse e.ColumnIndex < 0 Then Exit Sub

        With GridNöbetYerleri
            ' Moving CurrentCell to the clicked cell matters because the menu handlers read only
            ' CurrentCell; without it they would act on whatever cell was selected before.
            .CurrentCell = GridNöbetYerleri.Rows(e.RowIndex).Cells(e.ColumnIndex)

            If .CurrentCell.ColumnIndex > 2 Then ''ilk sütun öğretmen adı olduğu için index=2 dır, için e değeri grid1 indexleri ile karışmıyor
                If .CurrentCell.RowIndex > 0 Then 'ilk satır gün adı olduğu için index=0 dır, için e değeri grid1 indexleri ile karışmıyor
                    If e.Button = MouseButtons.Right Then
                        ' Both items are hidden first, so exactly one is shown below; an "X" or
                        ' empty cell exits with neither visible and shows no menu.
                        SabitleToolStripMenuItem.Visible = False
                        SabitiKaldirToolStripMenuItem.Visible = False

                        If .Rows(.CurrentCell.RowIndex).Cells(.CurrentCell.ColumnIndex).Value = "X" Then
                            Exit Sub
                        ' A cell whose Value is Nothing compares equal to "" under VB's late-bound
                        ' comparison, so blank cells never reach the menu.
                        ElseIf .Rows(.CurrentCell.RowIndex).Cells(.CurrentCell.ColumnIndex).Value <> "" Then

                            NbtÖgrt = .Rows(.CurrentCell.RowIndex).Cells(.CurrentCell.ColumnIndex).Value
                            NbtGünü = .Columns(.CurrentCell.ColumnIndex).HeaderText
                            NbtYerKodu = .Rows(.CurrentCell.RowIndex).Cells(1).Value
                            NbtYeri = .Rows(.CurrentCell.RowIndex).Cells(2).Value
                            ' The date comes from row 0 of the clicked column, and the day name
                            ' from that column's header.
                            NbtTarih = .Rows(0).Cells(.CurrentCell.ColumnIndex).Value
                            ÖgretmenSec(NbtÖgrt)
                            ' Lets pending window messages from the selection call be processed
                            ' before the popup opens.
                            Application.DoEvents()
                            ' LightCoral is the marker that SabitleToolStripMenuItem_Click paints,
                            ' so the cell's colour alone decides whether the cell counts as fixed.
                            If .Rows(.CurrentCell.RowIndex).Cells(.CurrentCell.ColumnIndex).Style.BackColor = Color.LightCoral Then
                                SabitiKaldirToolStripMenuItem.Visible = True
                            Else
                                SabitleToolStripMenuItem.Visible = True
                            End If

                            ' MousePosition is in screen coordinates, which is what Show expects
                            ' here, so the menu opens at the cursor.
                            MenuÖgrt.Show(MousePosition)
                        End If
                    End If

                End If

            End If

        End With

    End Sub


    ''' <summary>
    ''' Runs on the cell chosen by the right-click handler. It does the same range and "X" checks
    ''' again, so a menu item raised on an invalid cell does nothing.
    ''' </summary>
    Private Sub SabitleToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SabitleToolStripMenuItem.Click
        With GridNöbetYerleri

            If .CurrentCell.ColumnIndex > 2 Then ''ilk sütun öğretmen adı olduğu için index=2 dır, için e değeri grid1 indexleri ile karışmıyor
                If .CurrentCell.RowIndex > 0 Then 'ilk satır gün adı olduğu için index=0 dır, için e değeri grid1 indexleri ile karışmıyor
                    If .Rows(.CurrentCell.RowIndex).Cells(.CurrentCell.ColumnIndex).Value = "X" Then
                        Exit Sub
                    ElseIf .Rows(.CurrentCell.RowIndex).Cells(.CurrentCell.ColumnIndex).Value <> "" Then

                        NbtÖgrt = .Rows(.CurrentCell.RowIndex).Cells(.CurrentCell.ColumnIndex).Value
                        NbtGünü = .Columns(.CurrentCell.ColumnIndex).HeaderText
                        NbtYerKodu = .Rows(.CurrentCell.RowIndex).Cells(1).Value
                        NbtYeri = .Rows(.CurrentCell.RowIndex).Cells(2).Value
                        NbtTarih = .Rows(0).Cells(.CurrentCell.ColumnIndex).Value
                        NbtDrum = "SABİT" 'Ö.Drum - NÖBET DURUMU (O:ÖĞRETMEN,sabit:Sabit Öğretmen)

                        ' The colour is set before saving because it is the only state the
                        ' right-click handler checks to decide between the fix and unfix menu
                        ' items.
                        .Rows(.CurrentCell.RowIndex).Cells(.CurrentCell.ColumnIndex).Style.BackColor = Color.LightCoral

                        ÖgretmenNöbetDegistir(NbtÖgrt, NbtGünü, NbtYeri, NbtDrum, NbtYerKodu)


                        Kaydet()
                    End If

                End If

            End If

        End With

    End Sub

    ''' <summary>
    ''' Mirrors the fix handler but sends the status DÖNERLİ, so the cell is treated as rotating
    ''' again.
    ''' </summary>
    Private Sub SabitiKaldirToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SabitiKaldirToolStripMenuItem.Click
        With GridNöbetYerleri

            If .CurrentCell.ColumnIndex > 2 Then ''ilk sütun öğretmen adı olduğu için index=2 dır, için e değeri grid1 indexleri ile karışmıyor
                If .CurrentCell.RowIndex > 0 Then 'ilk satır gün adı olduğu için index=0 dır, için e değeri grid1 indexleri ile karışmıyor
                    If .Rows(.CurrentCell.RowIndex).Cells(.CurrentCell.ColumnIndex).Value = "X" Then
                        Exit Sub
                    ElseIf .Rows(.CurrentCell.RowIndex).Cells(.CurrentCell.ColumnIndex).Value <> "" Then

                        NbtÖgrt = .Rows(.CurrentCell.RowIndex).Cells(.CurrentCell.ColumnIndex).Value
                        NbtGünü = .Columns(.CurrentCell.ColumnIndex).HeaderText
                        NbtYerKodu = .Rows(.CurrentCell.RowIndex).Cells(1).Value
                        NbtYeri = .Rows(.CurrentCell.RowIndex).Cells(2).Value
                        NbtTarih = .Rows(0).Cells(.CurrentCell.ColumnIndex).Value
                        NbtDrum = "DÖNERLİ" 'Ö.Drum - NÖBET DURUMU (O:ÖĞRETMEN,sabit:Sabit Öğretmen)

                        ' The row's column-1 cell supplies the colour the row would have without
                        ' the mark, so the cell returns to its row's shade rather than to a fixed
                        ' colour.
                        .Rows(.CurrentCell.RowIndex).Cells(.CurrentCell.ColumnIndex).Style.BackColor = .Rows(.CurrentCell.RowIndex).Cells(1).Style.BackColor

                        ÖgretmenNöbetDegistir(NbtÖgrt, NbtGünü, NbtYeri, NbtDrum, NbtYerKodu)

                        Kaydet()
                    End If
                End If

            End If

        End With

    End Sub


    ''' <summary>
    ''' Rebuilds the circular grid on each call: one row per teacher except those whose duty begins
    ''' with OKUL MÜDÜR, sorted by name and then renumbered.
    ''' </summary>
    Sub SirküÖgrtAl()

        'idleri sırkü  gridine sıralıyorum
        With GridNöbetSirkü
            ' After Clear the count is 0, so lSira1 starts at 1 and lSira1 - 1 is always the index
            ' of the row just added.
            .Rows.Clear()
            Dim lSira1 As Integer = 0  ' sıra numarası
            lSira1 = .Rows.Count + 1
            Dim row1() As String

            rs = New ADODB.Recordset
            rs.Open($"Select * from Ögretmenler", conn, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)

            If rs.EOF = True And rs.EOF = True Then
            Else
                rs.MoveFirst()

                Do Until rs.EOF
                    ' Appending "" turns a database Null into an empty string, so Mid never
                    ' receives Null; only the first 10 characters are compared.
                    If Mid(rs.Fields("görevi").Value & "", 1, 10) = "OKUL MÜDÜR" Then
                    Else
                        row1 = New String() {lSira1.ToString}
                        .Rows.Add(row1)
                        .Rows(lSira1 - 1).Cells(1).Value = rs.Fields("adısoyadı").Value & ""
                        ' A teacher with no cell in the schedule gets an empty string here.
                        .Rows(lSira1 - 1).Cells(2).Value = SirküNöbetciTarihGünAl(rs.Fields("adısoyadı").Value & "")
                        If Mid(rs.Fields("görevi").Value & "", 1, 10) = "MÜDÜR YARD" Then
                            ' For MÜDÜR YARD rows the looked-up duty is replaced by a fixed label,
                            ' so any schedule cell they hold is not shown.
                            .Rows(lSira1 - 1).Cells(2).Value = "NÖBETÇİ MÜDÜR YARDIMCISI"
                        End If


                        lSira1 = lSira1 + 1
                    End If
                    rs.MoveNext()

                Loop


            End If
            rs.Close()
            rs = Nothing

            ' Sorting by name scrambles the sequence numbers written during loading, so column 0
            ' is rewritten afterwards as 1, 2, 3 in display order.
            .Sort(.Columns(1), System.ComponentModel.ListSortDirection.Ascending)
            For satır = 0 To .Rows.Count - 1
                .Rows(satır).Cells(0).Value = satır + 1
            Next

        End With

    End Sub

    ''' <summary>
    ''' Scans every teacher cell of the schedule grid (rows from 1, columns from 3). A later match
    ''' overwrites an earlier one, so a teacher with several duty cells gets only the last one in
    ''' row-then-column order.
    ''' </summary>
    Function SirküNöbetciTarihGünAl(ByVal xAdSoyad As String)


        Dim xtarihgün As Object

        xtarihgün = ""

        With GridNöbetYerleri

            For i = 1 To .Rows.Count - 1
                For j = 3 To .ColumnCount - 1
                    If .Rows(i).Cells(j).Value = xAdSoyad Then
                        ' Result shape is "date - day", a line break, then the place name from
                        ' column 2; for example a row for place "KORIDOR" and a column headed
                        ' "PAZARTESİ" gives that date, " - PAZARTESİ", CRLF, "KORIDOR".
                        xtarihgün = .Rows(0).Cells(j).Value & " - " & .Columns(j).HeaderText & vbCrLf & .Rows(i).Cells(2).Value
                    End If
                Next
            Next
        End With


        Return xtarihgün

    End Function


    Private Sub BtnYazİmzaSirküsü_Click(sender As Object, e As EventArgs) Handles BtnYazİmzaSirküsü.Click
        ' The circular grid is refilled first, so the PDF always reflects the current schedule
        ' grid and teacher table.
        SirküÖgrtAl()

        Dim VarmıYokmu As Boolean
        Dim sonEk As Integer = 0
        Dim raporDosya As String = "nöbetimzasirküsü"


' Retry point for choosing a file name. Each failure in the Try raises sonEk, so the report
' moves on to nöbetimzasirküsü1.pdf, then 2 and so on, until one succeeds.
RaporAdıVarmı:
        Dim RaporAdı As String = Application.StartupPath & "\" & raporDosya & sonEk & ".pdf"

        Try
            VarmıYokmu = File.Exists(RaporAdı)

            If VarmıYokmu = True Then
                Dim raporİşlemi As Process
                ' An existing report is started and its process killed before deletion; any
                ' exception in these steps sends control back to try the next numbered name.
                raporİşlemi = Process.Start(RaporAdı)
                raporİşlemi.Kill()
                File.Delete(RaporAdı)
            End If
        Catch ex As Exception  '--> Your code couldn't write to the file because it's in use. 
            sonEk = sonEk + 1
            GoTo RaporAdıVarmı
        End Try

        Dim Sütun, k As Integer

        Sütun = 0

        'RAPORLAR FORMUNDAKİ BİLGİLERİ AL


        SabitlerBilgiAl()
        Dim ColumnCount1 As Integer
        ColumnCount1 = GridNöbetSirkü.Columns.Count


        'RAPOR BÖLÜMÜ
        Dim doc1 As New iTextSharp.text.Document(iTextSharp.text.PageSize.A4, 20, 20, 20, 20)
        ' Any earlier file with this name was deleted above, so OpenOrCreate starts from an empty
        ' file.
        iTextSharp.text.pdf.PdfWriter.GetInstance(doc1, New FileStream(RaporAdı.ToString, FileMode.OpenOrCreate))

        '--------------
        Dim pdft As New PdfPTable(1)
        pdft.SpacingAfter = 4
        ' Locking the width to the page minus margins (A4 is 595 points wide, so 595 - 20 - 20 =
        ' 555) makes the title table and both grid tables line up exactly.
        pdft.TotalWidth = doc1.PageSize.Width - doc1.LeftMargin - doc1.RightMargin
        pdft.LockedWidth = True
        'tablonun yazılar arasındaki emsafeyi ayarlar

        '--------------
        Dim RowsHeight As Double = 15
        Dim boyut As Double = 7
        Dim Rowcount As Integer = (doc1.PageSize.Height - doc1.TopMargin - doc1.BottomMargin) / RowsHeight

        ' Identity-H encoding with an embedded font lets Turkish letters such as İ, Ş and Ğ render
        ' in the PDF.
        Dim tahoma As BaseFont = BaseFont.CreateFont("C:\windows\fonts\tahoma.ttf", BaseFont.IDENTITY_H, BaseFont.EMBEDDED)

        Dim arial16bold As Font = New Font(tahoma, 16, iTextSharp.text.Font.BOLD)
        Dim arial14bold As Font = New Font(tahoma, 14, iTextSharp.text.Font.BOLD)
        Dim arial10normal As Font = New Font(tahoma, 10, iTextSharp.text.Font.NORMAL)
        Dim arial10bold As Font = New Font(tahoma, 10, iTextSharp.text.Font.BOLD)
        Dim arial8normal As Font = New Font(tahoma, boyut, iTextSharp.text.Font.NORMAL)

        Dim OkulAdısoyadı As String = ""
        Dim Sıra As Integer = 1



        Dim RDYazisi = OkulAdı & vbCrLf & DTbaşTarih.Value.ToShortDateString & " - " & DTsonTarih.Value.ToShortDateString & " TARİHLERİ ARASI NÖBETÇİ ÖĞRETMEN LİSTESİ"
        Dim YmbCell = New iTextSharp.text.pdf.PdfPCell(New Phrase(RDYazisi, arial14bold))
        YmbCell.VerticalAlignment = Element.ALIGN_MIDDLE
        YmbCell.HorizontalAlignment = Element.ALIGN_CENTER
        YmbCell.MinimumHeight = 30
        YmbCell.BorderWidth = 0
        pdft.AddCell(YmbCell)

        'Sayfa Başlığı
        YmbCell = New iTextSharp.text.pdf.PdfPCell(New Phrase("İ M Z A   S İ R K Ü S Ü", arial16bold))
        YmbCell.VerticalAlignment = Element.ALIGN_MIDDLE
        YmbCell.HorizontalAlignment = Element.ALIGN_CENTER
        YmbCell.BorderWidth = 0
        YmbCell.MinimumHeight = 40
        pdft.AddCell(YmbCell)

        If Not doc1.IsOpen Then
            ' The two title tables are built before the document is opened; nothing is added until
            ' Open has run.
            doc1.Open()
        End If

        doc1.Add(pdft)

        '----sırküyü yaz----

        Dim pdftNöbet As New PdfPTable(ColumnCount1)

        pdftNöbet.WidthPercentage = 100
        pdftNöbet.SpacingAfter = 1
        pdftNöbet.TotalWidth = doc1.PageSize.Width - doc1.LeftMargin - doc1.RightMargin
        pdftNöbet.LockedWidth = True
        'tablonun yazılarının yanına gelmemesini yanına gelmemesini sağlar 
        Dim nwidths(ColumnCount1 - 1) As Integer

        For k = 0 To ColumnCount1 - 1
            If k = 0 Then
                ' Widths are relative: with four columns the weights 1, 3, 4, 2 sum to 10, giving
                ' 10%, 30%, 40% and 20% of the 555-point width; any further column gets weight 2.
                nwidths(k) = 1
            ElseIf k = 1 Then
                nwidths(k) = 3
            ElseIf k = 2 Then
                nwidths(k) = 4
            Else
                nwidths(k) = 2
            End If
        Next

        pdftNöbet.SetWidths(nwidths)

        '---------------
        'Gridi yaz 1 ksım
        'Gidi YAzdır 1.Hazrlanmalar

        Dim celL, ft As String

        celL = ""
        ft = ""

        With GridNöbetSirkü
            'Gidi YAzdır 2.Grid kolonlarını yaz
            For column = 0 To .ColumnCount - 1
                celL = .Columns(column).HeaderText & ""
                YmbCell = New iTextSharp.text.pdf.PdfPCell(New Phrase(celL.ToString, arial10bold))
                YmbCell.HorizontalAlignment = Element.ALIGN_CENTER
                YmbCell.VerticalAlignment = Element.ALIGN_MIDDLE
                YmbCell.MinimumHeight = 30
                YmbCell.BorderWidth = 0.2
                pdftNöbet.AddCell(YmbCell)
            Next

            ' The header row is a separate table from the data rows, and both use nwidths so the
            ' header and data columns line up.
            doc1.Add(pdftNöbet)

            'YAZDIR gridi 2.ksım
            Dim pdftNöbetYer As New PdfPTable(ColumnCount1)
            pdftNöbetYer.TotalWidth = doc1.PageSize.Width - doc1.LeftMargin - doc1.RightMargin
            pdftNöbetYer.LockedWidth = True

            '---------------
            pdftNöbetYer.SpacingAfter = 1
            pdftNöbetYer.SetWidths(nwidths)

            For grid = 0 To .Rows.Count - 1
                For column = 0 To .ColumnCount - 1
                    ' Appending "" turns a Nothing cell value into an empty string before it
                    ' becomes a Phrase.
                    celL = .Rows(grid).Cells(column).Value & ""
                    YmbCell = New iTextSharp.text.pdf.PdfPCell(New Phrase(celL.ToString, arial8normal))
                    YmbCell.HorizontalAlignment = Element.ALIGN_LEFT
                    YmbCell.VerticalAlignment = Element.ALIGN_MIDDLE
                    YmbCell.MinimumHeight = RowsHeight
                    YmbCell.BorderWidth = 0.2
                    pdftNöbetYer.AddCell(YmbCell)
                Next
            Next

            doc1.Add(pdftNöbetYer)

        End With

        doc1.Close()

        ' In this branch the report is copied with img.jpg drawn beneath each page; if the image
        ' file is missing, a message is shown, the generated report is deleted, and nothing is
        ' opened.
        If DemoBoolean = False Then
            'UYGULAMA DEMO MODUNDA DEĞİLSE
            Dim reader As iTextSharp.text.pdf.PdfReader = Nothing
            Dim stamper As PdfStamper = Nothing
            Dim logo As iTextSharp.text.Image = Nothing
            Dim cb As PdfContentByte = Nothing
            Dim rect As Rectangle = Nothing
            Dim nPages As Integer = 0
            Dim x, y As Single
            Dim logoPath As String = Application.StartupPath & "\" & "img.jpg"
            Dim rYolu As String = Application.StartupPath & "\" & "puantajdemorapor.pdf"

            reader = New iTextSharp.text.pdf.PdfReader(RaporAdı)
            rect = reader.GetPageSizeWithRotation(1)
            ' The stamped copy goes to a separate file, because PdfStamper cannot write to the
            ' file its reader is reading.
            Dim demoAkışı As New FileStream(rYolu, FileMode.Create)
            stamper = New PdfStamper(reader, demoAkışı)

            VarmıYokmu = File.Exists(logoPath)

            If VarmıYokmu = False Then
                MsgBox("Programı DEMO olarak çalıştırdığınız için raporlar bölümünü kullanamazsınız.", MsgBoxStyle.Critical, "UYARI")
                File.Delete(RaporAdı)
                Exit Sub
            End If

            logo = iTextSharp.text.Image.GetInstance(logoPath)
            If logo.Width > rect.Width OrElse logo.Height > rect.Height Then
                ' ScaleToFit keeps the aspect ratio, so the centring below uses the scaled size
                ' rather than the original.
                logo.ScaleToFit(rect.Width, rect.Height)
                x = (rect.Width - logo.ScaledWidth) / 2
                y = (rect.Height - logo.ScaledHeight) / 2
            Else
                x = (rect.Width - logo.Width) / 2
                ' Centring example: a 200-point-wide logo on a 595-point page gives x = (595 -
                ' 200) / 2 = 197.5.
                y = (rect.Height - logo.Height) / 2
            End If
            logo.SetAbsolutePosition(x, y)
            nPages = reader.NumberOfPages

            For i As Integer = 1 To nPages
                ' Under-content is drawn beneath the existing text, so the logo appears behind the
                ' table on every page.
                cb = stamper.GetUnderContent(i)
                cb.AddImage(logo)
            Next
            stamper.Close()
            demoAkışı.Close() ' this iTextSharp port leaves the output stream open
            reader.Close()
            VarmıYokmu = File.Exists(RaporAdı)
            If VarmıYokmu = True Then
                ' Only the stamped copy is left behind, and that copy is the file opened for the
                ' user.
                File.Delete(RaporAdı)
            End If


            Process.Start(rYolu)
        Else
            ' Here the report is opened as generated, with no image added.
            Process.Start(RaporAdı)

        End If

    End Sub

End Class
