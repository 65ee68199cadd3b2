' Builds a printable Excel attendance book from the rows of GridDefter through Excel automation,
' and keeps the totals of the GridPuantaj timesheet current as its rows are edited, added or
' removed. The export writes a title, a multi-row header, the data rows and a signature footer,
' saves the workbook beside the executable and leaves Excel open for the user. PuantajTopla is the
' shared recalculation step: cell edits and row deletion both call it, and it rewrites the last
' total columns from scratch each time. Row insertion and deletion act on the row index held in
' RowindPTJ, and insertion passes the selected row's identity cells through the module-level
' pSıraNo, pTCNO, pAD and pGRV variables.
Imports System.IO
Imports System.Data.OleDb
Imports System
Imports Microsoft.Office.Interop


Partial Public Class Frm11PuantajHesapla
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The sheet is filled in fixed bands: Excel rows 1-2 hold the title and rows 3-6 the header,
    ''' grid rows 0-2 go on Excel rows 4-6, and grid rows from 3 onward start at Excel row 7. Three
    ''' blank rows and a five-row signature band follow. The Excel instance is never quit, so it
    ''' stays visible with the saved file.
    ''' </summary>
    Sub DefterExcelAktar()
        'DEVAMSIZLIK DEFTERİNİ EXCEL'E AKTARIR
        Dim Xdosyaadı As String = "devamsızlıkdefteri"
        Dim xfilePathEXCEL As String = ""

        Me.Cursor = Cursors.WaitCursor
        SabitlerBilgiAl()
        ' The file name is fixed and sits under the startup folder, so each export replaces the
        ' previous one once the user agrees.
        xfilePathEXCEL = Application.StartupPath & "\" & Xdosyaadı & ".xls"

        If System.IO.File.Exists(xfilePathEXCEL) = True Then
            If MsgBox("Aynı isimde bir dosya var. DEĞİŞTİRİLSİN Mİ?", vbQuestion + vbYesNo, "SİLME ONAYI") = vbYes Then
                System.IO.File.Delete(xfilePathEXCEL)
            Else
                ' Declining skips the whole export, and the label at the end still restores the
                ' cursor and hides the bar, which has not been shown yet.
                GoTo çıkışyap
            End If
        End If

        'PROGRES BAR'IN ÖZELLİKLERİ
        BarDef.Maximum = GridDefter.Rows.Count
        ' The bar is later set to the grid row index j, so it reaches Rows.Count - 1 at most, one
        ' short of the maximum set just above.
        BarDef.Minimum = 0
        BarDef.Value = 0
        BarDef.Visible = True

        'EXCEL DÖKÜMÜ-----------------------------------------------------------
        Dim xl As New Microsoft.Office.Interop.Excel.Application
        Dim WB As Microsoft.Office.Interop.Excel.Workbook = xl.Workbooks.Add
        Dim sheet As Microsoft.Office.Interop.Excel.Worksheet = WB.Worksheets(1)

        'exceli kodla biçimlendirmek için önce kağıdı hepsini seçerek tüm Hücreleri seçiyoruz.
        sheet.Cells.Select()
        'kağıdın bütün hücreleri yazı büyüklüğünü 8 punto yaptık...
        sheet.Cells.Font.Size = 8

        ' Excel column k + 1 mirrors grid column k throughout, and the widths of the title and
        ' footer blocks are derived from this count.
        Dim xSütunsayısı As Integer = GridDefter.ColumnCount
        'Sayfa düzeni
        With sheet.PageSetup
            .LeftHeader = ""
            .CenterHeader = ""
            .RightHeader = ""
            .LeftFooter = ""
            .CenterFooter = ""
            .RightFooter = ""
            .LeftMargin = 0.25
            .RightMargin = 0.25
            .TopMargin = 0.75
            .BottomMargin = 0.75
            .HeaderMargin = 0.3
            .FooterMargin = 0.3
            .PrintComments = Excel.XlPrintLocation.xlPrintNoComments
            .Orientation = Excel.XlPageOrientation.xlLandscape
            .PaperSize = Excel.XlPaperSize.xlPaperA4
            .Zoom = 100 '(%50 den %400 kadar)
            .PrintErrors = Excel.XlPrintErrors.xlPrintErrorsDisplayed
        End With

        ' Excel rows are 1-based, and ExcRow tracks the next free row as each band is written.
        Dim ExcRow As Integer = 1
        Dim sTxt As String = ""
        sTxt = ptjModul.PuantajYılı & " YILI " & ptjModul.PuantajAyı & " AYINDA ÖĞRETMEN - MEMUR DEVAM / DEVAMSIZLIK DEFTERİ"

        ' The title is merged over two rows and across every exported column, so the header starts
        ' at row 3.
        With sheet.Range(sheet.Cells(ExcRow, 1), sheet.Cells(ExcRow + 1, xSütunsayısı))
            .Merge()
            .Value = sTxt
            .WrapText = True
            .HorizontalAlignment = Excel.Constants.xlCenter
            .VerticalAlignment = Excel.Constants.xlCenter
            .Font.Bold = True
            .Font.Size = 14
        End With

        ExcRow = ExcRow + 2
        Dim deger = ""

        With GridDefter

            'burada defterin  birinci ve ikinci
            For i = 0 To .ColumnCount - 1
                deger = .Columns(i).HeaderText
                ' The first six columns and the last seven (indices above ColumnCount - 8) are
                ' fixed fields, and each gets one cell merged down four rows (Excel rows 3-6) so
                ' it sits beside the three grid header rows written below. With 40 columns,
                ' indices 0-5 and 33-39 qualify.
                If (i < 6 Or (i > .ColumnCount - 8)) Then
                    With sheet.Range(sheet.Cells(ExcRow, i + 1), sheet.Cells(ExcRow + 3, i + 1))
                        .Merge()
                        .Value = deger
                        .Orientation = 0
                        .ColumnWidth = 10
                        ' Columns 0, 3, 4 and 5 get vertical text in a narrow width of 3, while
                        ' the other fixed columns keep horizontal text at width 10.
                        If (i = 0 Or i = 3 Or i = 4 Or i = 5) Then
                            .Orientation = 90
                            .ColumnWidth = 3
                        End If
                        .WrapText = True
                        .VerticalAlignment = Excel.Constants.xlCenter
                        .HorizontalAlignment = Excel.Constants.xlCenter
                        .WrapText = True
                        .Borders.LineStyle = Excel.XlLineStyle.xlContinuous
                    End With
                Else
                    ' Middle columns are paired. An even index merges its own cell with the next
                    ' one on the single header row, and the odd index that follows writes nothing
                    ' because its cell already lies inside that merge. Index 6 covers Excel
                    ' columns 7-8, and index 8 covers 9-10.
                    If (i Mod 2 = 0) Then
                        With sheet.Range(sheet.Cells(ExcRow, i + 1), sheet.Cells(ExcRow, i + 2))
                            .Merge()
                            .Value = deger
                            .Orientation = 0
                            .ColumnWidth = 1.5
                            .RowHeight = 26
                            .WrapText = True
                            .VerticalAlignment = Excel.Constants.xlCenter
                            .HorizontalAlignment = Excel.Constants.xlCenter
                            .Borders.LineStyle = Excel.XlLineStyle.xlContinuous
                        End With
                    End If
                End If

            Next

            ' This moves to Excel row 4, under the one-row middle header but still inside the
            ' four-row merges of the fixed columns.
            ExcRow = ExcRow + 1

            ' Grid rows 0 to 2 fill only the middle columns, because the fixed columns at these
            ' rows are already covered by the header merges.
            For j = 0 To 2
                For i = 6 To .ColumnCount - 8
                    deger = .Rows(j).Cells(i).Value

                    ' Grid row 1 gets one rotated cell per column, while rows 0 and 2 reuse the
                    ' even-index pairing of the header row.
                    If ((j = 1)) Then
                        With sheet.Range(sheet.Cells(ExcRow, i + 1), sheet.Cells(ExcRow, i + 1))
                            .Orientation = 90
                            .ColumnWidth = 1.5
                            .Value = deger
                            .VerticalAlignment = Excel.Constants.xlCenter
                            .HorizontalAlignment = Excel.Constants.xlCenter
                            .Borders.LineStyle = Excel.XlLineStyle.xlContinuous
                        End With
                    ElseIf ((j = 0 Or j = 2)) Then
                        If (i Mod 2 = 0) Then
                            With sheet.Range(sheet.Cells(ExcRow, i + 1), sheet.Cells(ExcRow, i + 2))
                                .Merge()
                                .Value = deger
                                .VerticalAlignment = Excel.Constants.xlCenter
                                .HorizontalAlignment = Excel.Constants.xlCenter
                                .Borders.LineStyle = Excel.XlLineStyle.xlContinuous
                            End With
                        End If
                    End If
                Next
                BarDef.Value = j
                ExcRow = ExcRow + 1
            Next

            ' From grid row 3 on, every column gets one unmerged bordered cell, so the paired
            ' layout applies only to the header band.
            For j = 3 To .Rows.Count - 1
                For i = 0 To .ColumnCount - 1
                    deger = .Rows(j).Cells(i).Value
                    With sheet.Range(sheet.Cells(ExcRow, i + 1), sheet.Cells(ExcRow, i + 1))
                        .Value = deger
                        .VerticalAlignment = Excel.Constants.xlCenter
                        .HorizontalAlignment = Excel.Constants.xlCenter
                        .Borders.LineStyle = Excel.XlLineStyle.xlContinuous
                    End With
                Next
                BarDef.Value = j
                ExcRow = ExcRow + 1
            Next

        End With

        'VERİLERE EKLENDİ FORM  ALTI İMZA DÜZENLEYEN ONAYLAYAN BİLGİLERİNİ METNE
        'DÜZENLE

        ExcRow = ExcRow + 3

        ' The left signature block spans columns 1-4 over five rows and stacks the label, name and
        ' title on separate lines.
        With sheet.Range(sheet.Cells(ExcRow, 1), sheet.Cells(ExcRow + 4, 4))
            .Merge()
            .Value = "DÜZENLEYEN" & vbNewLine & ptjModul.DüzenAdSoyad & vbNewLine & ptjModul.DüzenÜnvan
            .WrapText = True
            .HorizontalAlignment = Excel.Constants.xlCenter
            .VerticalAlignment = Excel.Constants.xlCenter
        End With

        ' The code legend spans column 6 to ColumnCount - 6, between the two signature blocks, and
        ' the right block starts at ColumnCount - 5. With 40 columns that is 6-34 and 35-40.
        With sheet.Range(sheet.Cells(ExcRow, 6), sheet.Cells(ExcRow + 4, xSütunsayısı - 6))
            .Merge()
            .Value = "(DEVAMSIZLIK KODLARI:  R:RAPORLU,  S:SEVKLİ,  D:DEVAMSIZ,  İ:İZİNLİ,  G:GÖREVLİ-İZİNLİ,  Ü:ÜCRETSİZ İZİNLİ,  O:DOĞUM İZNİ)"
            .WrapText = True
            .HorizontalAlignment = Excel.Constants.xlCenter
            .VerticalAlignment = Excel.Constants.xlCenter
        End With
        With sheet.Range(sheet.Cells(ExcRow, xSütunsayısı - 5), sheet.Cells(ExcRow + 4, xSütunsayısı))
            .Merge()
            .Value = "....../....../20......" & vbNewLine & ptjModul.OnayAdSoyad & vbNewLine & "Okul Müdürü"
            .WrapText = True
            .HorizontalAlignment = Excel.Constants.xlCenter
            .VerticalAlignment = Excel.Constants.xlCenter
        End With

        xl.ActiveWindow.Zoom = 120

        xl.WindowState = Excel.XlWindowState.xlMaximized
        sheet.Range("A1").Select()
        ' The workbook is saved before its window is shown, to the path checked earlier, which no
        ' longer exists at this point if the user chose to replace it.
        WB.SaveAs(xfilePathEXCEL)
        WB.Application.Visible = True

