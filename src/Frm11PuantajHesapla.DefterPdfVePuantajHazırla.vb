' Builds a landscape attendance-register PDF from GridDefter and sets up and fills the GridPuantaj
' timesheet grid, with the related click handlers. BtnDefterOlustur_Click fills GridDefter through
' DefterHazırla and DefterePersonelAl. DefterPDF then prints GridDefter from row 3 down, reading
' day names from row 0 and DEVAMSIZ markers from row 1 to colour cells. PuantajHazırla builds
' GridPuantaj as six fixed columns, one column per date and three trailing columns, plus hidden
' rows 0 and 1. TatilAl must run after it, because it parses the date headers of columns 6 to
' ColumnCount-4 and writes each day's holiday code into row 1.
Imports System.IO
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports System.Math
Imports System.Drawing.Color
Imports System.Drawing.Printing
Imports System.Environment
Imports System.Windows.Forms.VisualStyles.VisualStyleElement.Button

Partial Public Class Frm11PuantajHesapla
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes GridDefter as a table plus a three-cell signature footer into a PDF next to the
    ''' executable. It then hands that file to AddHeaderToPDFDefter and deletes it. Cell colours
    ''' come from GridDefter's row 0 (day names), row 1 (DEVAMSIZ marker) and the cell's own code
    ''' letter.
    ''' </summary>
    Public Sub DefterPDF()
        Dim dosyaVar As Boolean
        Dim sayac As Integer = 0
        Dim dosyaAdi As String = "devamsızlıkdefteri"
        Dim pdfYolu As String
        Dim toplam As Integer
        Dim baslangicSutun As Integer
        Dim belge As Document
        Dim yaziTipi As BaseFont
        Dim font11Kalin, font9Kalin, font8Kalin, font8Normal, font7Normal, font7Kalin, font6Normal, font6Kalin, font5Normal, font5Kalin As iTextSharp.text.Font
        Dim satirSayisi As Integer
        Dim sutunSayisi As Integer
        Dim hucre As PdfPCell
        Dim genislikler() As Integer
        Dim gunAdi As String
        Dim baslikTablo As PdfPTable
        Dim altTablo As PdfPTable
        Dim altGenislikler() As Single
        Dim aciklama As String
        Dim yukseklik As Single
        Dim islem As Process

