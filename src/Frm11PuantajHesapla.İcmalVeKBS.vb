' Builds two outputs from the timesheet grid GridPuantaj. The first is a landscape PDF summary
' table with a signature block, written by Yazdırİcmal to a numbered file under the startup folder
' and then handed to AddHeaderToPDFİcmal. The second is a KBS Excel export: KBSaktar calls
' GridKBSAyarla to define columns, which calls GridKBSPersonelAl to fill and merge rows, which
' calls EkdersKBSkoduAl per person. These calls share the form fields pTCNO, pAD, PKod,
' EkDersKBSkodu, rs and conn. StrYaz records the GridHesaplama row index of codes 500 to 540, and
' GridPersonelHazırla defines GridPersonel's columns before PersonelAl loads it.
Imports System.IO
Imports ADODB
Imports Microsoft.Office.Interop

Partial Public Class Frm11PuantajHesapla
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Row index in GridHesaplama for code 500, set by StrYaz (Str501 to Str540 are in Frm11PuantajHesapla.vb).
    ''' </summary>
    Dim str500 As Integer

    ''' <summary>
    ''' Draws one PDF row per GridPuantaj row from index 2 on and skips code 500 rows. It adds the
    ''' signature table, closes the document, passes the path to AddHeaderToPDFİcmal and then
    ''' deletes the intermediate file.
    ''' </summary>
    Sub Yazdırİcmal() 'ayın tarihlerinin yana doğru sıralanarak personelin yazdırıldığı rapor

        Dim Varmi As Boolean = False
        Dim fname As Int32 = 0
        Dim IcmalDosya As String = "ekderspuantajicmal"
        Dim path As String
        Dim dokuman As iTextSharp.text.Document
        Dim bfTurkish As iTextSharp.text.pdf.BaseFont
        Dim sbaslik, HTabloFont, TabloFont, TabloHByazı, TabloFByazı, Tabloİzİn As iTextSharp.text.Font
        Dim ToplamSütun As Integer
        Dim G As Double
        Dim TabloGenişlik() As Integer
        Dim NewCell As iTextSharp.text.pdf.PdfPCell
        Dim Satırİçeriği As String

        Dim SatırSayısı, HSütunsayısı As Integer

Başla:
        HSütunsayısı = 10


        ' The numeric suffix lets the method retry under a new name: if ekderspuantajicmal0.pdf
        ' cannot be removed, the Catch raises fname to 1 and control returns to Başla to try
        ' ekderspuantajicmal1.pdf.
        path = Application.StartupPath & "\" & IcmalDosya & fname & ".pdf" 'bu ismi almış pdf varsa aç esas isim yoksa yeni oluştur
        Try
            Varmi = System.IO.File.Exists(path) 'dosya varsa File.Exists  TRUE yoksa FALS
            ' An existing file is opened with its associated program; if a process handle comes
            ' back, that process is killed and awaited before the delete, and any exception along
            ' this path leads to the next file name.
            If Varmi Then
                Dim iproc As Process = Process.Start(path)
                If iproc IsNot Nothing Then iproc.Kill() : iproc.WaitForExit()
                File.Delete(path)
            End If
        Catch ex As Exception
            fname += 1

            GoTo Başla
        End Try

        ' Rotating A4 makes the page 842 points wide and 595 high; the margins are 20 on the left,
        ' right and bottom and 58 on top.
        dokuman = New iTextSharp.text.Document(iTextSharp.text.PageSize.A4.Rotate(), 20.0F, 20.0F, 58.0F, 20.0F)
        'Tamgenişlik açısından orijinal A4 seçilip rotate edilmiştir.
        iTextSharp.text.pdf.PdfWriter.GetInstance(dokuman, New System.IO.FileStream(path, IO.FileMode.OpenOrCreate))
        ' The font is read from a fixed Windows path, so the file has to exist there on the
        ' running machine.
        bfTurkish = iTextSharp.text.pdf.BaseFont.CreateFont("C:\windows\fonts\tahoma.ttf", iTextSharp.text.pdf.BaseFont.IDENTITY_H, iTextSharp.text.pdf.BaseFont.EMBEDDED) 'Unicode olarak türkçe karakterler.
        sbaslik = New iTextSharp.text.Font(bfTurkish, 9, iTextSharp.text.Font.BOLD)
        HTabloFont = New iTextSharp.text.Font(bfTurkish, 8, iTextSharp.text.Font.BOLD)
        TabloHByazı = New iTextSharp.text.Font(bfTurkish, 6, iTextSharp.text.Font.BOLD)
        TabloFByazı = New iTextSharp.text.Font(bfTurkish, 6, iTextSharp.text.Font.NORMAL)
        TabloFont = New iTextSharp.text.Font(bfTurkish, 7, iTextSharp.text.Font.NORMAL)
        Tabloİzİn = New iTextSharp.text.Font(bfTurkish, 5, iTextSharp.text.Font.NORMAL)
        If dokuman.IsOpen = False Then dokuman.Open()

        ' The last three grid columns are left out, so a grid with 40 columns gives a 37-column
        ' PDF table.
        ToplamSütun = GridPuantaj.Columns.Count - 3
        G = 12

        ReDim TabloGenişlik(ToplamSütun - 1)

        ' These are relative weights, not points. With 37 columns: column 0 gets 2, columns 1, 2
        ' and 4 get 3 each, column 3 gets 4, the last gets 2 and the other 31 get 1 each, a total
        ' of 48, so each 1-weight column gets 1/48 of the table width.
        For X = 0 To ToplamSütun - 1
            If X = 0 Then TabloGenişlik(X) = 2 : GoTo sonraki 'birinci sütun genişliği
            If X = 1 Or X = 2 Or X = 4 Then TabloGenişlik(X) = 3 : GoTo sonraki 'TCNO,AdSoyad,Kadro Genişliği
            If X = 3 Then TabloGenişlik(X) = 4 : GoTo sonraki 'Görevi genişliği
            If X = ToplamSütun - 1 Then TabloGenişlik(X) = 2 : GoTo sonraki 'Toplam Sütünü Genişliği
            TabloGenişlik(X) = 1
