' Builds a PDF bank list of the rows in GridÖgretmenler and opens it. Each row's IBAN comes from
' İbanno and its net amount from TxtNET after ÖgretmenSec runs. The handler first picks a free
' output file next to the executable, then writes a header, a column header, one table per grid
' row, a totals row and a signature block. When DemoBoolean is False, an image is stamped under
' every page into a second file, the first file is deleted and the stamped copy is opened;
' otherwise the first file is opened.
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports System.IO
Partial Public Class Frm551Bordro
    Inherits System.Windows.Forms.Form

    Private Sub BtnBankaList_Click(sender As Object, e As EventArgs) Handles BtnBankaList.Click
        ' Suffix added to the file name; it grows only when handling an existing file throws, e.g.
        ' File.Delete on a file another process still holds open, so "ücretli-banka-listesi0.pdf"
        ' gives way to "...1.pdf".
        Dim nIndex As Integer = 0
        Dim FileName As String = "ücretli-banka-listesi"
        Dim fullFAdi As String

        ' Leaves the loop on the first name that either does not exist or was deleted. The file at
        ' fullFAdi is therefore absent when the writer opens it, so OpenOrCreate in effect creates
        ' a new file.
        Do While True
            fullFAdi = Application.StartupPath & "\" & FileName & nIndex & ".pdf"
            Try
                If System.IO.File.Exists(fullFAdi) Then
                    ' Process.Start can return Nothing when the document is handed to an already
                    ' running viewer, so Kill and WaitForExit run only when a process object comes
                    ' back.
                    Dim islem As Process = Process.Start(fullFAdi)
                    If islem IsNot Nothing Then islem.Kill() : islem.WaitForExit()
                    System.IO.File.Delete(fullFAdi)
                End If
            Catch ex As Exception
                nIndex = nIndex + 1
                Continue Do
            End Try
            Exit Do
        Loop

        SabitlerBilgiAl()
        ' Overwritten with 6 before the main tables are built; this value is not used for any
        ' table.
        Dim toplamColumn = 5
        Dim belge As New Document(PageSize.A4, 20, 20, 20, 20)
        PdfWriter.GetInstance(belge, New FileStream(fullFAdi, FileMode.OpenOrCreate))

        Dim tablo41 As New PdfPTable(2)
        tablo41.SpacingAfter = 4
        ' A4 in iTextSharp is 595 points wide, so locked width is 595 - 20 - 20 = 555 points; the
        ' 1:11 weights below give about 46 and 509 points.
        tablo41.TotalWidth = belge.PageSize.Width - belge.LeftMargin() -
                            belge.RightMargin()
        tablo41.LockedWidth = True
        Dim widthsm41 As Single() = New Single() {1, 11}
        tablo41.SetWidths(widthsm41)
        Dim SatirYükseklik As Double = 20.0
        Dim fonttahoma = BaseFont.CreateFont("C:\windows\fonts\tahoma.ttf",
                                         BaseFont.IDENTITY_H, BaseFont.EMBEDDED)
        Dim fontbaslik13 = New iTextSharp.text.Font(fonttahoma, 13, iTextSharp.text.Font.BOLD)
        Dim fontbaslik11 = New iTextSharp.text.Font(fonttahoma, 11, iTextSharp.text.Font.BOLD)
        Dim fontbaslik9 = New iTextSharp.text.Font(fonttahoma, 9, iTextSharp.text.Font.BOLD)
        Dim fontbaslik8 = New iTextSharp.text.Font(fonttahoma, 8, iTextSharp.text.Font.BOLD)
        Dim fontbaslik7 = New iTextSharp.text.Font(fonttahoma, 7, iTextSharp.text.Font.BOLD)
        Dim fontbaslik6 = New iTextSharp.text.Font(fonttahoma, 6, iTextSharp.text.Font.BOLD)
        Dim fonticerik8 = New iTextSharp.text.Font(fonttahoma, 8, iTextSharp.text.Font.NORMAL)
        Dim fonticerik6 = New iTextSharp.text.Font(fonttahoma, 6, iTextSharp.text.Font.NORMAL)
        Dim fonticerik5 = New iTextSharp.text.Font(fonttahoma, 5, iTextSharp.text.Font.NORMAL)
        Dim fonticerik5k = New iTextSharp.text.Font(fonttahoma, 5, iTextSharp.text.Font.BOLD)

        Dim metin As String

        metin = "BANKA LİSTESİ"
        ' The title spans both columns; alignment 1 is centre. The three label/value pairs that
        ' follow each fill one row of the two-column table.
        Dim cell41 = New PdfPCell(New Phrase(metin, fontbaslik13))
        cell41.HorizontalAlignment = 1
        cell41.VerticalAlignment = Element.ALIGN_MIDDLE
        cell41.BorderWidth = 0
        cell41.Colspan = 2
        tablo41.AddCell(cell41)
        cell41 = New PdfPCell(New Phrase("Kurum: ", fonticerik8))
        cell41.VerticalAlignment = Element.ALIGN_MIDDLE
        cell41.BorderWidth = 0
        tablo41.AddCell(cell41)
        cell41 = New PdfPCell(New Phrase(ptjModul.OkulAdı, fontbaslik9))
        cell41.VerticalAlignment = Element.ALIGN_MIDDLE
        cell41.BorderWidth = 0
        tablo41.AddCell(cell41)
        cell41 = New PdfPCell(New Phrase("Ay: ", fonticerik8))
        cell41.VerticalAlignment = Element.ALIGN_MIDDLE
        cell41.BorderWidth = 0
        tablo41.AddCell(cell41)
        cell41 = New PdfPCell(New Phrase(ptjModul.PuantajAyı, fontbaslik9))
        cell41.VerticalAlignment = Element.ALIGN_MIDDLE
        cell41.BorderWidth = 0
        tablo41.AddCell(cell41)
        cell41 = New PdfPCell(New Phrase("Yıl: ", fonticerik8))
        cell41.VerticalAlignment = Element.ALIGN_MIDDLE
        cell41.BorderWidth = 0
        tablo41.AddCell(cell41)
        cell41 = New PdfPCell(New Phrase(ptjModul.PuantajYılı, fontbaslik9))
        cell41.VerticalAlignment = Element.ALIGN_MIDDLE
        cell41.BorderWidth = 0
        tablo41.AddCell(cell41)

        ' The writer must be attached before Open, and Open must come before the first Add.
        If belge.IsOpen = False Then belge.Open()
        belge.Add(tablo41)

        toplamColumn = 6
        Dim tabloüst = New PdfPTable(toplamColumn)
        tabloüst.WidthPercentage = 100
        tabloüst.SpacingBefore = 5
        tabloüst.TotalWidth = belge.PageSize.Width - belge.LeftMargin() -
                         belge.RightMargin()
        tabloüst.LockedWidth = True

        ' Relative widths 1,2,3,2,5,2 (sum 15): on 555 points the IBAN column, weight 5, gets 185
        ' points and S.NO about 37. The same array is reused for every row table and the totals
        ' table so their columns line up with this header.
        Dim widthsm2dizi(0 To toplamColumn - 1) As Integer
        Dim c As Integer
        For c = 0 To toplamColumn - 1
            If c = 0 Then
                widthsm2dizi(c) = 1
            ElseIf c = 2 Then
                widthsm2dizi(c) = 3
            ElseIf c = 4 Then
                widthsm2dizi(c) = 5
            Else
                widthsm2dizi(c) = 2
            End If
        Next
        tabloüst.SetWidths(widthsm2dizi)
        ' tablo üst başlık
        Dim ycell As New PdfPCell(New Phrase("S.NO", fontbaslik9))
        ycell.VerticalAlignment = Element.ALIGN_MIDDLE
        ycell.HorizontalAlignment = 1
        ycell.BorderWidth = 0.2
        ycell.MinimumHeight = 35
        ycell.BackgroundColor = BaseColor.CYAN
        tabloüst.AddCell(ycell)
        ycell = New PdfPCell(New Phrase("TCNO", fontbaslik9))
        ycell.VerticalAlignment = Element.ALIGN_MIDDLE
        ycell.HorizontalAlignment = 1
        ycell.BorderWidth = 0.2
        ycell.BackgroundColor = BaseColor.CYAN
        tabloüst.AddCell(ycell)
        ycell = New PdfPCell(New Phrase("ADI SOYADI", fontbaslik9))
        ycell.VerticalAlignment = Element.ALIGN_MIDDLE
        ycell.HorizontalAlignment = 1
        ycell.BorderWidth = 0.2
        ycell.BackgroundColor = BaseColor.CYAN
        tabloüst.AddCell(ycell)
        ycell = New PdfPCell(New Phrase("GÖREVİ", fontbaslik9))
        ycell.VerticalAlignment = Element.ALIGN_MIDDLE
        ycell.HorizontalAlignment = 1
        ycell.BorderWidth = 0.2
        ycell.BackgroundColor = BaseColor.CYAN
        tabloüst.AddCell(ycell)

        ycell = New PdfPCell(New Phrase("HESAP NO/ İBAN NO", fontbaslik9))
        ycell.VerticalAlignment = Element.ALIGN_MIDDLE
        ycell.HorizontalAlignment = 1
        ycell.BorderWidth = 0.2
        ycell.BackgroundColor = BaseColor.CYAN
        tabloüst.AddCell(ycell)
        ycell = New PdfPCell(New Phrase("ÖDENMESİ GEREKEN TUTAR", fontbaslik9))
        ycell.VerticalAlignment = Element.ALIGN_MIDDLE
        ycell.HorizontalAlignment = 1
        ycell.BorderWidth = 0.2
        ycell.BackgroundColor = BaseColor.CYAN
        tabloüst.AddCell(ycell)

        belge.Add(tabloüst)

        Dim OToplam As Double = 0

        ' Each grid row becomes its own six-column table, added to the document right after the
        ' previous one.
        With GridÖgretmenler
            For row = 0 To .Rows.Count - 1
                ' Selects the row and stores its index and TC number in form-level fields before
                ' ÖgretmenSec is called, so that call can see which row is current.
                .CurrentCell = .Rows(row).Cells(1)
                RowindÖgrt = row
                pTCNO = .Rows(row).Cells(1).Value.ToString
                Call ÖgretmenSec()

                Dim tablo = New PdfPTable(toplamColumn)
                tablo.WidthPercentage = 100
                tablo.TotalWidth = belge.PageSize.Width - belge.LeftMargin() -
                                 belge.RightMargin()
                tablo.LockedWidth = True
                tablo.SetWidths(widthsm2dizi)
                ' Writes one cell per grid column. The header expects four grid columns before
                ' IBAN and amount; any other count shifts the later cells, which flow on into
                ' another row of the same table.
                For ii = 0 To .ColumnCount - 1
                    Dim cell = New PdfPCell(New Phrase(CStr(GridÖgretmenler.Rows(row).Cells(ii).Value), fonticerik8))
                    cell.VerticalAlignment = Element.ALIGN_MIDDLE

                    cell.BorderWidth = 0.2
                    cell.MinimumHeight = SatirYükseklik
                    tablo.AddCell(cell)
                Next
                ' Looked up with pTCNO, the TC number from grid column 1.
                metin = İbanno(pTCNO)
                Dim cell0 = New PdfPCell(New Phrase(metin, fonticerik8))
                cell0.VerticalAlignment = Element.ALIGN_MIDDLE
                cell0.BorderWidth = 0.2
                tablo.AddCell(cell0)

                OToplam = OToplam + Convert.ToDouble(TxtNET.Text)

                ' FormatNumber follows the regional number settings; alignment 2 right-aligns the
                ' amount.
                metin = FormatNumber(TxtNET.Text)
                Dim cell02 = New PdfPCell(New Phrase(metin, fontbaslik8))
                cell02.VerticalAlignment = Element.ALIGN_MIDDLE
                cell02.HorizontalAlignment = 2
                cell02.BorderWidth = 0.2
                tablo.AddCell(cell02)

                belge.Add(tablo)
            Next
        End With
        ' tablo toplam 
        Dim tablot = New PdfPTable(toplamColumn)
        tablot.WidthPercentage = 100
        tablot.TotalWidth = belge.PageSize.Width - belge.LeftMargin() -
                                 belge.RightMargin()
        tablot.LockedWidth = True
        tablot.SetWidths(widthsm2dizi)
        ' Six cells: "TOPLAM" in the TCNO column, the running sum in the last column and blanks
        ' elsewhere. For example, nets of 1500.5 and 2000 give 3500.5 there.
        For i = 0 To toplamColumn - 1
            metin = ""
            If i = 1 Then metin = "TOPLAM"

            If i = (toplamColumn - 1) Then metin = FormatNumber(OToplam)
            Dim cell4 = New PdfPCell(New Phrase(metin, fontbaslik8))
            cell4.VerticalAlignment = Element.ALIGN_MIDDLE
            If i = (toplamColumn - 1) Then cell4.HorizontalAlignment = 2
            cell4.BorderWidth = 0.2
            cell4.MinimumHeight = SatirYükseklik
            cell4.BackgroundColor = BaseColor.CYAN
            tablot.AddCell(cell4)
        Next
        belge.Add(tablot)

        ' Three equal columns: preparer on the left, an empty spacer in the middle, and a blank
        ' date with the approver on the right.
        Dim tablo4 = New PdfPTable(3)
        tablo4.HorizontalAlignment = 0
        tablo4.WidthPercentage = 100
        tablo4.SpacingBefore = 10
        tablo4.SpacingAfter = 10
        tablo4.TotalWidth = belge.PageSize.Width - belge.LeftMargin() -
                             belge.RightMargin()
        tablo4.LockedWidth = True
        Dim widthsm4 As Single() = New Single() {3, 3, 3}
        tablo4.SetWidths(widthsm4)

        cell41 = New PdfPCell(New Phrase(vbCrLf & "DÜZENLEYEN" & vbCrLf & ptjModul.DüzenAdSoyad & vbCrLf & ptjModul.DüzenÜnvan, fonticerik8))
        cell41.MinimumHeight = 10
        cell41.HorizontalAlignment = 1
        cell41.VerticalAlignment = Element.ALIGN_MIDDLE
        cell41.Border = 0
        tablo4.AddCell(cell41)

        Dim BosYazi As String = ""
        Dim BosSatirYükseklik As Single = 10
        cell41 = New PdfPCell(New Phrase(BosYazi, fonticerik8))
        cell41.MinimumHeight = BosSatirYükseklik
        cell41.HorizontalAlignment = 1
        cell41.VerticalAlignment = Element.ALIGN_MIDDLE
        cell41.Border = 0
        tablo4.AddCell(cell41)

        cell41 = New PdfPCell(New Phrase("....../....../20......" & vbCrLf & ptjModul.OnayAdSoyad & vbCrLf & "Okul Müdürü", fonticerik8))
        cell41.MinimumHeight = BosSatirYükseklik
        cell41.HorizontalAlignment = 1
        cell41.VerticalAlignment = Element.ALIGN_MIDDLE
        cell41.Border = 0
        tablo4.AddCell(cell41)

        belge.Add(tablo4)

        ' BÖLÜM XXXX BElgeyi oluştur
        belge.Close()
        ' Re-reads the finished PDF and writes a stamped copy to puantajdemorapor.pdf; the stamper
        ' targets that stream before the image file's existence is checked.
        If DemoBoolean = False Then
            Dim reader As PdfReader = Nothing
            Dim stamp As PdfStamper = Nothing
            Dim img As iTextSharp.text.Image = Nothing
            Dim under As PdfContentByte = Nothing
            Dim sayfaboyut As iTextSharp.text.Rectangle = Nothing
            Dim nPages As Integer = 0
            Dim imgPath As String = Application.StartupPath & "\img.jpg"
            Dim instruCodeDir As String = Application.StartupPath & "\puantajdemorapor.pdf"
            reader = New PdfReader(fullFAdi)
            'reader sayfa genişliğini alalım
            sayfaboyut = reader.GetPageSizeWithRotation(1)

            Dim demoAkışı As New FileStream(instruCodeDir, FileMode.Create)
            stamp = New PdfStamper(reader, demoAkışı)

            ' Without img.jpg no stamped copy is produced; the unstamped file is deleted, so
            ' nothing is opened.
            If (System.IO.File.Exists(imgPath) = False) Then
                MsgBox("Programı DEMO olarak çalıştırdığınız için raporlar bölümünü kullanamazsınız.", MsgBoxStyle.Critical, "UYARI")
                demoAkışı.Close() ' the stamper is left unclosed, as closing it would write an unstamped copy
                reader.Close()
                System.IO.File.Delete(fullFAdi)
            Else
                img = iTextSharp.text.Image.GetInstance(imgPath)
                Dim ix As Single, iy As Single
                ' A larger image is scaled down, keeping its aspect ratio, then centred. With a
                ' 595x842 page, a 1190x842 image becomes 595x421, giving ix = 0 and iy = (842 -
                ' 421) / 2 = 210.5. A 200x100 image stays as it is at ix = 197.5, iy = 371.
                If img.Width > sayfaboyut.Width OrElse img.Height > sayfaboyut.Height Then
                    img.ScaleToFit(sayfaboyut.Width, sayfaboyut.Height)
                    ix = (sayfaboyut.Width - img.ScaledWidth) / 2
                    iy = (sayfaboyut.Height - img.ScaledHeight) / 2
                Else
                    ix = (sayfaboyut.Width - img.Width) / 2
                    iy = (sayfaboyut.Height - img.Height) / 2
                End If
                img.SetAbsolutePosition(ix, iy)

                'kaç sayfa varsa imza attırılacak
                nPages = reader.NumberOfPages
                For i = 1 To nPages
                    ' The under-content layer is drawn beneath the page's text and tables, so the
                    ' image sits behind them.
                    under = stamp.GetUnderContent(i)
                    under.AddImage(img)
                Next

                ' Close the stamper and reader
                stamp.Close()
                demoAkışı.Close() ' this iTextSharp port leaves the output stream open
                reader.Close()
                ' The unstamped original is removed once the stamped copy is written, leaving only
                ' puantajdemorapor.pdf to open.
                If System.IO.File.Exists(fullFAdi) = True Then
                    System.IO.File.Delete(fullFAdi)
                End If
                Process.Start(instruCodeDir)
            End If
        Else
            Process.Start(fullFAdi)
        End If
    End Sub


    ''' <summary>
    ''' Returns the ibanno of the Ögretmenler row whose tcno matches, or an empty string when no row
    ''' matches.
    ''' </summary>
    Function İbanno(xTCNO As String) As String
        'TCno dan iban numarasını bulalım
        İbanno = ""
        ' rs0 and conn are shared with the rest of the class. rs0 is replaced here and set to
        ' Nothing at the end, so it does not stay open after the call.
        rs0 = New ADODB.Recordset
        Dim SqlSor As String
        SqlSor = "Select * from Ögretmenler where tcno=?"
        Dim Komut As New ADODB.Command
        Komut.ActiveConnection = conn
        Komut.CommandText = SqlSor
        ' Passed as a parameter, not spliced into the SQL. Adding "" turns a Nothing argument into
        ' an empty string.
        Komut.Parameters.Append(Komut.CreateParameter("tcno", ADODB.DataTypeEnum.adVarWChar, ADODB.ParameterDirectionEnum.adParamInput, 255, xTCNO & ""))
        rs0.Open(Komut, , ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)
        If rs0.EOF Then
        Else
            rs0.MoveFirst()
            ' With several matching rows, each one overwrites the result, so the last row read
            ' wins. Adding "" turns a DBNull field into an empty string.
            Do While rs0.EOF = False

                İbanno = rs0.Fields("ibanno").Value & ""

                rs0.MoveNext()
            Loop
        End If
        rs0.Close()
        rs0 = Nothing
    End Function


End Class
