' Builds one landscape A5 ekders PDF per teacher from GridPuantaj and keeps date pickers and a
' select-all checkbox lined up over GridPersonel, plus the grid event handlers that feed them. The
' PDF routine runs in two passes over rows 2 onward: it first deletes stale files, then lays out
' header, teacher, ekders-type and note tables per teacher group, using settings loaded by
' ptjModul.SabitlerBilgiAl. When ptjModul.DemoBoolean is False it also stamps img.jpg under every
' page into a separate file. DTgöster hides the overlay controls, moves them to cell and header
' rectangles for row Rowind, and shows them again; resize, scroll and mouse-up on GridPersonel all
' call it.
Imports System.IO
Imports System.Data.OleDb
Imports System.Runtime.InteropServices
Imports iTextSharp.text
Partial Public Class Frm11PuantajHesapla
    Inherits System.Windows.Forms.Form


    Public Sub YazPDFögretmenPuantaj()
        '--Ögretmen Ekders pdf yaz
        On Error GoTo Hata
        Dim dosyayolu, dosyaAdı, yenidosyaAdı As String
        Dim DosyaSilmeKontrolü As Boolean
        Dim sırasıSonradenet As Integer = 0

        ' Nothing is written unless the user confirms a folder; Cancel skips straight to the end
        ' without a message.
        Dim FOLDBROWS As New FolderBrowserDialog

        FOLDBROWS.Description = "KLASÖR SEÇİN."
        Dim result As DialogResult = FOLDBROWS.ShowDialog()

        If result = DialogResult.OK Then

            dosyayolu = FOLDBROWS.SelectedPath

            '--1-----------------ESKİ pdf 'LERİ SİL--------------------
            With GridPuantaj
                ' Rows 0 and 1 are skipped in both passes. Each file is named from column 0, a
                ' dash and column 2, so two rows with the same pair of values map to the same
                ' path.
                For satır As Integer = 2 To .Rows.Count - 1
                    dosyaAdı = .Rows(satır).Cells(0).Value & "-" & .Rows(satır).Cells(2).Value
                    yenidosyaAdı = dosyayolu & "\" & dosyaAdı & ".pdf"
                    'eski pdf varsa sil
                    If File.Exists(yenidosyaAdı) Then
                        ' Process.Start opens the existing file with its associated program; when
                        ' a Process comes back it is killed and waited on before File.Delete runs.
                        Dim proc As Process = Process.Start(yenidosyaAdı)
                        If proc IsNot Nothing Then proc.Kill() : proc.WaitForExit()
                        File.Delete(yenidosyaAdı)
                    End If
                Next
            End With

            '--2-----------------PDF YAZ-----------------------------
            ptjModul.SabitlerBilgiAl()

            With GridPuantaj
                ' satır is also moved forward by the inner group loop, so this loop visits only
                ' the first row of each teacher group.
                For satır As Integer = 2 To .Rows.Count - 1

                    dosyaAdı = .Rows(satır).Cells(0).Value & "-" & .Rows(satır).Cells(2).Value
                    yenidosyaAdı = dosyayolu & "\" & dosyaAdı & ".pdf"

                    Dim SüpervizörÖğretmen As Integer = 0

                    Dim BaşlamaSütünu As Integer = 7
                    ' KısımSayısı, SütunSayısı, BaşlamaSütünu and SüpervizörÖğretmen are set here
                    ' but never read later in this method.
                    Dim KısımSayısı As Integer = GridPuantaj.Rows.Count
                    Dim SütunSayısı As Integer = GridPuantaj.Columns.Count - 1

                    ' PageSize.A5.Rotate gives a 595 x 420 point page; with 40-point margins the
                    ' usable width is 595 - 80 = 515 points, and every table below locks itself to
                    ' that width.
                    Dim Doc As New iTextSharp.text.Document(iTextSharp.text.PageSize.A5.Rotate(), 40, 40, 40, 40)

                    ' FileMode.OpenOrCreate does not truncate, which is one reason pass 1 deletes
                    ' old files before this write. Doc.Close later closes the writer and this
                    ' stream.
                    iTextSharp.text.pdf.PdfWriter.GetInstance(Doc, New FileStream(yenidosyaAdı, FileMode.OpenOrCreate))
                    Dim Table As iTextSharp.text.pdf.PdfPTable = New iTextSharp.text.pdf.PdfPTable(2)
                    Table.SpacingAfter = 1.0F
                    Table.TotalWidth = Doc.PageSize.Width - Doc.LeftMargin - Doc.RightMargin
                    Table.LockedWidth = True
                    ' Relative widths 2:13 split the 515-point width into about 68.7 points for
                    ' the label column and 446.3 for the value column.
                    Dim header() As Single = {2.0F, 13.0F}
                    Table.SetWidths(header)

                    Dim RowheigtW As Double = 20
                    ' For the rotated A5 page this is (420 - 80) / 20 = 17 rows of 20 points; the
                    ' value is not used for paging here.
                    Dim PageHigthW As Integer = (Doc.PageSize.Height - Doc.TopMargin - Doc.BottomMargin) / RowheigtW

                    ' The font path is fixed to the Windows fonts folder; IDENTITY_H with EMBEDDED
                    ' keeps Turkish characters such as İ, ğ and ş in the output.
                    Dim basefont As iTextSharp.text.pdf.BaseFont = iTextSharp.text.pdf.BaseFont.CreateFont("C:\windows\fonts\tahoma.ttf",
                    iTextSharp.text.pdf.BaseFont.IDENTITY_H, iTextSharp.text.pdf.BaseFont.EMBEDDED)

                    Dim BaşlıkFont As New iTextSharp.text.Font(basefont, 13, iTextSharp.text.Font.BOLD)
                    Dim FontX As New iTextSharp.text.Font(basefont, 9, iTextSharp.text.Font.BOLD)
                    Dim Fontx1 As New iTextSharp.text.Font(basefont, 8, iTextSharp.text.Font.BOLD)
                    Dim FontGQ As New iTextSharp.text.Font(basefont, 7, iTextSharp.text.Font.BOLD)
                    Dim FontQ As New iTextSharp.text.Font(basefont, 6, iTextSharp.text.Font.BOLD)

                    Dim Font8 As New iTextSharp.text.Font(basefont, 8, iTextSharp.text.Font.NORMAL)
                    Dim Font6 As New iTextSharp.text.Font(basefont, 6, iTextSharp.text.Font.NORMAL)

                    Dim cell As iTextSharp.text.pdf.PdfPCell
                    Dim CümleBir As String = ""

                    Dim SayfaNo As Integer = 1

                    If Doc.IsOpen = False Then
                        Doc.Open()
                    End If
                    '''''''''''''''''''BAŞLIK BİLGİLERİ KODLARI BAŞLANGIÇ'''''''''''''''''''''''''''''''

                    'BAŞLIK
                    cell = New iTextSharp.text.pdf.PdfPCell(New iTextSharp.text.Phrase("EKDERS BİLGİLERİ", BaşlıkFont))
                    cell.HorizontalAlignment = Element.ALIGN_CENTER
                    cell.VerticalAlignment = Element.ALIGN_MIDDLE
                    cell.BackgroundColor = iTextSharp.text.BaseColor.YELLOW
                    cell.BorderWidth = 0.2F
                    ' The title cell spans both columns (Colspan 2) at double row height, so it
                    ' fills one full table row by itself.
                    cell.MinimumHeight = (RowheigtW * 2)
                    cell.Colspan = 2
                    Table.AddCell(cell)

                    cell = New iTextSharp.text.pdf.PdfPCell(New iTextSharp.text.Phrase("Kurum: ", FontQ))
                    cell.VerticalAlignment = Element.ALIGN_MIDDLE
                    cell.BorderWidth = 0.2F
                    cell.MinimumHeight = RowheigtW
                    Table.AddCell(cell)


                    cell = New iTextSharp.text.pdf.PdfPCell(New iTextSharp.text.Phrase(ptjModul.OkulAdı, FontX))
                    cell.VerticalAlignment = Element.ALIGN_MIDDLE
                    cell.BorderWidth = 0.2F
                    cell.MinimumHeight = RowheigtW
                    Table.AddCell(cell)

                    cell = New iTextSharp.text.pdf.PdfPCell(New iTextSharp.text.Phrase("Ait olduğu Ay/Yıl: ", FontQ))
                    cell.VerticalAlignment = Element.ALIGN_MIDDLE
                    cell.BorderWidth = 0.2F
                    cell.MinimumHeight = RowheigtW
                    Table.AddCell(cell)

                    ' Month and year come from module state that SabitlerBilgiAl is expected to
                    ' have filled before this point.
                    Dim TarihBilgisi As String = ptjModul.PuantajAyı & " / " & ptjModul.PuantajYılı
                    cell = New iTextSharp.text.pdf.PdfPCell(New iTextSharp.text.Phrase(TarihBilgisi, FontX))
                    cell.VerticalAlignment = Element.ALIGN_MIDDLE
                    cell.BorderWidth = 0.2F
                    cell.MinimumHeight = RowheigtW
                    Table.AddCell(cell)

                    Doc.Add(Table)


                    '--Öğretmen bilgileri
                    Dim CümleÖğretmenBilgileri As String

                    Dim TableÖğretmen As iTextSharp.text.pdf.PdfPTable = New iTextSharp.text.pdf.PdfPTable(2)
                    TableÖğretmen.WidthPercentage = 100
                    TableÖğretmen.SpacingAfter = 2.0F
                    TableÖğretmen.TotalWidth = Doc.PageSize.Width - Doc.LeftMargin - Doc.RightMargin
                    TableÖğretmen.LockedWidth = True

                    Dim HeaderÖğretmen() As Single = {2.0F, 13.0F}
                    TableÖğretmen.SetWidths(HeaderÖğretmen)


                    CümleÖğretmenBilgileri = "Öğretmen: "
                    cell = New iTextSharp.text.pdf.PdfPCell(New iTextSharp.text.Phrase(CümleÖğretmenBilgileri.ToString, FontQ))
                    cell.VerticalAlignment = Element.ALIGN_MIDDLE
                    cell.BackgroundColor = iTextSharp.text.BaseColor.GREEN
                    cell.MinimumHeight = (RowheigtW * 2)
                    cell.BorderWidth = 0.2F
                    TableÖğretmen.AddCell(cell)

                    ' The teacher name comes from column 2, the same value used in the file name,
                    ' so the PDF title and file name agree.
                    CümleÖğretmenBilgileri = .Rows(satır).Cells(2).Value  'öğretmen ismi
                    cell = New iTextSharp.text.pdf.PdfPCell(New iTextSharp.text.Phrase(CümleÖğretmenBilgileri.ToString, FontX))
                    cell.VerticalAlignment = Element.ALIGN_MIDDLE
                    cell.BackgroundColor = iTextSharp.text.BaseColor.GREEN
                    cell.MinimumHeight = (RowheigtW * 2)

                    cell.BorderWidth = 0.2F
                    TableÖğretmen.AddCell(cell)

                    Doc.Add(TableÖğretmen)

                    '-----------GRUP KODU İLE BAŞLAYAN BİR ÖNCEKİ SATIRA KADAR 1.SATIR BİLGİSİNİ ALALIM
                    Dim TekSat As Integer = 1
                    ' Column 1 is the key that groups a teacher's rows; the inner loop below
                    ' matches rows against it by plain string comparison.
                    Dim GrupTCNO As String = .Rows(satır).Cells(1).Value 'değişen grup olmadığı için
                    'BAŞLIK KISMI SABİT İKİ TANE SATIR OLACAK ONLARIN HÜCRE GENİŞLİĞİ ÖZEL OLUYOR
                    Dim header2() As Single = {10.0F, 4.0F, 4.0F}
                    ' Three columns with widths 10:4:4 give about 286 points to the ekders type
                    ' and about 114 points each to the two totals on a 515-point table.
                    Dim Table2 As iTextSharp.text.pdf.PdfPTable = New iTextSharp.text.pdf.PdfPTable(3)
                    Table2.TotalWidth = Doc.PageSize.Width - Doc.LeftMargin - Doc.RightMargin
                    Table2.LockedWidth = True
                    Table2.SpacingAfter = 2.0F
                    Table2.SetWidths(header2)

                    Dim CümleAçıklama As String = ""

                    ' Scans from this teacher's first row to the end of the grid and keeps only
                    ' rows whose column 1 equals GrupTCNO. Setting satır = sat inside the loop makes
                    ' the outer For resume after the last matched row, so rows folded into this
                    ' PDF are not exported again as PDFs of their own.
                    For sat As Integer = satır To .Rows.Count - 1

                        '--'SORUN BURADA 'VARSA BRANŞ DEĞİŞTİ GRUP KODU DEĞİŞTİYSE 1.SAT KISMI ÇIKSIN
                        If GrupTCNO = .Rows(sat).Cells(1).Value Then


                            ' A row whose column 5 holds this exact text is treated as the header
                            ' row of the group and adds the cyan EKDERS TÜRÜ / TOPLAM / GENEL
                            ' TOPLAM captions instead of data.
                            If .Rows(sat).Cells(5).Value = "HAF.DS / DVMSIZ" Then

                                'EKDERS TÜRÜ TOPLAM	GENEL TOPLAM

                                CümleÖğretmenBilgileri = "EKDERS TÜRÜ"
                                ' Each matched row adds exactly three cells, so Table2 always
                                ' completes whole rows of three.
                                cell = New iTextSharp.text.pdf.PdfPCell(New iTextSharp.text.Phrase(CümleÖğretmenBilgileri, FontGQ))
                                cell.VerticalAlignment = Element.ALIGN_MIDDLE
                                cell.HorizontalAlignment = Element.ALIGN_CENTER
                                cell.BackgroundColor = iTextSharp.text.BaseColor.CYAN
                                cell.BorderWidth = 0.2F
                                cell.MinimumHeight = RowheigtW
                                Table2.AddCell(cell)

                                CümleÖğretmenBilgileri = "TOPLAM"
                                cell = New iTextSharp.text.pdf.PdfPCell(New iTextSharp.text.Phrase(CümleÖğretmenBilgileri, FontGQ))
                                cell.VerticalAlignment = Element.ALIGN_MIDDLE
                                cell.HorizontalAlignment = Element.ALIGN_CENTER
                                cell.BackgroundColor = iTextSharp.text.BaseColor.CYAN
                                cell.BorderWidth = 0.2F
                                cell.MinimumHeight = RowheigtW
                                Table2.AddCell(cell)

                                CümleÖğretmenBilgileri = "GENEL TOPLAM"
                                cell = New iTextSharp.text.pdf.PdfPCell(New iTextSharp.text.Phrase(CümleÖğretmenBilgileri, FontGQ))
                                cell.VerticalAlignment = Element.ALIGN_MIDDLE
                                cell.HorizontalAlignment = Element.ALIGN_CENTER
                                cell.BackgroundColor = iTextSharp.text.BaseColor.CYAN
                                cell.BorderWidth = 0.2F
                                cell.MinimumHeight = RowheigtW
                                Table2.AddCell(cell)

                                satır = sat

                            Else

                                CümleÖğretmenBilgileri = .Rows(sat).Cells(5).Value  'EKDERS TÜRÜ

                                cell = New iTextSharp.text.pdf.PdfPCell(New iTextSharp.text.Phrase(CümleÖğretmenBilgileri, Font6))
                                cell.VerticalAlignment = Element.ALIGN_MIDDLE
                                cell.HorizontalAlignment = Element.ALIGN_CENTER
                                cell.BorderWidth = 0.2F
                                cell.MinimumHeight = RowheigtW
                                Table2.AddCell(cell)

                                'ay  toplamı
                                CümleÖğretmenBilgileri = .Rows(sat).Cells(.ColumnCount - 3).Value
                                cell = New iTextSharp.text.pdf.PdfPCell(New iTextSharp.text.Phrase(CümleÖğretmenBilgileri, Font6))
                                cell.VerticalAlignment = Element.ALIGN_MIDDLE
                                cell.HorizontalAlignment = Element.ALIGN_CENTER
                                cell.BorderWidth = 0.2F
                                cell.MinimumHeight = RowheigtW
                                Table2.AddCell(cell)

                                'genel toplam sayısı toplam sutunu olduğu için -2
                                CümleÖğretmenBilgileri = .Rows(sat).Cells(.ColumnCount - 2).Value

                                cell = New iTextSharp.text.pdf.PdfPCell(New iTextSharp.text.Phrase(CümleÖğretmenBilgileri, Font6))
                                cell.VerticalAlignment = Element.ALIGN_MIDDLE
                                cell.HorizontalAlignment = Element.ALIGN_CENTER
                                cell.BorderWidth = 0.2F
                                cell.MinimumHeight = RowheigtW
                                Table2.AddCell(cell)

                                ' Appending "" turns a Nothing cell into an empty string, so only
                                ' non-empty notes are added, each on its own line after a leading
                                ' newline.
                                If (.Rows(sat).Cells(.ColumnCount - 1).Value & "") <> "" Then CümleAçıklama = CümleAçıklama & vbNewLine & _
                                   .Rows(sat).Cells(.ColumnCount - 1).Value.ToString


                                '--dÖNGÜ İLK KOD  İLE BAŞLADIĞI İÇİN İLK TARİHİN BAŞLADIĞI YERDEN TUTALIM
                                satır = sat

                            End If
                        End If

                    Next

                    Doc.Add(Table2)


                    '---AÇIKLAMA SATIRI---

                    Dim Table3 As iTextSharp.text.pdf.PdfPTable = New iTextSharp.text.pdf.PdfPTable(1)
                    Table3.TotalWidth = Doc.PageSize.Width - Doc.LeftMargin - Doc.RightMargin
                    Table3.LockedWidth = True
                    Table3.SpacingAfter = 2.0F

                    ' The notes gathered from every matched row go into one borderless cell; when
                    ' there are none, the cell shows only the caption.
                    CümleÖğretmenBilgileri = "AÇIKLAMA: " & vbNewLine & CümleAçıklama
                    cell = New iTextSharp.text.pdf.PdfPCell(New iTextSharp.text.Phrase(CümleÖğretmenBilgileri, Font6))
                    cell.VerticalAlignment = Element.ALIGN_MIDDLE
                    cell.BorderWidth = 0
                    cell.MinimumHeight = RowheigtW
                    Table3.AddCell(cell)

                    Doc.Add(Table3)


                    ' Closing the document flushes the PDF to yenidosyaAdı; the stamping step
                    ' below reads that finished file back.
                    Doc.Close()


                    ' When DemoBoolean is False, the plain PDF is replaced by a stamped copy and
                    ' then deleted, so yenidosyaAdı does not remain in the chosen folder.
                    If ptjModul.DemoBoolean = False Then
                        Dim pdfReader As iTextSharp.text.pdf.PdfReader = Nothing
                        Dim pdfStamper As iTextSharp.text.pdf.PdfStamper = Nothing

                        Dim img As iTextSharp.text.Image = Nothing
                        Dim waterMark As iTextSharp.text.pdf.PdfContentByte = Nothing
                        Dim pageSize As iTextSharp.text.Rectangle = Nothing
                        SayfaNo = 0

                        Dim ImgYolu As String = Application.StartupPath & "\img.jpg"
                        ' Every teacher's stamped copy goes to this one path under the startup
                        ' folder, and FileMode.Create replaces the copy written for the previous
                        ' teacher.
                        Dim SaveTo As String = Application.StartupPath & "\puantajdemorapor.pdf"
                        pdfReader = New iTextSharp.text.pdf.PdfReader(yenidosyaAdı)
                        pageSize = pdfReader.GetPageSizeWithRotation(1)
                        Dim demoAkışı As New FileStream(SaveTo, FileMode.Create)
                        pdfStamper = New iTextSharp.text.pdf.PdfStamper(pdfReader, demoAkışı)
                        Dim x, y As Single

                        ' When img.jpg is missing, the user is warned, the plain PDF just written
                        ' is deleted and the sub exits, so no later teacher is processed and the
                        ' completion message is not shown.
                        DosyaSilmeKontrolü = System.IO.File.Exists(ImgYolu)
                        If DosyaSilmeKontrolü = False Then
                            MsgBox("Programı DEMO olarak çalıştırdığınız için raporlar bölümünü kullanamazsınız.", MsgBoxStyle.Critical, "UYARI")
                            demoAkışı.Close()
                            System.IO.File.Delete(yenidosyaAdı)
                            Exit Sub
                        End If

                        img = iTextSharp.text.Image.GetInstance(ImgYolu)
                        ' An image larger than the page in either direction is scaled to fit and
                        ' then centred; a smaller one is centred at its own size. For example, a
                        ' 300 x 200 image on a 595 x 420 page is placed at x = 147.5, y = 110.
                        If (img.Width > pageSize.Width) OrElse (img.Height > pageSize.Height) Then
                            img.ScaleToFit(pageSize.Width, pageSize.Height)
                            x = (pageSize.Width - img.ScaledWidth) / 2
                            y = (pageSize.Height - img.ScaledHeight) / 2
                        Else
                            x = (pageSize.Width - img.Width) / 2
                            y = (pageSize.Height - img.Height) / 2
                        End If
                        img.SetAbsolutePosition(x, y)

                        SayfaNo = pdfReader.NumberOfPages

                        For PageIndex As Integer = 1 To SayfaNo
                            ' GetUnderContent draws beneath the existing page content, so the
                            ' image sits behind the tables on every page, from 1 through
                            ' NumberOfPages.
                            waterMark = pdfStamper.GetUnderContent(PageIndex)
                            waterMark.AddImage(img)
                        Next

                        ' The stamper is closed first so its output is complete. The reader is
                        ' closed before the source file is deleted.
                        pdfStamper.Close()
                        demoAkışı.Close() ' this iTextSharp port leaves the output stream open
                        pdfReader.Close()

                        DosyaSilmeKontrolü = System.IO.File.Exists(yenidosyaAdı)
                        If DosyaSilmeKontrolü Then
                            System.IO.File.Delete(yenidosyaAdı)
                        End If

                    Else
                    End If

                Next

            End With
            ' Shown once after the loop ends, and only when the loop finishes without an error or
            ' the missing-image exit.
            MsgBox("ÖĞRETMEN EKDERS BİLGİLERİ HAZIRLANDI.", vbInformation, "BİLGİ")
        End If