çıkışyap:

        BarDef.Visible = False
        Me.Cursor = Cursors.Default

    End Sub

    Private Sub GridPuantaj_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles GridPuantaj.CellEndEdit
        ' Every finished cell edit recalculates all row and teacher totals.
        PuantajTopla()
    End Sub

    Private Sub SATIREKLEToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SATIREKLEToolStripMenuItem.Click
        'SEÇİLİ ÖĞRETMEN İÇİN SATIR EKLER

        Dim f As Frm11PuantajSatırekle
        Dim Sonuç As DialogResult

        With GridPuantaj

            ' The identity cells of the row at RowindPTJ are stored in module-level variables
            ' before the dialog opens, and the new row is filled from them afterwards.
            pSıraNo = .Rows(RowindPTJ).Cells(0).Value
            pTCNO = .Rows(RowindPTJ).Cells(1).Value
            pAD = .Rows(RowindPTJ).Cells(2).Value
            pGRV = .Rows(RowindPTJ).Cells(3).Value

        End With

        f = New Frm11PuantajSatırekle
        Sonuç = f.ShowDialog

        If Sonuç = Windows.Forms.DialogResult.OK Then
            ' Insert places the new row at RowindPTJ and pushes the selected row down, so the new
            ' code row appears directly above it.
            GridPuantaj.Rows.Insert(RowindPTJ)
            GridPuantaj.Rows(RowindPTJ).Cells(0).Value = pSıraNo
            GridPuantaj.Rows(RowindPTJ).Cells(1).Value = pTCNO
            GridPuantaj.Rows(RowindPTJ).Cells(2).Value = pAD
            GridPuantaj.Rows(RowindPTJ).Cells(3).Value = pGRV
            GridPuantaj.Rows(RowindPTJ).Cells(4).Value = f.EkdersKodu
            GridPuantaj.Rows(RowindPTJ).Cells(5).Value = f.EkdersAdı

        End If

    End Sub

    Private Sub SATIRSİLToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SATIRSİLToolStripMenuItem.Click
        'SEÇİLİ EK DERS PUANTAJ SATIRINI SİLER
        Dim soruc, soruT, soruM As String
        soruc = ""
        soruT = ""
        soruM = ""

        With GridPuantaj
            ' Rows whose code cell holds "500" open a teacher's block and are never summed by
            ' PuantajTopla, so they are refused here.
            If .Rows(.CurrentCell.RowIndex).Cells(4).Value = "500" Then
                MsgBox(.Rows(.CurrentCell.RowIndex).Cells(5).Value & " satırını silemezsiniz.", vbCritical, "UYARI")
            Else

                soruM = "Seçili satır silinecek. Emin misiniz?" & vbNewLine & vbNewLine & "Seçilen; " & vbNewLine & "Öğretmen    : " & .Rows(.CurrentCell.RowIndex).Cells(2).Value & vbNewLine & "Ekders Türü : " & .Rows(.CurrentCell.RowIndex).Cells(5).Value
                If MsgBox(soruM, vbYesNo + vbQuestion, "SİLME ONAYI") = vbYes Then
                    ' After removal, PuantajTopla rebuilds both total columns, so the teacher
                    ' total no longer counts the deleted row.
                    GridPuantaj.Rows.RemoveAt(RowindPTJ)
                    PuantajTopla()
                End If
            End If
        End With
    End Sub

    Private Sub BtnPuantajKapat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPuantajKapat.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Works in two passes over the rows from index 2, leaving the first two rows as headers. The
    ''' first pass writes each row total in column ColumnCount - 3, and the second writes each
    ''' teacher total in column ColumnCount - 2. Both columns are blanked first, so no stale total
    ''' survives a deleted row.
    ''' </summary>
    Sub PuantajTopla()
        'TÜM DERSLERDE ÖĞRETMEĞİN DEVAMSIZLIKLARINI TOPLAYARAK DERSİN HANGİ SIRADA
        'YAPILDIĞI HESAPLARNACAK 

        Dim x As Integer
        With GridPuantaj
            For i = 2 To .Rows.Count - 1
                .Rows(i).Cells(.ColumnCount - 3).Value = ""
                .Rows(i).Cells(.ColumnCount - 2).Value = ""
                ' Val turns text into a number and gives 0 for empty or letter cells, so absence
                ' codes add nothing. Day cells "2", "", "R" and "1" give a row total of 3. The sum
                ' stops before the total column.
                If .Rows(i).Cells(4).Value <> "500" Then
                    For j = 6 To .ColumnCount - 4
                        .Rows(i).Cells(.ColumnCount - 3).Value = Val((.Rows(i).Cells(.ColumnCount - 3).Value)) + Val((.Rows(i).Cells(j).Value))
                    Next
                End If
            Next

            ' A "500" row opens a teacher's block. A saved month has no "500" rows: a teacher's
            ' block starts at his first code row.
            For i = 2 To .Rows.Count - 1
                ' Appending an empty string turns a Nothing cell into text, so the comparison with
                ' the row above still works on blank rows. At i = 2 the row above is header row 1.
                If .Rows(i).Cells(4).Value = "500" Or .Rows(i).Cells(1).Value & "" <> .Rows(i - 1).Cells(1).Value & "" Then
                    pTCNO = .Rows(i).Cells(1).Value
                    Dim satır As Integer = If(.Rows(i).Cells(4).Value = "500", i + 1, i)
                    x = 0
                    ' The inner loop matches the TC number in column 1 all the way down, not only
                    ' within the block, so a teacher's rows are still added in when another
                    ' teacher's rows split them apart. Two rows totalling 4 and 2 after a "500"
                    ' row leave 6 on the row just below it.
                    For j = satır To .Rows.Count - 1
                        If .Rows(j).Cells(1).Value = pTCNO Then
                            x = x + Val((.Rows(j).Cells(.ColumnCount - 3).Value))
                            ' The running sum is written to the row directly below the "500" row,
                            ' or to the block's first row. After the loop it holds the full total.
                            .Rows(satır).Cells(.ColumnCount - 2).Value = x
                        End If
                    Next

                End If

            Next

        End With

    End Sub

    Private Sub BtnPDFögretmen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPDFögretmen.Click
        YazPDFögretmenPuantaj()
    End Sub

End Class