sonraki:
        Next

        'Cell: İçerik yazmadan Tablo oluşturuyor----------------------------------------------------------------------
        NewCell = New iTextSharp.text.pdf.PdfPCell(New iTextSharp.text.Phrase("", TabloHByazı))
        Satırİçeriği = ""
        '-----------------------------------------------------------
        With GridPuantaj
            SatırSayısı = 40
            ' The locked width is the page width minus both margins, so 842 − 20 − 20 = 802 points
            ' on the rotated A4.
            Dim icmaltablo As iTextSharp.text.pdf.PdfPTable = New iTextSharp.text.pdf.PdfPTable(ToplamSütun)

            icmaltablo.TotalWidth = dokuman.PageSize.Width - dokuman.LeftMargin - dokuman.RightMargin
            icmaltablo.LockedWidth = True

            icmaltablo.SpacingAfter = 3

            icmaltablo.SetWidths(TabloGenişlik)
            Dim sayac As Integer = 1
            ' Rows 0 and 1 are not printed as data; row 0 is still read below to decide weekend
            ' shading.
            For Sıra = 2 To .Rows.Count - 1
                ' Code 500 rows are skipped entirely, and sayac is not incremented for them, so
                ' the printed sequence numbers stay continuous.
                If .Rows(Sıra).Cells(4).Value = "500" Then 'bu kısım personel geçmişte 500-Eksik izinli iken sonrasında tekrar puantaj hesaplama işi yaptığımız zaman ikinci kez 500olduğu için eklendi.elle kod.
                Else
                    ' STN runs from 0 to ColumnCount−3 and skips column 4, which gives exactly
                    ' ColumnCount−3 cells. That matches ToplamSütun, so each grid row fills one
                    ' table row; with 40 columns, indices 0..37 minus column 4 give 37 cells.
                    For STN = 0 To .ColumnCount - 3
                        If STN = 4 Then
                        Else
                            ' Column 0 is replaced by the running counter instead of the grid's
                            ' own value.
                            If STN = 0 Then 'sıra numarası ayarlaması
                                Yazi = sayac.ToString
                            Else
                                ' Appending "" turns an empty cell value into an empty string
                                ' before it goes into the Phrase.
                                Yazi = .Rows(Sıra).Cells(STN).Value & ""
                            End If
                            If STN = 3 Then 'görevi eklendi
                                NewCell = New iTextSharp.text.pdf.PdfPCell(New iTextSharp.text.Phrase(Yazi, Tabloİzİn))
                            Else
                                NewCell = New iTextSharp.text.pdf.PdfPCell(New iTextSharp.text.Phrase(Yazi, TabloFByazı))
                            End If
                            NewCell.MinimumHeight = G
                            NewCell.HorizontalAlignment = iTextSharp.text.Element.ALIGN_CENTER
                            NewCell.VerticalAlignment = iTextSharp.text.Element.ALIGN_MIDDLE
                            ' The check is per column against header row 0, so a column whose day
                            ' name is Cmt or Paz is shaded yellow in every printed row.
                            Satırİçeriği = .Rows(0).Cells(STN).Value & ""
                            If Satırİçeriği = "Cmt" Or Satırİçeriği = "Paz" Then NewCell.BackgroundColor = New iTextSharp.text.BaseColor(System.Drawing.Color.Yellow)

                            icmaltablo.AddCell(NewCell)
                        End If
                        SatırSayısı = 50
                    Next STN
                    sayac += 1
                End If
                SatırSayısı = 60
            Next Sıra
            ' The table is added only after all rows are in it.
            dokuman.Add(icmaltablo)


        End With


        'İMZA BÖLÜMÜ--------------------------------

        Dim imzatablo As iTextSharp.text.pdf.PdfPTable
        ' The three signature columns use weights 3:10:3: the preparer on the left, an empty
        ' borderless spacer in the middle and the approver on the right.
        imzatablo = New iTextSharp.text.pdf.PdfPTable(3)
        imzatablo.HorizontalAlignment = iTextSharp.text.Element.ALIGN_LEFT
        imzatablo.WidthPercentage = 100
        imzatablo.SpacingBefore = 10
        imzatablo.SpacingAfter = 10
        'Yukarıda hazırlamış olduğumuz tablonun Toplam sütün genişliğine göre kullanacağımız özellikler belirlendi.
        imzatablo.TotalWidth = dokuman.PageSize.Width - dokuman.LeftMargin - dokuman.RightMargin
        imzatablo.LockedWidth = True
        Dim imzaizgenişlik() As Single = {3.0F, 10.0F, 3.0F}
        imzatablo.SetWidths(imzaizgenişlik)

        ' DüzenAdSoyad and DüzenÜnvan are read from form state at print time, so they need to be
        ' set before this method runs.
        NewCell = New iTextSharp.text.pdf.PdfPCell(New iTextSharp.text.Phrase(vbNewLine & "DÜZENLEYEN" & vbNewLine & DüzenAdSoyad & vbNewLine & DüzenÜnvan, TabloFByazı))
        NewCell.MinimumHeight = 10
        NewCell.HorizontalAlignment = iTextSharp.text.Element.ALIGN_CENTER
        NewCell.VerticalAlignment = 1
        NewCell.Border = 0
        imzatablo.AddCell(NewCell)

        Dim hücreİçAciklama As String = ""
        Dim hücreİçYükseklik As Single = 10
        NewCell = New iTextSharp.text.pdf.PdfPCell(New iTextSharp.text.Phrase(hücreİçAciklama, TabloFByazı))
        NewCell.MinimumHeight = hücreİçYükseklik
        NewCell.HorizontalAlignment = iTextSharp.text.Element.ALIGN_CENTER
        NewCell.VerticalAlignment = 1
        NewCell.Border = 0
        imzatablo.AddCell(NewCell)

        NewCell = New iTextSharp.text.pdf.PdfPCell(New iTextSharp.text.Phrase("....../....../20......" & vbNewLine & OnayAdSoyad & vbNewLine & "Okul Müdürü", TabloFByazı))
        NewCell.MinimumHeight = hücreİçYükseklik
        NewCell.HorizontalAlignment = iTextSharp.text.Element.ALIGN_CENTER
        NewCell.VerticalAlignment = 1
        NewCell.Border = 0
        imzatablo.AddCell(NewCell)

        dokuman.Add(imzatablo)
        ' Close finishes writing the file, and that has to happen before AddHeaderToPDFİcmal is
        ' given the path.
        dokuman.Close()

        AddHeaderToPDFİcmal(path)
        ' Removing the intermediate file here means this method leaves no copy of it on disk.
        If File.Exists(path) Then
            File.Delete(path)
        End If
    End Sub

    Private Sub BtnKBSaktar_Click(sender As Object, e As EventArgs) Handles BtnKBSaktar.Click
        ' The export goes ahead only when DemoBoolean is True; otherwise a warning is shown and
        ' nothing is built.
        If DemoBoolean = False Then
            MsgBox("Programı demo olarak kullandığınız için Excel' e aktarma işlemi iptal edildi.", MsgBoxStyle.Critical, "UYARI")
            Exit Sub
        End If

        KBSaktar()
    End Sub

    Sub KBSaktar()

        ' The file name is made from PuantajYılı and PuantajAyı, so exporting the same month twice
        ' hits the same file.
        Dim KBS_DosyaİSİM As String = PuantajYılı & "_" & PuantajAyı & "_KBS_aktarim_dosyasi"
        Dim KBSDosyaKonumu As String = ""
        Me.Cursor = Cursors.WaitCursor


        ' The KBS grid is rebuilt from GridPuantaj on every export, so the workbook always
        ' reflects the current timesheet.
        GridKBSAyarla()

        FolderBrowserDialog1.Description = "KBS DOSYASININ KAYIT EDİLECEĞİ KLASÖRÜ SEÇİN."
        Dim baslangickonum As String = Application.StartupPath
        ' The target is always the application's startup folder with an .xls extension.
        KBSDosyaKonumu = baslangickonum & "\" & KBS_DosyaİSİM & ".xls"

        Dim blnKBSDosyasıKontrolu As Boolean
        blnKBSDosyasıKontrolu = File.Exists(KBSDosyaKonumu)
        ' Yes deletes the old file before saving; No jumps to Son, which only restores the cursor.
        If blnKBSDosyasıKontrolu Then
            Select Case MsgBox("Aynı isimde bir dosya var. DEĞİŞTİRİLSİN Mİ?", vbQuestion Or vbYesNo, "SİLME ONAYI")
                Case vbYes : File.Delete(KBSDosyaKonumu)
                Case vbNo : GoTo Son
            End Select
        End If
        With GridKBS               'GRİD TEKRAR YENİ HALİ AL
            ' Each export starts a new Excel instance. Headers go into row 1, and grid row i goes
            ' into sheet row i+2 because Excel cells are 1-based.
            xlApp = New Excel.Application
            xlBook = xlApp.Workbooks.Add
            xlSheet = xlBook.Worksheets(1)
            For i = 0 To .ColumnCount - 1
                xlSheet.Cells(1, i + 1) = .Columns(i).HeaderText
            Next
            For i = 0 To .Rows.Count - 1
                For j = 0 To .ColumnCount - 1
                    xlSheet.Cells(i + 2, j + 1) = .Rows(i).Cells(j).Value

                Next
            Next
            xlApp.ActiveWindow.Zoom = 80
            ' Every column is auto-fitted to its content, then A2 is selected so the workbook
            ' opens at the first data row.
            xlSheet.Cells.Select()
            xlSheet.Cells.EntireColumn.AutoFit()
            xlSheet.Range("A2").Select()
            ' xlExcel8 is the 97-2003 binary format, which matches the .xls extension in the path.
            xlBook.SaveAs(KBSDosyaKonumu, Excel.XlFileFormat.xlExcel8)



        End With
        MsgBox("KBS EXCEL VERİ DOSYASI OLUŞTURULDU. " & vbNewLine & vbNewLine & "Kaydedildiği yer: " + KBSDosyaKonumu, vbInformation, "BİLGİ")

        ' The workbook is left open and shown to the user after saving instead of being closed.
        xlBook.Application.Visible = True