10:     pdfYolu = Application.StartupPath & "\" & dosyaAdi & sayac & ".pdf"
        ' When an earlier file with this name exists it is opened, a returned viewer process is
        ' killed and waited for, and the file deleted. Any failure in that step jumps back to label
        ' 10 with a higher counter, so the PDF may be written under a numbered name instead.
        Try
            dosyaVar = File.Exists(pdfYolu)
            If dosyaVar Then
                islem = Process.Start(pdfYolu)
                If islem IsNot Nothing Then islem.Kill() : islem.WaitForExit()
                File.Delete(pdfYolu)
            End If
        Catch ex As Exception
            sayac = sayac + 1
            GoTo 10
        End Try

        toplam = 0
        baslangicSutun = 6
        ' Landscape A4 with 20-point side and bottom margins and a 100-point top margin. Every
        ' table below is sized to the page width minus the two side margins.
        belge = New Document(PageSize.A4.Rotate(), 20, 20, 100, 20)
        PdfWriter.GetInstance(belge, New FileStream(pdfYolu, FileMode.OpenOrCreate))
        ' Tahoma is loaded by absolute path with Identity-H encoding and embedded, so characters
        ' such as İ, Ş and Ü print correctly. If the file is missing at that path, CreateFont
        ' throws.
        yaziTipi = BaseFont.CreateFont("C:\windows\fonts\tahoma.ttf", BaseFont.IDENTITY_H, BaseFont.EMBEDDED)
        font11Kalin = New iTextSharp.text.Font(yaziTipi, 11, iTextSharp.text.Font.BOLD)
        font9Kalin = New iTextSharp.text.Font(yaziTipi, 9, iTextSharp.text.Font.BOLD)
        font8Kalin = New iTextSharp.text.Font(yaziTipi, 8, iTextSharp.text.Font.BOLD)
        font8Normal = New iTextSharp.text.Font(yaziTipi, 8, iTextSharp.text.Font.NORMAL)
        font7Normal = New iTextSharp.text.Font(yaziTipi, 7, iTextSharp.text.Font.NORMAL)
        font7Kalin = New iTextSharp.text.Font(yaziTipi, 7, iTextSharp.text.Font.BOLD)
        font6Normal = New iTextSharp.text.Font(yaziTipi, 6, iTextSharp.text.Font.NORMAL)
        font6Kalin = New iTextSharp.text.Font(yaziTipi, 6, iTextSharp.text.Font.BOLD)
        font5Normal = New iTextSharp.text.Font(yaziTipi, 5, iTextSharp.text.Font.NORMAL)
        font5Kalin = New iTextSharp.text.Font(yaziTipi, 5, iTextSharp.text.Font.BOLD)
        If Not belge.IsOpen() Then belge.Open()

        satirSayisi = GridDefter.Rows.Count
        sutunSayisi = GridDefter.Columns.Count
        hucre = New PdfPCell(New Phrase("", font5Normal))
        ' Relative column weights. For example, with 40 columns: columns 0, 3, 4 and 5 weigh 2;
        ' columns 1 and 2 weigh 5; columns 33 to 39 (i ≥ 40-7) weigh 3; columns 6 to 32 weigh 1.
        ' The total is 66, so each weight-1 column gets about 802/66 ≈ 12 points.
        ReDim genislikler(sutunSayisi - 1)
        For i = 0 To sutunSayisi - 1
            If i = 0 Then
                genislikler(i) = 2
            ElseIf i = 1 Or i = 2 Then
                genislikler(i) = 5
            ElseIf i = 3 Then
                genislikler(i) = 2
            ElseIf i = 4 Then
                genislikler(i) = 2
            ElseIf i = 5 Then
                genislikler(i) = 2
            ElseIf Not (i < sutunSayisi - 7) Then
                genislikler(i) = 3
            Else
                genislikler(i) = 1
            End If
        Next i

        gunAdi = ""
        With GridDefter
            ' LockedWidth makes TotalWidth binding, so SetWidths only sets the proportions within
            ' that fixed width.
            Dim tablo As New PdfPTable(sutunSayisi)
            tablo.TotalWidth = belge.PageSize.Width - belge.LeftMargin - belge.RightMargin
            tablo.LockedWidth = True
            tablo.SetWidths(genislikler)
            Dim satirYuksekligi As Double = 16
            ' Rows 0 to 2 are not printed as table rows. Rows 0 and 1 are still read for every
            ' cell to decide weekend and DEVAMSIZ colouring.
            For satir = 3 To .Rows.Count - 1
                For sutun = 0 To .ColumnCount - 1
                    ' Appending "" turns an empty (Nothing) cell into an empty string before it
                    ' goes into the form-level Yazi.
                    Yazi = .Rows(satir).Cells(sutun).Value & ""
                    If sutun = 1 Then
                        hucre = New PdfPCell(New Phrase(Yazi, font5Kalin))
                    ElseIf sutun = 2 Then
                        ' Column 2 is cut to its first 16 characters so long text does not widen
                        ' the row.
                        Yazi = Mid(.Rows(satir).Cells(sutun).Value & "", 1, 16)
                        hucre = New PdfPCell(New Phrase(Yazi, font5Normal))
                    Else
                        hucre = New PdfPCell(New Phrase(Yazi, font5Normal))
                    End If
                    hucre.MinimumHeight = satirYuksekligi
                    hucre.HorizontalAlignment = Element.ALIGN_CENTER
                    hucre.VerticalAlignment = Element.ALIGN_MIDDLE
                    hucre.BorderWidth = 0.2F
                    ' The colour checks run in order and each one overwrites the previous. A cell
                    ' in a DEVAMSIZ column that falls on "Cmt" and holds "R" therefore ends up
                    ' OrangeRed, not LightCyan or Yellow.
                    If .Rows(1).Cells(sutun).Value = "DEVAMSIZ" Then
                        hucre.BackgroundColor = New BaseColor(Color.LightCyan)
                    End If
                    gunAdi = .Rows(0).Cells(sutun).Value & ""
                    If gunAdi = "Cmt" Or gunAdi = "Paz" Then
                        hucre.BackgroundColor = New BaseColor(Color.Yellow)
                    End If
                    ' These are the staff absence letters listed in the footer legend; "G" is
                    ' coloured separately below.
                    If Yazi = "R" Or Yazi = "İ" Or Yazi = "S" Or Yazi = "D" Or Yazi = "Ü" Or Yazi = "O" Then
                        hucre.BackgroundColor = New BaseColor(Color.OrangeRed)
                    End If
                    If Yazi = "G" Then
                        hucre.BackgroundColor = New BaseColor(Color.LightGreen)
                    End If
                    tablo.AddCell(hucre)
                    ' Adds the second-to-last column of every printed row into toplam. Val gives 0
                    ' for empty or non-numeric text, so such rows add nothing.
                    If sutun = .ColumnCount - 2 Then
                        toplam = toplam + Val(.Rows(satir).Cells(sutun).Value)
                    End If
                Next sutun
            Next satir
            belge.Add(tablo)
        End With

        baslikTablo = New PdfPTable(1)
        baslikTablo.HorizontalAlignment = Element.ALIGN_LEFT
        baslikTablo.TotalWidth = belge.PageSize.Width - belge.LeftMargin - belge.RightMargin
        baslikTablo.LockedWidth = True

        ' Footer proportions 3:12:3 over about 802 points give roughly 134 points for each
        ' signature cell and 535 points for the legend in the middle.
        altTablo = New PdfPTable(3)
        altTablo.HorizontalAlignment = Element.ALIGN_LEFT
        altTablo.WidthPercentage = 100
        altTablo.SpacingBefore = 10
        altTablo.SpacingAfter = 10
        altTablo.TotalWidth = belge.PageSize.Width - belge.LeftMargin - belge.RightMargin
        altTablo.LockedWidth = True
        altGenislikler = New Single() {3, 12, 3}
        altTablo.SetWidths(altGenislikler)

        ' Left footer cell: the leading line break pushes "DÜZENLEYEN" down, followed by the
        ' form-level DüzenAdSoyad and DüzenÜnvan values.
        hucre = New PdfPCell(New Phrase(vbCrLf & "DÜZENLEYEN" & vbCrLf & DüzenAdSoyad & vbCrLf & DüzenÜnvan, font8Normal))
        hucre.MinimumHeight = 10
        hucre.HorizontalAlignment = Element.ALIGN_CENTER
        hucre.VerticalAlignment = Element.ALIGN_MIDDLE
        hucre.Border = iTextSharp.text.Rectangle.NO_BORDER
        altTablo.AddCell(hucre)

        aciklama = ""
        ' The legend explains the staff letters coloured above and the day codes that TatilAl
        ' writes into GridPuantaj's row 1.
        aciklama = ".....: DEVAMSIZLIK KODLARI :....."
        aciklama &= vbCrLf & "(PERSONEL...:      R:RAPORLU,           S:SEVKLİ,              D:DEVAMSIZ,            İ:İZİNLİ,            G:GÖREVLİ-İZİNLİ,      Ü:ÜCRETSİZ İZİNLİ,     O:DOĞUM İZNİ)"
        aciklama &= vbCrLf & "(GÜN............:      RT:RESMİ TATİL,    YT:YAZ TATİLİ,      ŞT: ŞUBAT TATİLİ,    AT: ARA TATİL,   İİ: İDARİ İZİN,            YG: YARIM GÜN,          SD: SEMİNER DÖNEMİ)"
        yukseklik = 10
        hucre = New PdfPCell(New Phrase(aciklama, font6Normal))
        hucre.MinimumHeight = yukseklik
        hucre.HorizontalAlignment = Element.ALIGN_LEFT
        hucre.VerticalAlignment = Element.ALIGN_MIDDLE
        hucre.Border = iTextSharp.text.Rectangle.NO_BORDER
        altTablo.AddCell(hucre)

        ' Right footer cell leaves a blank date line to be filled in by hand, above OnayAdSoyad
        ' and the principal's title.
        hucre = New PdfPCell(New Phrase("....../....../20......" & vbCrLf & OnayAdSoyad & vbCrLf & "Okul Müdürü", font8Normal))
        hucre.MinimumHeight = yukseklik
        hucre.HorizontalAlignment = Element.ALIGN_CENTER
        hucre.VerticalAlignment = Element.ALIGN_MIDDLE
        hucre.Border = iTextSharp.text.Rectangle.NO_BORDER
        altTablo.AddCell(hucre)
        belge.Add(altTablo)

        ' Closing the document finishes writing the file, so this must come before
        ' AddHeaderToPDFDefter reads pdfYolu. The file at pdfYolu is deleted straight after that
        ' call returns.
        belge.Close()
        AddHeaderToPDFDefter(pdfYolu)
        If File.Exists(pdfYolu) Then File.Delete(pdfYolu)
    End Sub

    Private Sub GridDefter_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles GridDefter.CellContentClick
    End Sub

    ''' <summary>
    ''' Both export buttons are disabled first and re-enabled only when GridDefter has more than
    ''' three rows. That means at least one row exists beyond rows 0 to 2, which DefterPDF does not
    ''' print.
    ''' </summary>
    Private Sub BtnDefterOlustur_Click(sender As Object, e As EventArgs) Handles BtnDefterOlustur.Click
        BtnDefterExcelAktar.Enabled = False
        BtnDefterPDFaktar.Enabled = False
        DefterHazırla()
        DefterePersonelAl()
        If GridDefter.Rows.Count > 3 Then
            BtnDefterExcelAktar.Enabled = True
            BtnDefterPDFaktar.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds GridPuantaj from scratch. Columns 0 to 5 hold person data. Each day from
    ''' PuantajBaşTarih to PuantajBitTarih, both included, gets its own editable column. The last
    ''' three columns are TOPLAM, GENEL TOPLAM and Aciklama.
    ''' </summary>
    Public Sub PuantajHazırla()

        With GridPuantaj
            .Rows.Clear()
            .Columns.Clear()


            Dim dtm1 As DateTime
            Dim dtm2 As DateTime
            Dim dtm3 As DateTime
            Dim tarih1 As String
            Dim GünAdi As String
            Dim yıl As String
            Dim Ay As String
            Dim gun As String
            Dim tarihDonusum As Double
            Dim gunbir As String
            Dim aybir As String
            Dim yılbir As String
            Dim tarihdonusumbir As Double

            Dim Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
            Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn
            Column1.HeaderText = "SIRA"
            Column1.FillWeight = 25
            Column1.ReadOnly = True
            Column1.DefaultCellStyle.Font = New System.Drawing.Font("Arial", 7)
            .Columns.Add(Column1)

            Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn
            Column1.HeaderText = "TCNO"
            Column1.FillWeight = 40
            Column1.ReadOnly = True
            Column1.DefaultCellStyle.Font = New System.Drawing.Font("Arial", 7)
            .Columns.Add(Column1)

            Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn
            Column1.HeaderText = "AD SOYAD"
            Column1.FillWeight = 75
            Column1.ReadOnly = True
            Column1.DefaultCellStyle.Font = New System.Drawing.Font("Arial", 8)
            .Columns.Add(Column1)

            Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn
            Column1.HeaderText = "GÖREVİ"
            Column1.FillWeight = 75
            Column1.ReadOnly = True
            Column1.DefaultCellStyle.Font = New System.Drawing.Font("Arial", 7)
            .Columns.Add(Column1)

            Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn
            Column1.HeaderText = "KOD"
            Column1.FillWeight = 25
            Column1.ReadOnly = True
            Column1.DefaultCellStyle.Font = New System.Drawing.Font("Arial", 7)
            .Columns.Add(Column1)

            Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn
            Column1.HeaderText = "EKDERS TÜRÜ"
            Column1.FillWeight = 50
            Column1.ReadOnly = True
            Column1.DefaultCellStyle.Font = New System.Drawing.Font("Arial", 7)
            .Columns.Add(Column1)

            ' Adds two rows whose first cell is "0". Row 0 receives each date column's day name;
            ' row 1 is left for the holiday codes TatilAl writes. Both rows are hidden.
            Dim SatırDeğerleri() As String = {"0"}
            .Rows.Add(SatırDeğerleri)
            Dim SatırDeğerleri1() As String = {"0"}
            .Rows.Add(SatırDeğerleri1)

            .Rows(0).DefaultCellStyle.BackColor = Color.LightGray
            .Rows(0).Visible = False
            .Rows(1).DefaultCellStyle.BackColor = Color.LightGray
            .Rows(1).Visible = False

            dtm1 = CDate(PuantajBaşTarih)
            GünNo = Weekday(dtm1, FirstDayOfWeek.Sunday)          'Puantajın Başlangıç Gününden Pazartesi Gününe Kadar Çıkacak

            dtm3 = dtm1
            Do While True

                ' The header text uses dd.MM.yyyy, which TatilAl later parses back into a date.
                tarih1 = Format(dtm3, "dd.MM.yyyy")
                GünAdi = GünAdıAl(dtm3)
                yıl = dtm3.Year
                Ay = dtm3.Month
                gun = dtm3.Day
                ' Month and day are padded to two digits so yyyyMMdd values compare correctly as
                ' numbers. Month 3 and day 5 become "03" and "05", giving year×10000 + 305.
                If Len(Ay) = 1 Then Ay = "0" & Ay
                If Len(gun) = 1 Then gun = "0" & gun
                tarihDonusum = Val(yıl & Ay & gun)
                ' The end date is parsed and converted again on every pass, but its value does not
                ' change inside the loop.
                dtm2 = Convert.ToDateTime(PuantajBitTarih)
                yılbir = dtm2.Year
                aybir = dtm2.Month
                gunbir = dtm2.Day
                If Len(aybir) = 1 Then aybir = "0" & aybir
                If Len(gunbir) = 1 Then gunbir = "0" & gunbir
                tarihdonusumbir = Val(yılbir & aybir & gunbir)

                ' The loop stops on the first day after the end date. If the end date is before
                ' the start date, no date columns are added at all.
                If tarihDonusum > tarihdonusumbir Then Exit Do

                Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn
                Column1.HeaderText = tarih1
                Column1.FillWeight = 15
                Column1.ReadOnly = False
                Column1.DefaultCellStyle.Font = New System.Drawing.Font("Arial", 7)
                .Columns.Add(Column1)
                ' The day name goes into hidden row 0 of the new column. DefterPDF reads the same
                ' "Cmt"/"Paz" names from its own grid's row 0.
                .Rows(0).Cells(.ColumnCount - 1).Value = GünAdi
                If GünAdi = "Cmt" Or GünAdi = "Paz" Then
                    .Columns(.ColumnCount - 1).DefaultCellStyle.BackColor = Color.Yellow

                End If

                ' Adding one calendar day handles month and year boundaries.
                dtm3 = DateAdd("d", 1, dtm3)
            Loop

            ' These three trailing columns are why TatilAl stops at ColumnCount-4.
            Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn
            Column1.HeaderText = "TOPLAM"
            Column1.FillWeight = 35
            Column1.ReadOnly = True
            Column1.DefaultCellStyle.Font = New System.Drawing.Font("Arial", 9)
            .Columns.Add(Column1)

            Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn
            Column1.HeaderText = "GENEL TOPLAM"
            Column1.FillWeight = 35
            Column1.ReadOnly = True
            Column1.DefaultCellStyle.Font = New System.Drawing.Font("Arial", 9)
            .Columns.Add(Column1)

            Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn
            Column1.HeaderText = "Aciklama"
            Column1.FillWeight = 125
            Column1.ReadOnly = True
            Column1.DefaultCellStyle.Font = New System.Drawing.Font("Arial", 8)
            .Columns.Add(Column1)

            ' Sorting is switched off so rows keep the order built here, including hidden rows 0
            ' and 1, which other code reaches by index.
            For i = 0 To .ColumnCount - 1
                .Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable
            Next i
        End With

    End Sub
    ''' <summary>
    ''' For each date column, loads the tatiller rows for that column's year and month. It copies
    ''' the field named after the day number into row 1 and colours the whole column by that code.
    ''' It also loads the fixed-holiday fields into form-level variables and, on "YG" days, the
    ''' half-day fields.
    ''' </summary>
    Public Sub TatilAl()
        With GridPuantaj
            Dim dtm As DateTime
            Dim yıll As String
            Dim sorgu As String
            ' Column 6 is the first date column, and ColumnCount-4 is the last one before the
            ' three trailing columns.
            For x = 6 To .ColumnCount - 4
                ' The header is converted to a date, formatted as dd.MM.yyyy and parsed again. The
                ' resulting day, month and year feed the query and the field lookup.
                dtm = CDate(Format(Convert.ToDateTime(.Columns(x).HeaderText), "dd.MM.yyyy"))
                GünNo = dtm.Day
                AyNo = dtm.Month
                yıll = dtm.Year
                YılNo = yıll


                rs = New ADODB.Recordset


                sorgu = "Select * from tatiller where yıl='" & YılNo & "' and ayno='" & AyNo & "'"


                rs.Open(sorgu, conn, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)
                ' A recordset that is both EOF and BOF is empty. Control then jumps straight to
                ' closing it, leaving that column's row 1 cell and colour unchanged.
                If rs.EOF And rs.BOF Then
                    GoTo ÇIK
                End If

                rs.MoveFirst()

                ' Every matching row is read. If several rows match a year and month, the values
                ' from the last row overwrite the earlier ones.
                Do Until rs.EOF = True


                    Ekim29 = rs.Fields("29ekim").Value & ""
                    Nisan23 = rs.Fields("23nisan").Value & ""
                    Mayıs19 = rs.Fields("19mayıs").Value & ""
                    Ocak1 = rs.Fields("1ocak").Value & ""
                    Mayıs1 = rs.Fields("1mayıs").Value & ""
                    ' The field name is the day number as text; for the 7th of the month the field
                    ' "7" is read.
                    .Rows(1).Cells(x).Value = rs.Fields(CStr(GünNo)).Value & ""



                    ' Only the listed codes recolour the column. Any other value keeps the
                    ' column's existing colour, such as weekend yellow from PuantajHazırla.
                    If Convert.ToString(.Rows(1).Cells(x).Value) = "AT" Then
                        .Columns(x).DefaultCellStyle.BackColor = Color.SteelBlue
                    ElseIf Convert.ToString(.Rows(1).Cells(x).Value) = "YT" Then
                        .Columns(x).DefaultCellStyle.BackColor = Color.LightPink
                    ElseIf Convert.ToString(.Rows(1).Cells(x).Value) = "ŞT" Then
                        .Columns(x).DefaultCellStyle.BackColor = Color.LightBlue
                    ElseIf Convert.ToString(.Rows(1).Cells(x).Value) = "SD" Then
                        .Columns(x).DefaultCellStyle.BackColor = Color.Aquamarine
                    ElseIf Convert.ToString(.Rows(1).Cells(x).Value) = "İİ" Then
                        .Columns(x).DefaultCellStyle.BackColor = Color.Aqua
                    ElseIf Convert.ToString(.Rows(1).Cells(x).Value) = "YG" Then
                        .Columns(x).DefaultCellStyle.BackColor = Color.PaleVioletRed
                    ElseIf Convert.ToString(.Rows(1).Cells(x).Value) = "X" Then
                        .Columns(x).DefaultCellStyle.BackColor = Color.Gray
                    ElseIf Convert.ToString(.Rows(1).Cells(x).Value) = "RT" Then
                        .Columns(x).DefaultCellStyle.BackColor = Color.IndianRed

                    End If
                    ' The half-day fields are form-level variables overwritten for each "YG"
                    ' column. After the loop they hold the values from the last "YG" date
                    ' processed.
                    If .Rows(1).Cells(x).Value = "YG" Then
                        ygnbt3 = rs.Fields("ygnbt3").Value & ""
                        ygnbt2 = rs.Fields("ygnbt2").Value & ""
                        ygnbt1 = rs.Fields("ygnbt1").Value & ""
                        ygddh = rs.Fields("ygddh").Value & ""
                        ygegzersiz = rs.Fields("ygegzersiz").Value & ""
                        ygdyk = rs.Fields("ygdyk").Value & ""
                        ygiyep = rs.Fields("ygiyep").Value & ""
                        ygdestek = rs.Fields("ygdestek").Value & ""
                        ygrehber = rs.Fields("ygrehber").Value & ""
                    End If


                    rs.MoveNext()

                Loop