Son:
        Exit Sub
Hata:
        Realhata(Err.Number, Err.Description)
    End Sub

    '-------SRC TARİHLRİ-----------------'

    Public Sub DTgöster()

        ' Rowind must be a valid row index of GridPersonel; it positions the cell pickers and
        ' supplies their starting values.
        With GridPersonel
            If .Rows.Count <= 0 Then Exit Sub
            ' The controls are hidden while they are moved and shown again at the end by
            ' DTvibTrue. If an exception occurs on the way, they stay hidden.
            DTvibFalse()

            Dim Pt As New Point
            Dim Sz As New Size

            '--------chcek box hizala
            Pt = .GetColumnDisplayRectangle(1, False).Location
            Pt.X = Pt.X + .Location.X
            Pt.Y = Pt.Y + .Location.Y + 2
            ' The checkbox is 4 pixels shorter than the column 1 header and shifted down 2, so it
            ' sits inside the header border.
            Sz.Height = .Columns(1).HeaderCell.Size.Height - 4
            Sz.Width = .Columns(1).HeaderCell.Size.Width
            CBoxTümü.Location = Pt
            CBoxTümü.Size = Sz
            '------------------------
            '---BAŞLANGIÇ SÜTÜNU
            Pt = .GetCellDisplayRectangle(5, Rowind, False).Location
            Pt.X = Pt.X + .Location.X
            Pt.Y = Pt.Y + .Location.Y
            Sz = .GetCellDisplayRectangle(5, Rowind, False).Size
            DTbaşTarih.Location = Pt
            DTbaşTarih.Size = Sz

            ' The picker takes the cell's current value; a cell that Convert.ToDateTime cannot
            ' turn into a date throws here, and no error handler in this sub catches it.
            DTbaşTarih.Value = Convert.ToDateTime(.Rows(Rowind).Cells(5).Value)

            '----BİTİŞ SÜTÜN
            Pt = .GetCellDisplayRectangle(6, Rowind, False).Location
            Pt.X = Pt.X + .Location.X
            Pt.Y = Pt.Y + .Location.Y
            Sz = .GetCellDisplayRectangle(6, Rowind, False).Size
            DTsonTarih.Location = Pt
            DTsonTarih.Size = Sz
            DTsonTarih.Value = Convert.ToDateTime(.Rows(Rowind).Cells(6).Value)


            '--------------header kısmı
            'SÜTUN BAŞLIK
            Pt = .GetColumnDisplayRectangle(5, False).Location
            Pt.X = Pt.X + .Location.X
            Pt.Y = Pt.Y + .Location.Y
            ' The header pickers are 2 pixels shorter than their header cells, so the header's
            ' bottom border stays visible.
            Sz.Height = .Columns(5).HeaderCell.Size.Height - 2
            Sz.Width = .Columns(5).HeaderCell.Size.Width
            DTbaşTarih0.Location = Pt
            DTbaşTarih0.Size = Sz
            '------------------------
            Pt = .GetColumnDisplayRectangle(6, False).Location
            Pt.X = Pt.X + .Location.X
            Pt.Y = Pt.Y + .Location.Y
            Sz.Height = .Columns(6).HeaderCell.Size.Height - 2
            Sz.Width = .Columns(6).HeaderCell.Size.Width
            DTSonTarih0.Location = Pt
            DTSonTarih0.Size = Sz
            '------------------------
        End With

        DTvibTrue()

    End Sub
    ''' <summary>
    ''' Together with DTvibTrue, this covers the same five overlay controls, so the two calls switch
    ''' the whole overlay off and on as a unit.
    ''' </summary>
    Public Sub DTvibFalse()
        DTbaşTarih.Visible = False
        DTbaşTarih0.Visible = False
        DTsonTarih.Visible = False
        DTSonTarih0.Visible = False
        CBoxTümü.Visible = False
    End Sub
    Public Sub DTvibTrue()
        DTbaşTarih.Visible = True
        DTsonTarih.Visible = True
        DTbaşTarih0.Visible = True
        DTSonTarih0.Visible = True
        CBoxTümü.Visible = True
    End Sub

    ''' <summary>
    ''' Resizing changes column and cell rectangles, so the overlay is laid out again to follow
    ''' them.
    ''' </summary>
    Private Sub GridPersonel_Resize(sender As Object, e As EventArgs) Handles GridPersonel.Resize
        DTgöster()
    End Sub

    Private Sub GridDefter_CellPainting(sender As Object, e As System.Windows.Forms.DataGridViewCellPaintingEventArgs) Handles GridDefter.CellPainting
        '--defler default oluyorsa değişiklik yap
        If e.RowIndex = -1 Or e.RowIndex = 1 Then 'ötretmen adı bilgisinde kategori olur
            ' The range is columns 6 through ColumnCount - 8. For example, with 20 columns,
            ' columns 6 to 12 are rotated.
            If e.ColumnIndex > 5 And e.ColumnIndex < GridDefter.ColumnCount - 7 Then
                e.PaintBackground(e.CellBounds, True)
                ' Moving the origin to the cell's bottom-left corner and rotating by 270 degrees
                ' makes the text run upward from the bottom; the 5,5 offset keeps it off the
                ' border.
                e.Graphics.TranslateTransform(e.CellBounds.Left, e.CellBounds.Bottom)
                e.Graphics.RotateTransform(270.0!)
                e.Graphics.DrawString(e.FormattedValue.ToString, e.CellStyle.Font, Brushes.Black, 5, 5)
                ' The transform is reset before returning, so painting of later cells is not
                ' rotated. Handled = True stops the grid from painting the cell again over the
                ' rotated text.
                e.Graphics.ResetTransform()
                e.Handled = True
            End If
        End If
    End Sub

    Private Sub GridPuantaj_CellPainting(sender As Object, e As System.Windows.Forms.DataGridViewCellPaintingEventArgs) Handles GridPuantaj.CellPainting
        '--defler default oluyorsa değişiklik yap

        If e.RowIndex = -1 Then 'ötretmen adı bilgisinde
            ' Only header cells of columns 6 through ColumnCount - 4 are rotated here. For
            ' example, with 20 columns that is 6 to 16, which leaves the last three columns read
            ' by the PDF routine unrotated.
            If e.ColumnIndex > 5 And e.ColumnIndex < GridPuantaj.ColumnCount - 3 Then
                e.PaintBackground(e.CellBounds, True)
                e.Graphics.TranslateTransform(e.CellBounds.Left, e.CellBounds.Bottom)
                e.Graphics.RotateTransform(270.0!)
                e.Graphics.DrawString(e.FormattedValue.ToString, e.CellStyle.Font, Brushes.Black, 5, 5)
                e.Graphics.ResetTransform()
                e.Handled = True
            End If
        End If
    End Sub

    Private Sub GridDefter_CellEndEdit(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles GridDefter.CellEndEdit
        ' DefRowind is set before DefterTopla runs, so the recalculation sees the row just edited.
        DefRowind = e.RowIndex
        DefterTopla()
    End Sub

    Private Sub GridPuantaj_CellMouseClick(sender As Object, e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles GridPuantaj.CellMouseClick
        ' RowindPTJ is updated on every click, including header clicks where RowIndex is -1.
        RowindPTJ = e.RowIndex

        If e.Button = MouseButtons.Right AndAlso e.RowIndex >= 0 AndAlso e.ColumnIndex >= 0 Then
            ' A right-click first makes the clicked cell current, so the context menu acts on that
            ' cell; MousePosition is in screen coordinates, which is what Show expects.
            GridPuantaj.CurrentCell = GridPuantaj.Rows(e.RowIndex).Cells(e.ColumnIndex)
            ContextMenuStrip1.Show(MousePosition)

        End If

    End Sub

    Private Sub TxtStrYük_LostFocus(sender As Object, e As EventArgs) Handles TxtStrYük.LostFocus
        ' Val reads the leading number, so empty or non-numeric text gives 0 and becomes 12. Text
        ' such as "15x" gives 15 and is left unchanged.
        If Val(TxtStrYük.Text) < 12 Then TxtStrYük.Text = 12
    End Sub
    Private Sub GridPersonel_CellMouseUp(sender As Object, e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles GridPersonel.CellMouseUp
        ' Releasing the mouse on a cell can change column widths or the row in Rowind, so the
        ' overlay is placed again.
        DTgöster()
    End Sub

    ''' <summary>
    ''' Scrolling moves the cells, so the pickers and checkbox are moved with them.
    ''' </summary>
    Private Sub GridPersonel_Scroll(sender As Object, e As System.Windows.Forms.ScrollEventArgs) Handles GridPersonel.Scroll
        DTgöster()
    End Sub

End Class