Son:

        ' Both the normal path and the No answer end here, so the wait cursor is always cleared on
        ' those paths.
        Me.Cursor = Cursors.Default


    End Sub
    ''' <summary>
    ''' Clears GridKBS, adds the TCKN and Veri Tip columns, then adds one day column per GridPuantaj
    ''' column from 6 to ColumnCount−4, and finally fills the rows.
    ''' </summary>
    Sub GridKBSAyarla()
        With GridKBS
            .Rows.Clear()
            .Columns.Clear()

            Dim Kolon As New DataGridViewTextBoxColumn
            Kolon.HeaderText = "TCKN"
            Kolon.FillWeight = 25
            Kolon.ReadOnly = True
            .Columns.Add(Kolon)

            Kolon = New DataGridViewTextBoxColumn
            Kolon.HeaderText = "Veri Tip"
            Kolon.FillWeight = 40
            Kolon.ReadOnly = True
            .Columns.Add(Kolon)

            For Sütun = 6 To GridPuantaj.ColumnCount - 4
                Kolon = New DataGridViewTextBoxColumn
                ' The header is numbered from grid column 6, so column 6 becomes Gun1; with 40
                ' grid columns, 6..36 gives Gun1..Gun31.
                Kolon.HeaderText = "Gun" & Sütun - 5
                Kolon.FillWeight = 40
                Kolon.ReadOnly = True

                .Columns.Add(Kolon)
            Next

        End With
        ' Rows are filled only after the columns are defined, because the fill writes by column
        ' index.
        GridKBSPersonelAl()
    End Sub
    ''' <summary>
    ''' Copies each GridPuantaj row from index 2 on into GridKBS, skipping code 500. Its code is
    ''' replaced by the KBS code, and rows with the same TCKN and KBS code are then merged.
    ''' </summary>
    Sub GridKBSPersonelAl()

        GridKBS.Rows.Clear()
        Dim k As Integer = 0


        With GridPuantaj
            For i = 2 To .Rows.Count - 1
                pTCNO = .Rows(i).Cells(1).Value
                pAD = .Rows(i).Cells(2).Value
                PKod = .Rows(i).Cells(4).Value
                ' Jumping to label 500 skips the row without adding to GridKBS, and k keeps
                ' counting only the rows that were added.
                If PKod = "500" Then GoTo 500

                ' EkdersKBSkoduAl reads the shared PKod and writes EkDersKBSkodu, so PKod must be
                ' set first, as it is just above.
                EkdersKBSkoduAl()
                ' The row starts with one "0" value in column 0; every cell used is overwritten
                ' below, and the rest stay empty.
                Dim row As String() = New String() {"0"} ' burada row.Length le kolon sayısına göre dizi elemanlarını belirleyebiliriz. 
                GridKBS.Rows.Add(row)

                GridKBS.Rows(k).Cells(0).Value = pTCNO
                GridKBS.Rows(k).Cells(1).Value = EkDersKBSkodu
                For Sütun = 6 To .ColumnCount - 4
                    ' The offset of 4 maps grid column 6 to KBS column 2, the Gun1 column, so day
                    ' n of the timesheet lands under Gun n.
                    GridKBS.Rows(k).Cells(Sütun - 4).Value = .Rows(i).Cells(Sütun).Value
                Next
                k += 1

