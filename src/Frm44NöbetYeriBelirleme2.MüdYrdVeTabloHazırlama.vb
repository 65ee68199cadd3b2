' Turns the duty-place and assistant-principal duty grids into PDF tables and a printable
' duty-book grid, and lets the user edit assistant-principal assignments. A right-click on
' GridNöbetciMüdYrd opens MenuMüdYrd, whose name items come from MenüMüdYrdAl, and the chosen name
' is written into the current cell. BtnMüdYrdYerleştir_Click fills empty slots by rotating through
' each weekday's names in GridMüdYrd. For the duty book, GridTarihAyarı builds the columns and
' date rows, GridTarihVeriAl fills the cells from the database, and only then is
' YazdırNöbetDefteri called. Both PDF methods write into the shared document raporum and size
' their columns from GridNöbetYerleri, so their tables line up.
Imports ADODB
Imports ADODB.DataTypeEnum

Imports Excel = Microsoft.Office.Interop.Excel
Imports iTextSharp
Imports iTextSharp.text.pdf
Imports iTextSharp.text

Imports System.Data.OleDb


Partial Public Class Frm44NöbetYeriBelirleme2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Set together with NbtTarih and NbtGünü on a right-click in GridNöbetciMüdYrd, holding the
    ''' row's current assistant principal before the context menu opens.
    ''' </summary>
    Dim NbtMYrd As String
    Dim NbtTarih As String
    ''' <summary>
    ''' Adds three tables to raporum: a one-cell cyan title with the week name, a header row, and
    ''' the body. Grid column 0 is never printed. Row 0 of GridNöbetYerleri supplies a second header
    ''' line for columns 3 and up, so body rows start at 1.
    ''' </summary>
    Public Sub TümHaftaTabloEkleÖgrt(ByVal xRW As Integer, ByVal xHaftaAdi As String)
        Dim satirSayisi As Integer, sutunSayisi As Integer
        Dim SutunGenis As Integer, jj As Integer, adet As Integer
        Dim icerik As String
        Dim hucre As New PdfPCell(New Phrase("", font10b)) ' Hücre oluştur
        With GridNöbetYerleri
            satirSayisi = .Rows.Count
            ' Column 0 is dropped, so the PDF has ColumnCount - 1 columns, and PDF column k shows
            ' grid column k + 1.
            sutunSayisi = .ColumnCount - 1
        End With
        Dim tbl As New PdfPTable(1) ' 1 kolonlu bir tablo oluştur
        tbl.WidthPercentage = 100
        tbl.SpacingBefore = 3.0F
        tbl.SpacingAfter = 1.0F
        tbl.TotalWidth = raporum.PageSize.Width - raporum.LeftMargin - raporum.RightMargin
        tbl.LockedWidth = True
        icerik = xHaftaAdi
        hucre = New PdfPCell(New Phrase(icerik.ToString, font10b))
        hucre.MinimumHeight = 20
        hucre.HorizontalAlignment = Element.ALIGN_CENTER
        hucre.VerticalAlignment = Element.ALIGN_MIDDLE
        hucre.BackgroundColor = BaseColor.CYAN
        hucre.BorderWidth = 0.2F
        tbl.AddCell(hucre)

        raporum.Add(tbl)

        Dim tbl1 = New PdfPTable(sutunSayisi)
        tbl1.WidthPercentage = 100
        tbl1.TotalWidth = raporum.PageSize.Width - raporum.LeftMargin - raporum.RightMargin
        tbl1.LockedWidth = True
        ' Widths are relative. With ColumnCount 10 there are 9 PDF columns weighted 1, 3, 2, 2, 2,
        ' 2, 2, 2, 2 (sum 18), so grid column 2 gets 3/18 of the width.
        Dim Genişlik(sutunSayisi - 1) As Integer
        For jj = 0 To sutunSayisi - 1
            If jj = 0 Then Genişlik(jj) = 1
            If jj = 1 Then Genişlik(jj) = 3
            If jj > 1 Then Genişlik(jj) = 2
        Next
        tbl1.SetWidths(Genişlik)

        SutunGenis = 0
        icerik = ""
        Dim tarhS As String = ""
        With GridNöbetYerleri
            For sa = 1 To sutunSayisi
                ' Grid columns 1 and 2 show only their header. Later columns show the header, a
                ' line break, then the row-0 value.
                If sa <= 2 Then icerik = .Columns(sa).HeaderText & "" Else icerik = .Columns(sa).HeaderText & vbCrLf & .Rows(0).Cells(sa).Value & ""
                hucre = New PdfPCell(New Phrase(icerik.ToString, fontB))
                hucre.HorizontalAlignment = Element.ALIGN_CENTER
                hucre.VerticalAlignment = Element.ALIGN_MIDDLE
                hucre.BackgroundColor = BaseColor.CYAN
                hucre.MinimumHeight = 25
                hucre.BorderWidth = 0.2F
                tbl1.AddCell(hucre)
            Next
            raporum.Add(tbl1)

            adet = 1
            Dim tblV = New PdfPTable(sutunSayisi)
            tblV.TotalWidth = raporum.PageSize.Width - raporum.LeftMargin - raporum.RightMargin
            tblV.LockedWidth = True
            tblV.SpacingAfter = 1.0F
            tblV.SetWidths(Genişlik)
            For ss = 1 To .Rows.Count - 1
                For ss1 = 1 To sutunSayisi
                    icerik = .Rows(ss).Cells(ss1).Value & ""
                    ' Grid column 2 is the only bold, left-aligned body column. Every other column
                    ' is centred in the normal font.
                    If ss1 = 2 Then
                        hucre = New PdfPCell(New Phrase(icerik.ToString, fontB))
                        hucre.HorizontalAlignment = Element.ALIGN_LEFT
                    Else
                        hucre = New PdfPCell(New Phrase(icerik.ToString, fontN))
                        hucre.HorizontalAlignment = Element.ALIGN_CENTER
                    End If

                    ' xRW sets the minimum row height, so callers control how tall each duty row
                    ' prints.
                    hucre.MinimumHeight = xRW
                    hucre.VerticalAlignment = Element.ALIGN_MIDDLE
                    hucre.BorderWidth = 0.2F
                    tblV.AddCell(hucre)
                Next
            Next
            raporum.Add(tblV)
        End With

    End Sub
    ''' <summary>
    ''' Appends one row to raporum: an "NMY" cell, a label cell, then column 3 of GridNöbetciMüdYrd
    ''' for the seven rows starting at xBaşSatır. Rows past the end of the grid print as empty
    ''' cells.
    ''' </summary>
    Public Sub TümHaftaTabloEkleMüdYrd(ByVal xRW As Integer, ByVal xBaşSatır As Integer)
        Dim satirSayisi As Integer, sutunSayisi As Integer
        Dim icerik As String
        Dim hucre As New PdfPCell(New Phrase("", font10b)) ' Hücre oluştur
        With GridNöbetYerleri
            satirSayisi = .Rows.Count
            sutunSayisi = .ColumnCount - 1
        End With
        Dim tbl1 = New PdfPTable(sutunSayisi)
        tbl1.WidthPercentage = 100
        tbl1.TotalWidth = raporum.PageSize.Width - raporum.LeftMargin - raporum.RightMargin
        tbl1.LockedWidth = True

        ' Uses the same column count and width rule as TümHaftaTabloEkleÖgrt, so this row sits
        ' under that week table's columns.
        Dim Genişlik(sutunSayisi - 1) As Integer
        For jj = 0 To sutunSayisi - 1
            If jj = 0 Then Genişlik(jj) = 1
            If jj = 1 Then Genişlik(jj) = 3
            If jj > 1 Then Genişlik(jj) = 2
        Next
        tbl1.SetWidths(Genişlik)

        icerik = ""
        Dim tarhS As String = ""
        With GridNöbetciMüdYrd
            icerik = "NMY"
            hucre = New PdfPCell(New Phrase(icerik.ToString, fontN))
            hucre.HorizontalAlignment = Element.ALIGN_CENTER
            hucre.VerticalAlignment = Element.ALIGN_MIDDLE
            hucre.MinimumHeight = xRW
            hucre.BorderWidth = 0.2F
            tbl1.AddCell(hucre)

            icerik = "NÖBETÇİ MÜDÜR YARDIMCISI"
            hucre = New PdfPCell(New Phrase(icerik.ToString, fontB))
            hucre.HorizontalAlignment = Element.ALIGN_LEFT
            hucre.VerticalAlignment = Element.ALIGN_MIDDLE
            hucre.MinimumHeight = xRW
            hucre.BorderWidth = 0.2F
            tbl1.AddCell(hucre)

            ' xBaşSatır to xBaşSatır + 6 gives seven cells. Together with the two label cells that
            ' makes nine cells. For example, xBaşSatır 7 reads grid rows 7 through 13.
            For ss = xBaşSatır To xBaşSatır + 6
                If ss > .Rows.Count - 1 Then icerik = "" Else icerik = .Rows(ss).Cells(3).Value & ""
                hucre = New PdfPCell(New Phrase(icerik.ToString, fontN))
                hucre.HorizontalAlignment = Element.ALIGN_CENTER
                hucre.VerticalAlignment = Element.ALIGN_MIDDLE
                hucre.MinimumHeight = xRW
                hucre.BorderWidth = 0.2F
                tbl1.AddCell(hucre)
            Next
            raporum.Add(tbl1)

        End With

    End Sub

    Private Sub TabControl1_Resize(sender As Object, e As EventArgs) Handles TabControl1.Resize
        ' Every resize of the tab control resets the group box to a fixed height of 230.
        GBoxMüdYrd.Height = 230
    End Sub

    Private Sub GridNöbetciMüdYrd_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles GridNöbetciMüdYrd.CellContentClick

    End Sub
    Private Sub GridNöbetciMüdYrd_CellMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles GridNöbetciMüdYrd.CellMouseClick
        Dim satirno As Integer, sutunno As Integer
        satirno = e.RowIndex
        sutunno = e.ColumnIndex
        ' Header clicks (RowIndex -1) and the read-only columns 0 to 2 are ignored. Only column 3
        ' and later can be edited through the menu.
        If satirno < 0 Then Exit Sub
        If sutunno < 3 Then Exit Sub
        With GridNöbetciMüdYrd
            ' The clicked cell becomes current first, because mnuItem_Clicked and MenuSil_Click
            ' write to whatever cell is current when a menu item is picked. DoEvents lets the new
            ' selection repaint before the menu appears.
            .CurrentCell = .Rows(satirno).Cells(sutunno)
            Application.DoEvents()
            If e.Button = Windows.Forms.MouseButtons.Right Then
                ' Date, day and current assignee are read from columns 1, 2 and 3 of the clicked
                ' row.
                NbtTarih = .Rows(satirno).Cells(1).Value
                NbtGünü = .Rows(satirno).Cells(2).Value
                NbtMYrd = .Rows(satirno).Cells(3).Value
                .CurrentCell = .Rows(satirno).Cells(sutunno)
                MenuMüdYrd.Show(Control.MousePosition)
            End If
        End With

    End Sub

    ''' <summary>
    ''' Reads every Ögretmenler record. For each one whose görevi starts with "MÜDÜR YARD" (first 10
    ''' characters) or "PANSİYON MÜD" (first 12), it adds a sub-item under the MenuDegistir entry of
    ''' MenuMüdYrd. Items are appended, and existing sub-items are not cleared.
    ''' </summary>
    Public Sub MenüMüdYrdAl()
        With MenuMüdYrd
            rs = New Recordset ' rs recordsetini tanımla
            Dim Sorgu As String
            Sorgu = "Select * from Ögretmenler"
            rs.Open(Sorgu, conn, CursorTypeEnum.adOpenDynamic, LockTypeEnum.adLockOptimistic)
            If rs.EOF Then

            Else
                rs.MoveFirst()
                Dim i As Integer, icerik As String, MenuAdı As String
                Dim mnuButon As System.Windows.Forms.ToolStripMenuItem
                i = 1
                Do While Not rs.EOF
                    If Mid(rs.Fields("görevi").Value & "", 1, 10) = "MÜDÜR YARD" Or
                        Mid(rs.Fields("görevi").Value & "", 1, 12) = "PANSİYON MÜD" Then
                        icerik = rs.Fields("adısoyadı").Value & ""
                        ' The counter only advances for matching records, so item names run mnu1,
                        ' mnu2 and so on without gaps.
                        MenuAdı = "mnu" & i
                        mnuButon = New System.Windows.Forms.ToolStripMenuItem With {
                            .Text = icerik,
                            .Name = MenuAdı
                            }
                        For Each mnu As System.Windows.Forms.ToolStripMenuItem In MenuMüdYrd.Items
                            If mnu.Name = "MenuDegistir" Then
                                mnu.DropDownItems.Add(mnuButon)
                                ' The handler is attached inside the MenuDegistir match, so only a
                                ' button that was actually added gets a click handler.
                                AddHandler mnuButon.Click, AddressOf mnuItem_Clicked
                            End If
                        Next
                        i = i + 1
                    End If
                    rs.MoveNext()
                Loop
            End If
            rs.Close()
            rs = Nothing
        End With
    End Sub
    ''' <summary>
    ''' The clicked item's text, the person's name, goes into the current cell that CellMouseClick
    ''' selected.
    ''' </summary>
    Private Sub mnuItem_Clicked(ByVal sender As Object, ByVal e As System.EventArgs)
        MenuMüdYrd.Hide()
        Dim menuButton As System.Windows.Forms.ToolStripMenuItem = TryCast(sender, System.Windows.Forms.ToolStripMenuItem)
        If menuButton IsNot Nothing Then
            With GridNöbetciMüdYrd
                .Rows(.CurrentCell.RowIndex).Cells(.CurrentCell.ColumnIndex).Value = menuButton.Text
            End With
        End If
    End Sub
    Private Sub MenuSil_Click(sender As Object, e As EventArgs) Handles MenuSil.Click
        With GridNöbetciMüdYrd
            .Rows(.CurrentCell.RowIndex).Cells(.CurrentCell.ColumnIndex).Value = ""
        End With
    End Sub

    ''' <summary>
    ''' For each weekday row of GridMüdYrd, names sit in columns 2 to the last. The code finds the
    ''' first non-empty name from column 2 onward, then gives names in rotation to every empty slot
    ''' of that day in GridNöbetciMüdYrd. Slots that are already filled are left as they are.
    ''' </summary>
    Private Sub BtnMüdYrdYerleştir_Click(sender As Object, e As EventArgs) Handles BtnMüdYrdYerleştir.Click
        For vsa = 0 To GridMüdYrd.Rows.Count - 1
            Dim hrfbşl As Integer = 2
            Dim i As Integer = 0
            Dim GünAdı As String = GridMüdYrd.Rows(vsa).Cells(1).Value.ToString
            'Müd yrd.grid başlangıç haftaiçi=2 bitiş=.ColumnCount
            'sonra başa dön 2.sütundan
            Do
                i = i + 1
                ' Caps the search for a first name at twice the column count, so a row whose name
                ' cells are all empty ends without assigning anything.
                If i >= (GridMüdYrd.ColumnCount) * 2 Then Exit Do
                If (GridMüdYrd.Rows(vsa).Cells(hrfbşl).Value & "") = "" Then
                    hrfbşl = hrfbşl + 1
                    If hrfbşl > GridMüdYrd.ColumnCount - 1 Then hrfbşl = 2
                ElseIf (GridMüdYrd.Rows(vsa).Cells(hrfbşl).Value & "") <> "" Then
                    With GridNöbetciMüdYrd
                        Do
                            ' After each assignment, Continue Do restarts the scan at row 0. If
                            ' the next rotation cell is empty, the slot receives "" and stays
                            ' empty, so it takes the following name on the next pass. Example:
                            ' names A, "", B with ColumnCount 5 and three empty Monday slots give
                            ' A, B, A.
                            For hj = 0 To .Rows.Count - 1
                                If .Rows(hj).Cells(2).Value.ToString = GünAdı And (.Rows(hj).Cells(3).Value & "") = "" Then
                                    .Rows(hj).Cells(3).Value = GridMüdYrd.Rows(vsa).Cells(hrfbşl).Value & ""
                                    hrfbşl = hrfbşl + 1
                                    ' Past the last column, the rotation wraps back to column 2.
                                    If hrfbşl > GridMüdYrd.ColumnCount - 1 Then hrfbşl = 2
                                    Continue Do
                                End If
                            Next
                            ' Reached when no slot for this day is empty, which ends that day's
                            ' rotation.
                            Exit Do
                        Loop
                    End With
                    Exit Do

                End If
            Loop
        Next
    End Sub
    ''' <summary>
    ''' After confirmation, each row with a non-empty column 3 passes its date with the code "MY" to
    ''' NöbetYeriTarihSil. TabloMüdYrdAl then reloads the grid.
    ''' </summary>
    Private Sub BtnSilMüdYrd_Click(sender As Object, e As EventArgs) Handles BtnSilMüdYrd.Click
        If MsgBox("Tablodaki KAYITLI nöbetler silinecek. Emin misiniz?", vbQuestion + vbYesNo, "SİLME ONAYI") = vbYes Then
            With GridNöbetciMüdYrd
                For i = 0 To .Rows.Count - 1
                    If .Rows(i).Cells(3).Value <> "" Then
                        NöbetYeriTarihSil(.Rows(i).Cells(1).Value, "MY")
                    End If
                Next
            End With
            TabloMüdYrdAl()
        End If
    End Sub

    Private Sub BtnYazdirNöbetDefteri_Click(sender As Object, e As EventArgs) Handles BtnYazdirNöbetDefteri.Click
        Dim frmNöbetDefteri As New Frm44NöbetDefteriSeçenekleri
        Dim result As DialogResult = frmNöbetDefteri.ShowDialog()
        If result = DialogResult.OK Then
            ' Columns and date rows must be built before GridTarihVeriAl fills them, since it
            ' reads each column header as the duty-place name.
            GridTarihAyarı()
            GridTarihVeriAl()
            YazdırNöbetDefteri(frmNöbetDefteri.SayfaNo, frmNöbetDefteri.HaftaSonuYok, frmNöbetDefteri.NBTGöster)
        End If
        ' The dialog is disposed whether or not the user confirmed.
        frmNöbetDefteri.Dispose()
    End Sub
    ''' <summary>
    ''' For each date row, every column from 3 on, including the final assistant-principal column,
    ''' is filled by looking up that row's date and the column's header text.
    ''' </summary>
    Public Sub GridTarihVeriAl()
        With GridTarihler
            For i = 0 To .Rows.Count - 1
                Dim Trh As String = .Rows(i).Cells(1).Value
                Dim Gün As String = .Rows(i).Cells(2).Value
                For c = 3 To .ColumnCount - 1
                    Dim kons = .Columns(c).HeaderText
                    .Rows(i).Cells(c).Value = NöbetciÖgretmenDefter(Trh, kons)
                Next
            Next
        End With
    End Sub
    ''' <summary>
    ''' Returns every nöbetci value recorded for the given date and place, joined by a blank line.
    ''' Two records A and B give "A", CRLF, CRLF, "B". No records give "". Single quotes are doubled
    ''' before the values are placed in the SQL text.
    ''' </summary>
    Public Function NöbetciÖgretmenDefter(ByVal xNbtTarihi As String, ByVal xNbtYeri As String) As String
        NöbetciÖgretmenDefter = ""
        Dim sql As String = "Select * from NöbetYeritarih where tarih='" & Replace(xNbtTarihi, "'", "''") & "' and yeradı='" & Replace(xNbtYeri, "'", "''") & "'"
        rs1 = New Recordset
        rs1.Open(sql, conn, CursorTypeEnum.adOpenDynamic, LockTypeEnum.adLockOptimistic)
        If rs1.EOF Then

        Else
            rs1.MoveFirst()
            Do While Not rs1.EOF
                If NöbetciÖgretmenDefter = "" Then
                    NöbetciÖgretmenDefter = rs1.Fields("nöbetci").Value & ""

                Else
                    NöbetciÖgretmenDefter = NöbetciÖgretmenDefter & vbCrLf & vbCrLf & rs1.Fields("nöbetci").Value & ""

                End If
                rs1.MoveNext()
            Loop
        End If
        ' rs1 is shared, so it is closed and released here before the next lookup opens it again.
        rs1.Close()
        rs1 = Nothing
    End Function
    ''' <summary>
    ''' Rebuilds GridTarihler from scratch. It adds SR, TARİH and GÜN, then one column per distinct
    ''' place name in column 2 of GridNöbetYerleri (from row 1 onward), then the assistant-principal
    ''' column. It adds one row per GridNöbetciMüdYrd row. FillWeight values are relative widths.
    ''' </summary>
    Public Sub GridTarihAyarı()
        Dim col As New DataGridViewTextBoxColumn
        With GridTarihler
            .Columns.Clear()
            col = New DataGridViewTextBoxColumn()
            col.HeaderText = "SR"
            col.FillWeight = 20
            col.ReadOnly = True
            col.DefaultCellStyle.Font = New Drawing.Font("Arial", 7)
            .Columns.Add(col)

            col = New DataGridViewTextBoxColumn()
            col.HeaderText = "TARİH"
            col.FillWeight = 33
            col.ReadOnly = True
            col.DefaultCellStyle.Font = New Drawing.Font("Arial", 7)
            .Columns.Add(col)

            col = New DataGridViewTextBoxColumn()
            col.HeaderText = "GÜN"
            col.FillWeight = 33
            col.ReadOnly = True
            col.DefaultCellStyle.Font = New Drawing.Font("Arial", 7)
            .Columns.Add(col)

            For i = 1 To GridNöbetYerleri.Rows.Count - 1
                For j = 3 To .ColumnCount - 1
                    ' A place already present as a header is skipped, so repeated place names
                    ' produce only one column.
                    If .Columns(j).HeaderText = GridNöbetYerleri.Rows(i).Cells(2).Value Then GoTo Sonraki
                Next
                col = New DataGridViewTextBoxColumn()
                col.HeaderText = GridNöbetYerleri.Rows(i).Cells(2).Value
                col.FillWeight = 45
                col.ReadOnly = True
                col.DefaultCellStyle.Font = New Drawing.Font("Arial", 7)
                .Columns.Add(col)
Sonraki:
            Next
            Dim colS As New DataGridViewTextBoxColumn
            colS = New DataGridViewTextBoxColumn()
            colS.HeaderText = "NÖBETÇİ MÜDÜR YARDIMCISI"
            colS.FillWeight = 75
            colS.ReadOnly = True
            colS.DefaultCellStyle.Font = New Drawing.Font("Arial", 7)
            .Columns.Add(colS)

            For i = 0 To GridNöbetciMüdYrd.Rows.Count - 1
                ' The serial number is the row count plus one, so an empty grid gives the first
                ' added row "1". That row is then found at index zz - 1 to copy the date and day.
                Dim zz = .Rows.Count + 1
                .Rows.Add(New String(0) {zz.ToString})
                .Rows(zz - 1).Cells(1).Value = GridNöbetciMüdYrd.Rows(i).Cells(1).Value
                .Rows(zz - 1).Cells(2).Value = GridNöbetciMüdYrd.Rows(i).Cells(2).Value
            Next
        End With

    End Sub

End Class
