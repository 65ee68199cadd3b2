' Produces a landscape A4 PDF of the GridPuantaj attendance table and fills the GridDefter ledger
' grid, one row per person in GridPersonel. YazdirPuantaj groups consecutive rows that share a
' column-1 value into row-spanned blocks, keeps each block on one page, totals the hours and
' appends a footer. It then hands the file to AddHeaderToPDF and deletes it. DefterePersonelAl
' reads weekly program hours, hours at other institutions and daily leave codes through ADODB
' queries built by SorguKomutu, then calls DefterTopla. These methods pass results through shared
' fields (MKar, Defücretli, DefHafDRSsaati, izinliDersSaati, DefRowind, rs0/rs1/rs2), so the order
' of calls matters.
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports System.IO
Partial Public Class Frm11PuantajHesapla
    Inherits System.Windows.Forms.Form

    Public Sub YazdirPuantaj()
        Dim DosyaÖneki As String = "ekderspuantaj"
        Dim iDosyaAdı As Integer = 0
        Dim dosyaAdı As String
' Tries ekderspuantaj0.pdf, ekderspuantaj1.pdf and so on in the startup folder, stopping at the
' first name that is absent or can be deleted.
again:
        dosyaAdı = Application.StartupPath + "\" + DosyaÖneki + iDosyaAdı.ToString + ".pdf"
        Try
            If (System.IO.File.Exists(dosyaAdı)) Then
                ' The existing file is opened in its viewer and a viewer process that is returned
                ' is killed and waited for before the delete; if the file cannot be removed, the
                ' exception sends control back to try the next name.
                Dim p As System.Diagnostics.Process = System.Diagnostics.Process.Start(dosyaAdı)
                If p IsNot Nothing Then p.Kill() : p.WaitForExit()
                System.IO.File.Delete(dosyaAdı)
            End If
        Catch ex As Exception
            ' Any failure while opening, killing or deleting moves on to the next numbered name.
            iDosyaAdı = iDosyaAdı + 1
            GoTo again
        End Try

        Dim YapılanGöreviToplamDerSaati As Integer = 0
        Dim SutunBaslangic = 6
        ' Row height in points. TxtStrYük must hold a nonzero number, because the height is also
        ' the divisor for rows per page below.
        Dim Yukseklik = Val(TxtStrYük.Text)
        ' Tahoma is loaded from the Windows fonts folder with Identity-H encoding and embedded, so
        ' Turkish characters render in the PDF.
        Dim baseFont As iTextSharp.text.pdf.BaseFont = iTextSharp.text.pdf.BaseFont.CreateFont("C:\windows\fonts\tahoma.ttf", BaseFont.IDENTITY_H, BaseFont.EMBEDDED)
        Dim fontSari As New Font(baseFont, 13, iTextSharp.text.Font.BOLD)
        Dim fontSari11 As New Font(baseFont, 11, iTextSharp.text.Font.BOLD)
        Dim font8 As New Font(baseFont, 9, iTextSharp.text.Font.BOLD)
        Dim fontBold8 As New Font(baseFont, 8, iTextSharp.text.Font.BOLD)
        Dim fontBold7 As New Font(baseFont, 7, iTextSharp.text.Font.BOLD)
        Dim fontBold6 As New Font(baseFont, 6, iTextSharp.text.Font.BOLD)
        Dim font8k As New Font(baseFont, 8, iTextSharp.text.Font.NORMAL)
        Dim font6k As New Font(baseFont, 6, iTextSharp.text.Font.NORMAL)
        Dim font5k As New Font(baseFont, 5, iTextSharp.text.Font.NORMAL)

        Dim satirsay As Integer
        Dim kolonsay As Integer
        satirsay = GridPuantaj.Rows.Count
        ' The table has one column fewer than the grid, because grid column 4 is never printed.
        ' Body rows add four cells for columns 0–3 and one cell for each of columns
        ' 5..ColumnCount-1. With 40 grid columns that is 4 + 35 = 39 cells, which equals kolonsay.
        kolonsay = GridPuantaj.Columns.Count - 1
        Dim document = New Document(PageSize.A4.Rotate, 20, 20, 65, 20)
        ' Any earlier file with this name was deleted above, so OpenOrCreate starts a fresh file.
        PdfWriter.GetInstance(document, New FileStream(dosyaAdı, FileMode.OpenOrCreate))

        If document.IsOpen = False Then
            document.Open()
        End If

        Dim SatirSayisi As Integer
        ' Counts how many body rows fit on a page. Rotated A4 is about 595 pt high; 595 - 65 - 20
        ' = 510, and with a row height of 15 that gives 34 rows.
        SatirSayisi = CInt((document.PageSize.Height - document.TopMargin - document.BottomMargin) / Yukseklik)
        Dim StrSay As Integer = 1

        Dim SutunGenislikleri(kolonsay - 1) As Integer
        ' Body rows start at grid row 2, so the grid must have at least three rows. Row 0 is read
        ' later only for weekday abbreviations.
        Dim i As Integer = 2

        ' These are relative widths. The first five columns and the last three are wider, and
        ' every day column in between gets 2.
        For s As Integer = 0 To kolonsay - 1
            If s = 0 Then
                SutunGenislikleri(s) = 3
            ElseIf s = 1 Then
                SutunGenislikleri(s) = 6
            ElseIf (s = 2) Or (s = 3) Then
                SutunGenislikleri(s) = 8
            ElseIf s = 4 Then
                SutunGenislikleri(s) = 8
            ElseIf s = kolonsay - 1 Then
                SutunGenislikleri(s) = 12
            ElseIf s = kolonsay - 2 Then
                SutunGenislikleri(s) = 4
            ElseIf s = kolonsay - 3 Then
                SutunGenislikleri(s) = 4
            Else
                SutunGenislikleri(s) = 2
            End If
        Next
        Dim cell As New PdfPCell(New Phrase("", font6k))


        Do
            ' Counts how many consecutive rows share this row's column-1 value. For rows 2, 3 and
            ' 4 with the same value and a different value at row 5, brt is 3.
            Dim GrupTCNO As String = GridPuantaj.Rows(i).Cells(1).Value
            Dim brt = 1
            Dim r As Integer
            For r = i + 1 To GridPuantaj.Rows.Count - 1
                If GrupTCNO = GridPuantaj.Rows(r).Cells(1).Value Then
                    brt = brt + 1
                Else
                    Exit For
                End If
            Next

            ' Starts a new page when the whole group would not fit, so a group is never split.
            ' Each printed row advances StrSay.
            If (StrSay + brt) > SatirSayisi Then
                document.NewPage()
                StrSay = 1
            End If

            ' Each group becomes its own table, which is what allows the page check above to work
            ' one group at a time.
            Dim table As New PdfPTable(kolonsay)
            table.TotalWidth = document.PageSize.Width - document.LeftMargin - document.RightMargin
            table.LockedWidth = True
            table.SpacingAfter = 1
            table.SetWidths(SutunGenislikleri)


            ' Grid columns 0–3 are written once per group, each as a cell spanning all brt rows.
            ' Column 2 is bold, and column 3 is cut to 27 characters.
            For r = 0 To 3
                Yazi = GridPuantaj.Rows(i).Cells(r).Value & ""
                If r = 2 Then
                    cell = New PdfPCell(New Phrase(Yazi, fontBold6))
                Else
                    If r = 3 Then
                        If Len(Yazi) > 27 Then
                            Yazi = Mid(Yazi, 1, 27)
                        End If
                    End If
                    cell = New PdfPCell(New Phrase(Yazi, font5k))
                End If
                cell.MinimumHeight = Yukseklik
                cell.Rowspan = brt
                cell.HorizontalAlignment = Element.ALIGN_CENTER
                cell.VerticalAlignment = Element.ALIGN_MIDDLE
                cell.BorderWidth = 0.2
                table.AddCell(cell)
            Next

            Dim IlkStr = i
            Dim Topdev = ""
            Dim alttoptan = ""
            ' i moves forward together with indi (it is incremented at the end of each pass), so
            ' Rows(i) here is the same row as Rows(indi).
            For indi = IlkStr To IlkStr + brt - 1
                For colind = 5 To GridPuantaj.ColumnCount - 1
                    Yazi = GridPuantaj.Rows(i).Cells(colind).Value & ""
                    ' Column 5 is cut to 15 characters and is the only cell left without centred
                    ' alignment.
                    If colind = 4 Or colind = 5 Then
                        If Len(Yazi) > 15 Then Yazi = Mid(Yazi, 1, 15)
                        cell = New PdfPCell(New Phrase(Yazi, font5k))
                    ElseIf colind = GridPuantaj.ColumnCount - 3 Then
                        cell = New PdfPCell(New Phrase(Yazi, fontBold7))
                    ElseIf colind = GridPuantaj.ColumnCount - 2 Then
                        cell = New PdfPCell(New Phrase(Yazi, fontBold7))
                        If indi = IlkStr + 1 Then
                            cell.Rowspan = brt - 1
                        ElseIf indi > IlkStr + 1 Then
                            GoTo atla
                        End If
                    ElseIf colind = GridPuantaj.ColumnCount - 1 Then
                        ' The last column joins every non-empty value of the group, each preceded
                        ' by a line break, into one cell that spans the whole group. Only the
                        ' group's first row emits it.
                        alttoptan = ""
                        For y As Integer = IlkStr To IlkStr + brt - 1
                            If (GridPuantaj.Rows(y).Cells(colind).Value & "") <> "" Then
                                alttoptan = alttoptan & vbNewLine & GridPuantaj.Rows(y).Cells(colind).Value & ""
                            End If
                        Next
                        cell = New PdfPCell(New Phrase(alttoptan, font6k))
                        If indi = IlkStr Then
                            cell.Rowspan = brt
                        ElseIf indi > IlkStr Then
                            GoTo atla
                        End If
                    Else
                        cell = New PdfPCell(New Phrase(Yazi, font6k))
                    End If

                    cell.MinimumHeight = Yukseklik
                    cell.BorderWidth = 0.2
                    If Not colind = 5 Then cell.HorizontalAlignment = Element.ALIGN_CENTER
                    cell.VerticalAlignment = Element.ALIGN_MIDDLE
                    ' Day columns whose row-0 value is Cmt or Paz are shaded yellow.
                    Dim ss = GridPuantaj.Rows(0).Cells(colind).Value & ""
                    If ss = "Cmt" Or ss = "Paz" Then cell.BackgroundColor = New BaseColor(System.Drawing.Color.Yellow)
                    table.AddCell(cell)