ÇIK:            rs.Close()
                rs = Nothing

            Next x

        End With
    End Sub

    ''' <summary>
    ''' A click on column 1 flips that cell's boolean value. Convert.ToBoolean treats an empty cell
    ''' as False, so the first click on it stores True.
    ''' </summary>
    Private Sub GridPersonel_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles GridPersonel.CellClick
        With GridPersonel
            If e.RowIndex < 0 Then
                Exit Sub
            End If
            If e.ColumnIndex = 1 Then
                .Rows(e.RowIndex).Cells(e.ColumnIndex).Value = Not Convert.ToBoolean(.Rows(e.RowIndex).Cells(e.ColumnIndex).Value)
                If Convert.ToBoolean(.Rows(e.RowIndex).Cells(e.ColumnIndex).EditedFormattedValue) = True Then
                End If
            End If
        End With
        ' SeçimKontrol runs after any toggle, for every click on a data row whatever the column.
        SeçimKontrol()

        With GridPersonel
            ' Row-header clicks (ColumnIndex -1) return here, so they never move the selection or
            ' update Rowind.
            If e.RowIndex < 0 Or e.ColumnIndex < 0 Then
                Exit Sub
            End If
            .Rows(e.RowIndex).Cells(e.ColumnIndex).Selected = True
            .CurrentCell = .Rows(e.RowIndex).Cells(e.ColumnIndex)
            Rowind = e.RowIndex

        End With
    End Sub

    Private Sub BtnDefterExcelAktar_Click(sender As Object, e As EventArgs) Handles BtnDefterExcelAktar.Click

        ' When DemoBoolean compares equal to Nothing, a warning is shown and DefterExcelAktar is
        ' not called.
        If DemoBoolean = Nothing Then
            MsgBox("Programı demo olarak kullandığınız için Excel' e aktarma işlemi iptal edildi.", MsgBoxStyle.Critical, "UYARI")
            Exit Sub
        End If

        DefterExcelAktar()

    End Sub


End Class