500:
            Next i
        End With

        ' SRO is the row kept and SRO1 scans every later row. When both TCKN and KBS code match,
        ' the day columns are summed into SRO, the later row is removed, and the scan restarts
        ' from Başa with SRO unchanged.
        Dim SRO As Integer = 0
        Dim SRO1 As Integer = 1
        With GridKBS
Başa:
            Do
                SRO1 = SRO + 1
                If SRO1 <= .Rows.Count - 1 Then
                    Do
                        If .Rows(SRO).Cells(0).Value = .Rows(SRO1).Cells(0).Value And .Rows(SRO).Cells(1).Value = .Rows(SRO1).Cells(1).Value Then
                            For i = 2 To .ColumnCount - 1
                                ' Val reads the leading number of each cell and treats an empty
                                ' cell as 0. For example, day values "2" and "3" become 5, and ""
                                ' with "4" becomes 4.
                                .Rows(SRO).Cells(i).Value = Val(.Rows(SRO).Cells(i).Value) + Val(.Rows(SRO1).Cells(i).Value)
                                ' A sum of zero is written back as an empty string, so days empty
                                ' in both rows stay empty.
                                If .Rows(SRO).Cells(i).Value = 0 Then .Rows(SRO).Cells(i).Value = ""
                            Next
                            .Rows.RemoveAt(SRO1)
                            GoTo Başa
                        End If
                        SRO1 = SRO1 + 1
                    Loop Until SRO1 > .Rows.Count - 1
                End If
                SRO = SRO + 1
            Loop Until SRO > .Rows.Count - 2
        End With

    End Sub
    ''' <summary>
    ''' Looks up the ücrettürleri row whose tür_kodu equals PKod and stores its kbs_kodu in
    ''' EkDersKBSkodu. When there is no match the value stays "", and when several rows match the
    ''' last one read wins.
    ''' </summary>
    Sub EkdersKBSkoduAl()

        Dim ekdersSorgu As String
        EkDersKBSkodu = ""
        ' Single quotes in PKod are doubled so the value stays inside the SQL string literal.
        ekdersSorgu = "Select * from ücrettürleri where tür_kodu='" & Replace(PKod, "'", "''") & "'"
        rs = New Recordset
        ' The shared recordset is opened here and closed and released at the end of each call, so
        ' the caller sees only EkDersKBSkodu.
        rs.Open(ekdersSorgu, conn, CursorTypeEnum.adOpenDynamic, LockTypeEnum.adLockOptimistic)
        If rs.EOF = True And rs.EOF = True Then
        Else
            With rs
                .MoveFirst()
                While rs.EOF = False

                    ' Appending "" turns a null kbs_kodu into an empty string.
                    EkDersKBSkodu = rs.Fields("kbs_kodu").Value & ""
                    rs.MoveNext()
                End While
            End With
        End If
        rs.Close()
        rs = Nothing
    End Sub

    Private Sub GridPersonel_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles GridPersonel.CellContentClick

    End Sub

    ''' <summary>
    ''' Scans GridHesaplama from row 3 on and stores in str500 and Str501 to Str540 the index of the
    ''' row whose column 0 holds that code. If a code appears twice, the later row wins; a code that
    ''' is not found leaves its field with its earlier value.
    ''' </summary>
    Sub StrYaz()

        With GridHesaplama

            For i = 3 To .Rows.Count - 1

                If .Rows(i).Cells(0).Value = "500" Then
                    str500 = i
                ElseIf .Rows(i).Cells(0).Value = "501" Then
                    Str501 = i
                ElseIf .Rows(i).Cells(0).Value = "502" Then
                    Str502 = i
                ElseIf .Rows(i).Cells(0).Value = "503" Then
                    Str503 = i
                ElseIf .Rows(i).Cells(0).Value = "504" Then
                    Str504 = i
                ElseIf .Rows(i).Cells(0).Value = "505" Then
                    Str505 = i
                ElseIf .Rows(i).Cells(0).Value = "506" Then
                    Str506 = i
                ElseIf .Rows(i).Cells(0).Value = "507" Then
                    Str507 = i
                ElseIf .Rows(i).Cells(0).Value = "508" Then
                    Str508 = i
                ElseIf .Rows(i).Cells(0).Value = "509" Then
                    Str509 = i
                ElseIf .Rows(i).Cells(0).Value = "510" Then
                    Str510 = i
                ElseIf .Rows(i).Cells(0).Value = "511" Then
                    Str511 = i
                ElseIf .Rows(i).Cells(0).Value = "512" Then
                    Str512 = i
                ElseIf .Rows(i).Cells(0).Value = "513" Then
                    Str513 = i
                ElseIf .Rows(i).Cells(0).Value = "514" Then
                    Str514 = i
                ElseIf .Rows(i).Cells(0).Value = "515" Then
                    Str515 = i
                ElseIf .Rows(i).Cells(0).Value = "516" Then
                    Str516 = i
                ElseIf .Rows(i).Cells(0).Value = "517" Then
                    Str517 = i
                ElseIf .Rows(i).Cells(0).Value = "518" Then
                    Str518 = i
                ElseIf .Rows(i).Cells(0).Value = "519" Then
                    Str519 = i
                ElseIf .Rows(i).Cells(0).Value = "520" Then
                    Str520 = i
                ElseIf .Rows(i).Cells(0).Value = "521" Then
                    Str521 = i
                ElseIf .Rows(i).Cells(0).Value = "522" Then
                    Str522 = i
                ElseIf .Rows(i).Cells(0).Value = "523" Then
                    Str523 = i
                ElseIf .Rows(i).Cells(0).Value = "524" Then
                    Str524 = i
                ElseIf .Rows(i).Cells(0).Value = "525" Then
                    Str525 = i
                ElseIf .Rows(i).Cells(0).Value = "526" Then
                    Str526 = i
                ElseIf .Rows(i).Cells(0).Value = "527" Then
                    Str527 = i
                ElseIf .Rows(i).Cells(0).Value = "528" Then
                    Str528 = i
                ElseIf .Rows(i).Cells(0).Value = "529" Then
                    Str529 = i
                ElseIf .Rows(i).Cells(0).Value = "530" Then
                    Str530 = i
                ElseIf .Rows(i).Cells(0).Value = "531" Then
                    Str531 = i
                ElseIf .Rows(i).Cells(0).Value = "532" Then
                    Str532 = i
                ElseIf .Rows(i).Cells(0).Value = "533" Then
                    Str533 = i
                ElseIf .Rows(i).Cells(0).Value = "534" Then
                    Str534 = i
                ElseIf .Rows(i).Cells(0).Value = "535" Then
                    Str535 = i
                ElseIf .Rows(i).Cells(0).Value = "536" Then
                    Str536 = i
                ElseIf .Rows(i).Cells(0).Value = "537" Then
                    Str537 = i
                ElseIf .Rows(i).Cells(0).Value = "538" Then
                    Str538 = i
                ElseIf .Rows(i).Cells(0).Value = "539" Then
                    Str539 = i
                ElseIf .Rows(i).Cells(0).Value = "540" Then
                    Str540 = i
                End If
            Next
        End With

    End Sub
    ''' <summary>
    ''' Columns are added in a fixed order: index 1 is the SEÇ check box, and the hidden columns
    ''' still take positions 7, 9, 10, 11 and 12 among the 13.
    ''' </summary>
    Sub GridPersonelHazırla()
        With GridPersonel
            .Rows.Clear()
            .Columns.Clear()
            'SÜTUNLAR TEK TEK EKLENİYOR
            Dim AnaKolon As New DataGridViewTextBoxColumn
            AnaKolon.FillWeight = 25
            AnaKolon.HeaderText = "SIRA"
            .Columns.Add(AnaKolon)

            Dim SeçKolonu As New DataGridViewCheckBoxColumn
            SeçKolonu.FillWeight = 25
            SeçKolonu.HeaderText = "SEÇ"
            .Columns.Add(SeçKolonu)

            AnaKolon = New DataGridViewTextBoxColumn
            AnaKolon.FillWeight = 60
            AnaKolon.HeaderText = "TCNO"
            .Columns.Add(AnaKolon)

            AnaKolon = New DataGridViewTextBoxColumn
            AnaKolon.FillWeight = 125
            AnaKolon.HeaderText = "AD SOYAD"
            .Columns.Add(AnaKolon)

            AnaKolon = New DataGridViewTextBoxColumn
            AnaKolon.FillWeight = 125
            AnaKolon.HeaderText = "GÖREVİ"
            .Columns.Add(AnaKolon)

            AnaKolon = New DataGridViewTextBoxColumn
            AnaKolon.FillWeight = 50
            AnaKolon.HeaderText = "PUANTAJ İLK TARİH"
            .Columns.Add(AnaKolon)

            AnaKolon = New DataGridViewTextBoxColumn
            AnaKolon.FillWeight = 50
            AnaKolon.HeaderText = "PUANTAJ SON TARİH"
            .Columns.Add(AnaKolon)

            AnaKolon = New DataGridViewTextBoxColumn
            AnaKolon.FillWeight = 25
            AnaKolon.HeaderText = "HESAPLAMA TÜRÜ"
            AnaKolon.Visible = False
            .Columns.Add(AnaKolon)

            AnaKolon = New DataGridViewTextBoxColumn
            AnaKolon.FillWeight = 25
            AnaKolon.HeaderText = "EKDERS SAATİ"
            .Columns.Add(AnaKolon)

            AnaKolon = New DataGridViewTextBoxColumn
            AnaKolon.FillWeight = 25
            AnaKolon.HeaderText = "KADRO"
            AnaKolon.Visible = False
            .Columns.Add(AnaKolon)

            AnaKolon = New DataGridViewTextBoxColumn
            AnaKolon.FillWeight = 25
            AnaKolon.HeaderText = "pHESAPLAMA"
            AnaKolon.Visible = False
            .Columns.Add(AnaKolon)

            AnaKolon = New DataGridViewTextBoxColumn
            AnaKolon.FillWeight = 25
            AnaKolon.HeaderText = "BAŞKAKURUM"
            AnaKolon.Visible = False
            .Columns.Add(AnaKolon)

            AnaKolon = New DataGridViewTextBoxColumn
            AnaKolon.FillWeight = 25
            AnaKolon.HeaderText = "BKURMEKDERS"
            AnaKolon.Visible = False
            .Columns.Add(AnaKolon)

            .ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.EnableResizing
            .ColumnHeadersHeight = 60
            .ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomCenter
            .ColumnHeadersDefaultCellStyle.SelectionBackColor = Color.AliceBlue
            ' Sorting is turned off for every column, so clicking a header cannot reorder the rows
            ' from the order in which they were loaded.
            For x = 0 To .ColumnCount - 1
                .Columns(x).SortMode = DataGridViewColumnSortMode.NotSortable
            Next
        End With
        ' PersonelAl is called only once every column is in place.
        PersonelAl()
    End Sub


End Class