atla:
                    ' Adds every row's value in this column, including rows whose cell was
                    ' skipped. A group with values 2, 3 and 4 therefore adds 9.
                    If colind = GridPuantaj.ColumnCount - 2 Then
                        YapılanGöreviToplamDerSaati = YapılanGöreviToplamDerSaati + Val(GridPuantaj.Rows(indi).Cells(colind).Value)
                    End If
                Next
                i = i + 1
                StrSay = StrSay + 1
            Next
            document.Add(table)
            ' Loop ends once i has passed the last grid row.
            If i > GridPuantaj.Rows.Count - 1 Then Exit Do
        Loop

        Dim pdftable As New PdfPTable(1)
        pdftable.HorizontalAlignment = Element.ALIGN_LEFT
        pdftable.TotalWidth = document.PageSize.Width - document.LeftMargin - document.RightMargin
        pdftable.LockedWidth = True


        ' The summary line states the month, the year and the total hours gathered above.
        Dim StrTop As String = "Yukarıdaki görevlilerce " & PuantajAyı & "-" & PuantajYılı & " ayında toplam " & YapılanGöreviToplamDerSaati & " saat ekders okutulmuştur."
        cell = New PdfPCell(New Phrase(StrTop, fontBold8))
        cell.HorizontalAlignment = Element.ALIGN_LEFT
        cell.VerticalAlignment = 1 'Center
        cell.Border = 0
        pdftable.AddCell(cell)
        document.Add(pdftable)

        Dim pdftable2 As New PdfPTable(3)
        pdftable2.HorizontalAlignment = Element.ALIGN_LEFT
        pdftable2.WidthPercentage = 100
        pdftable2.SpacingBefore = 10.0F
        pdftable2.SpacingAfter = 10.0F
        pdftable2.TotalWidth = document.PageSize.Width - document.LeftMargin - document.RightMargin
        pdftable2.LockedWidth = True

        ' The three footer cells are the preparer, the absence-code legend and the approver, in
        ' the ratio 3:10:3.
        Dim widths As Single() = New Single() {3, 10, 3}
        pdftable2.SetWidths(widths)
        cell = New PdfPCell(New Phrase(vbNewLine & "DÜZENLEYEN" & vbNewLine & DüzenAdSoyad & vbNewLine & DüzenÜnvan, font8k))
        cell.MinimumHeight = 10
        cell.HorizontalAlignment = Element.ALIGN_CENTER
        cell.VerticalAlignment = 1 'Center
        cell.Border = 0
        pdftable2.AddCell(cell)

        Dim StrOrt As String = "(DEVAMSIZLIK KODLARI:  R:RAPORLU,  S:SEVKLİ,  D:DEVAMSIZ,  İ:İZİNLİ,  G:GÖREVLİ-İZİNLİ,  Ü:ÜCRETSİZ İZİNLİ,  O:DOĞUM İZNİ)"
        Dim YkseltiOrt As Single = 10
        cell = New PdfPCell(New Phrase(StrOrt, font6k))
        cell.MinimumHeight = YkseltiOrt
        cell.HorizontalAlignment = Element.ALIGN_CENTER
        cell.VerticalAlignment = 1 'Center
        cell.Border = 0
        pdftable2.AddCell(cell)
        cell = New PdfPCell(New Phrase("....../....../20......" & vbNewLine & OnayAdSoyad & vbNewLine & "Okul Müdürü", font8k))
        cell.MinimumHeight = YkseltiOrt
        cell.HorizontalAlignment = Element.ALIGN_CENTER
        cell.VerticalAlignment = 1 'Center
        cell.Border = 0
        pdftable2.AddCell(cell)
        document.Add(pdftable2)
        ' The document must be closed, flushing the file, before its path is passed on.
        document.Close()

        AddHeaderToPDF(dosyaAdı)
        ' Only the intermediate file is removed here, after AddHeaderToPDF has used it.
        If (System.IO.File.Exists(dosyaAdı)) Then
            System.IO.File.Delete(dosyaAdı)
        End If
    End Sub

    Public Sub DefterePersonelAl()
        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
        With GridDefter
            '^^^^^^^^^^^^^^^^^^^^^^^^^^ GRİDDEFTER ÜZERİNDE DEFTERE AKTARILAN SAYFANIN DÜZENLENMESİ  ^^^^^^^^^^^^^^^^^^^^^^^^^^^^
            BarDef.Maximum = GridPersonel.Rows.Count
            BarDef.Minimum = 0
            BarDef.Value = 0
            BarDef.Visible = True
            For i As Integer = 0 To GridPersonel.Rows.Count - 1
                ' The new row's index is kolon1-1. With three rows already in GridDefter, the
                ' first person goes to index 3 and column 0 gets the sequence number 1.
                Dim kolon1 = .Rows.Count + 1

                pTCNO = GridPersonel.Rows(i).Cells(2).Value
                pAD = GridPersonel.Rows(i).Cells(3).Value
                pGRV = GridPersonel.Rows(i).Cells(4).Value
                ' Hours taught at other institutions go into the third-from-last column.
                pBaskaKrm = BaskaKurumdakiDersi(pTCNO, "500")

                Dim row As String() = {kolon1.ToString}
                .Rows.Add(row)
                '***************************************** GRİD SÜTUNLARI YAZILIYOR *****************************
                .Rows(kolon1 - 1).Cells(0).Value = kolon1 - 3
                .Rows(kolon1 - 1).Cells(1).Value = pAD
                .Rows(kolon1 - 1).Cells(2).Value = pGRV
                ' GörevParametreAl has to run first: it is followed by writing MKar, and
                ' DefterDrsSay subtracts MKar from the weekly hours.
                Call GörevParametreAl()
                .Rows(kolon1 - 1).Cells(3).Value = MKar
                Call DefterDrsSay(pTCNO, "500")
                .Rows(kolon1 - 1).Cells(4).Value = Defücretli
                .Rows(kolon1 - 1).Cells(5).Value = DefHafDRSsaati
                '........... diğer kurumlarda yapılan toplam ders sayısı
                .Rows(kolon1 - 1).Cells(.ColumnCount - 3).Value = pBaskaKrm
                '******************************************************************************************
                For j As Integer = 6 To .ColumnCount - 8 Step 2
                    Dim btar As Date = Convert.ToDateTime(.Columns(j).HeaderText)
                    ' Round-trips the date through a dd.MM.yyyy string.
                    btar = Format(btar, "dd.MM.yyyy")
                    ' The empty branch means the listed duties are filled in on every day. For all
                    ' other duties, a day whose grid row 2 holds one of the listed codes is left
                    ' empty.
                    If ((pGRV = "OKUL MÜDÜRÜ") Or (pGRV = "OKUL MÜDÜRÜ-2") Or (pGRV = "OKUL MÜDÜRÜ-3") Or
                         (pGRV = "MÜDÜR BAŞYARDIMCISI") Or (pGRV = "MÜDÜR YARDIMCISI") Or (pGRV = "MÜDÜR YARDIMCISI-2") Or
                         (pGRV = "MÜDÜR YARDIMCISI-3") Or (pGRV = "PANSİYON MÜD.YRD.") Or (pGRV = "KOMİSYON ÜYESİ-1") Or
                         (pGRV = "KOMİSYON ÜYESİ-2") Or (pGRV = "ÖZEL BÜRO DESTEK")) Then
                    ElseIf (.Rows(2).Cells(j).Value = "RT") Or (.Rows(2).Cells(j).Value = "ŞT") Or (.Rows(2).Cells(j).Value = "AT") Or (.Rows(2).Cells(j).Value = "SD") Or (.Rows(2).Cells(j).Value = "YT") Then
                        Continue For
                    End If
                    ' Grid row 0 of column j must hold a ProgramBilgileri field name, which
                    ' becomes the day's scheduled hours.
                    .Rows(kolon1 - 1).Cells(j).Value = DefterDevamAl(pTCNO, "500", .Rows(0).Cells(j).Value)
                    Dim izin As String = DefterRaporAl(pTCNO, btar, btar.Day, btar.Month, btar.Year)
                    ' When a leave code exists and izinliDersSaati is positive, j+1 gets the
                    ' scheduled hours minus those hours and j gets the code with the hours. For
                    ' example, 6 scheduled hours, code R and 2 hours give 4 and "R2". Otherwise
                    ' j+1 keeps the scheduled hours and j shows only the code.
                    If izin <> "" Then
                        If izinliDersSaati > 0 Then
                            .Rows(kolon1 - 1).Cells(j + 1).Value = Val(.Rows(kolon1 - 1).Cells(j).Value) - izinliDersSaati
                            .Rows(kolon1 - 1).Cells(j).Value = izin & izinliDersSaati
                        Else
                            .Rows(kolon1 - 1).Cells(j + 1).Value = .Rows(kolon1 - 1).Cells(j).Value 'Görevli,Şehit,Yer Temininde Ders sayıları aynı kalsın
                            .Rows(kolon1 - 1).Cells(j).Value = izin
                        End If
                        .Item(j + 1, kolon1 - 1).Style.ForeColor = Color.Red
                        .Item(j, kolon1 - 1).Style.BackColor = Color.OrangeRed
                    End If
                Next
                ' DefterTopla works on the row named by DefRowind, so it must be set before the
                ' call.
                DefRowind = kolon1 - 1
                Call DefterTopla()
                BarDef.Value = i
                kolon1 = kolon1 + 1
            Next
            BarDef.Visible = False
        End With
        Me.Cursor = System.Windows.Forms.Cursors.Default
    End Sub

    ''' <summary>
    ''' Adds the seven weekday fields of the first KurumDisi row for this ID and code. Empty fields
    ''' count as 0, and the result is 0 when no row matches.
    ''' </summary>
    Public Function BaskaKurumdakiDersi(ByVal ötc As String, ByVal kod As String) As Integer
        Dim baskaKurum As Integer = 0
        Dim sorgum As String = "Select * from KurumDisi where tcno=? and kod=?"
        rs2 = New ADODB.Recordset
        rs2.Open(SorguKomutu(sorgum, ötc, kod), , ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic, -1)

        If rs2.EOF Then
            '**************************************************************************************** 
        Else
            rs2.MoveFirst()
            baskaKurum = baskaKurum + Val(rs2.Fields("pzt").Value & "")
            baskaKurum = baskaKurum + Val(rs2.Fields("sal").Value & "")
            baskaKurum = baskaKurum + Val(rs2.Fields("çrş").Value & "")
            baskaKurum = baskaKurum + Val(rs2.Fields("prş").Value & "")
            baskaKurum = baskaKurum + Val(rs2.Fields("cum").Value & "")
            baskaKurum = baskaKurum + Val(rs2.Fields("cmt").Value & "")
            baskaKurum = baskaKurum + Val(rs2.Fields("paz").Value & "")
        End If
        rs2.Close()
        rs2 = Nothing
        Return baskaKurum
    End Function
    Public Sub DefterTopla()
        With GridDefter
            ' Clears the four total cells so that running the method again does not add onto old
            ' totals.
            .Rows(DefRowind).Cells(.ColumnCount - 7).Value = "" 'ücretli ders
            .Rows(DefRowind).Cells(.ColumnCount - 6).Value = "" 'ücretsiz ders
            .Rows(DefRowind).Cells(.ColumnCount - 5).Value = "" 'aksatılan saat
            .Rows(DefRowind).Cells(.ColumnCount - 4).Value = "" 'Üst üste aksatılan saat-Ardışık üst sınır kısmı
            For i As Integer = 6 To .ColumnCount - 8
                ' Every day column is added to ColumnCount-7, and only odd-indexed columns are
                ' also added to ColumnCount-6. Val reads a code such as "R2" as 0, so only numeric
                ' cells count. For example, 6="4" and 7="3" give 7 and 3.
                .Rows(DefRowind).Cells(.ColumnCount - 7).Value = Val(.Rows(DefRowind).Cells(.ColumnCount - 7).Value) + Val(.Rows(DefRowind).Cells(i).Value) 'toplam derslerin yazıldığı kısım
                If i Mod 2 = 0 Then
                Else
                    .Rows(DefRowind).Cells(.ColumnCount - 6).Value = Val(.Rows(DefRowind).Cells(.ColumnCount - 6).Value) + Val(.Rows(DefRowind).Cells(i).Value) 'üst kurumlardan alınan derslerin yazıldığı kısım
                End If
                ' A zero running total is shown blank; since Val("") is 0, the addition still
                ' works on the next pass.
                If (.Rows(DefRowind).Cells(.ColumnCount - 7).Value = "0") Then .Rows(DefRowind).Cells(.ColumnCount - 7).Value = ""
                If (.Rows(DefRowind).Cells(.ColumnCount - 6).Value = "0") Then .Rows(DefRowind).Cells(.ColumnCount - 6).Value = ""
            Next
            If (.Rows(DefRowind).Cells(.ColumnCount - 3).Value = "0") Then .Rows(DefRowind).Cells(.ColumnCount - 3).Value = ""
        End With
    End Sub
    ''' <summary>
    ''' Sums the seven day fields of the first ProgramBilgileri row into DefHafDRSsaati. Defücretli
    ''' is that sum minus MKar, floored at 0: 30 and 15 give 15, and 30 and 35 give 0. Both stay ""
    ''' when no row matches.
    ''' </summary>
    Public Sub DefterDrsSay(ByVal prsTCNO As String, ByVal prsKOD As String)
        Defücretli = ""
        DefHafDRSsaati = ""
        rs0 = New ADODB.Recordset
        Dim sorgu As String = "Select * from ProgramBilgileri where tcno=? and kod=?"
        rs0.Open(SorguKomutu(sorgu, prsTCNO, prsKOD), , ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic, -1)
        If rs0.BOF And rs0.EOF Then
        Else
            DefHafDRSsaati = Val(DefHafDRSsaati) + Val(rs0.Fields("Pzt").Value.ToString & "")
            DefHafDRSsaati = Val(DefHafDRSsaati) + Val(rs0.Fields("Sal").Value.ToString & "")
            DefHafDRSsaati = Val(DefHafDRSsaati) + Val(rs0.Fields("Çrş").Value.ToString & "")
            DefHafDRSsaati = Val(DefHafDRSsaati) + Val(rs0.Fields("Prş").Value.ToString & "")
            DefHafDRSsaati = Val(DefHafDRSsaati) + Val(rs0.Fields("Cum").Value.ToString & "")
            DefHafDRSsaati = Val(DefHafDRSsaati) + Val(rs0.Fields("Cmt").Value.ToString & "")
            DefHafDRSsaati = Val(DefHafDRSsaati) + Val(rs0.Fields("Paz").Value.ToString & "")

            Defücretli = DefHafDRSsaati - MKar
            If Defücretli < 0 Then Defücretli = 0
        End If
        rs0.Close()
        rs0 = Nothing
    End Sub
    ''' <summary>
    ''' Sets izinliTarih before any query so that izinliDersSaatiAl can use it. It then reads, from
    ''' each sevkraporizin row for the year, month and ID, the field named by the day number (day 17
    ''' reads field "17"). With several rows, the last row's value is returned.
    ''' </summary>
    Public Function DefterRaporAl(ByVal prsTCNO As String, ByVal dTarih As String, ByVal dGünNo As Integer, ByVal dAyNo As Integer, ByVal dYılNo As Integer)
        Dim sostr As String = ""
        With GridHesaplama

            izinliTarih = dTarih

            rs1 = New ADODB.Recordset
            Dim sorgu0 As String = "Select * from sevkraporizin where yıl=? and ayno=? and tcno=?"
            rs1.Open(SorguKomutu(sorgu0, dYılNo, dAyNo, prsTCNO), , ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic, -1)
            If rs1.EOF And rs1.BOF Then
            Else
                rs1.MoveFirst()
                Do While Not rs1.EOF
                    sostr = rs1.Fields(CStr(dGünNo)).Value & ""
                    izinliDersSaatiAl()
                    rs1.MoveNext()
                Loop
            End If
            rs1.Close()
            rs1 = Nothing
        End With
        Return sostr

    End Function
    ''' <summary>
    ''' Returns the named day field of the first matching ProgramBilgileri row, or "" when none
    ''' matches.
    ''' </summary>
    Public Function DefterDevamAl(ByVal prsTCNO As String, ByVal prsKOD As String, ByVal prsGÜN As String) As String
        DefterDevamAl = ""
        rs0 = New ADODB.Recordset
        Dim sorgu0 As String = "Select * from ProgramBilgileri where tcno=? and kod=?"
        rs0.Open(SorguKomutu(sorgu0, prsTCNO, prsKOD), , ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic, -1)
        If rs0.BOF And rs0.EOF Then
        Else
            DefterDevamAl = rs0.Fields(prsGÜN).Value.ToString & ""
        End If
        rs0.Close()
        rs0 = Nothing
    End Function

    ''' <summary>
    ''' Binds each value, in order, to the next ? in the query as an input wide-string parameter on
    ''' the shared connection. Numeric arguments arrive already converted to String. The size is
    ''' length plus one, so an empty value still has a nonzero size.
    ''' </summary>
    Private Function SorguKomutu(ByVal sorgu As String, ByVal ParamArray degerler() As String) As ADODB.Command
        Dim komut As New ADODB.Command
        komut.ActiveConnection = conn
        komut.CommandText = sorgu
        For Each deger As String In degerler
            komut.Parameters.Append(komut.CreateParameter("", ADODB.DataTypeEnum.adVarWChar, ADODB.ParameterDirectionEnum.adParamInput, Len(deger) + 1, deger & ""))
        Next
        Return komut
    End Function
End Class
