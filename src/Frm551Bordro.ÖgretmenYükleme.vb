' Loads the tables behind Frm551Bordro's payroll screen and keeps the grids in step with the row
' chosen in GridÖgretmenler. VergiDilimYükle copies the gelirvergiorani 15, 20 and 27 rows of
' zz_vergidilimleri into twelve Double fields, and istisnaVergiYükle reads istGV and istDV for
' PuantajAyı. ÖgretmenYükle blanks the result grids through GridTemizle, then fills, sorts and
' renumbers GridÖgretmenler. After that it selects the first row. Both it and the CellClick
' handler set RowindÖgrt before calling ÖgretmenSec. Each loader opens a fresh ADODB.Recordset on
' conn, closes it and sets it to Nothing before returning.
Partial Public Class Frm551Bordro
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' These start at 0 and change only in VergiDilimYükle. A rate missing from the table leaves
    ''' its four values at 0, or at whatever an earlier load gave them.
    ''' </summary>
    Dim GvergiOrani15, GvergiOrani20, GvergiOrani27, _
                GvergiAlt15, GvergiAlt20, GvergiAlt27, GvergiÜst15, GvergiÜst20, GvergiÜst27, _
                GvergiMax15, GvergiMax20, GvergiMax27 As Double

    ''' <summary>
    ''' Every row is scanned, so if two rows share a rate, the later row's values win.
    ''' </summary>
    Public Sub VergiDilimYükle()
        Dim xSQL As String
        xSQL = "Select * from zz_vergidilimleri"
        rs = New ADODB.Recordset
        rs.Open(xSQL, conn, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)
        ' When both EOF and BOF are true the table is empty, and every field keeps its current
        ' value.
        If rs.EOF And rs.BOF Then

        Else
            rs.MoveFirst()
            While Not rs.EOF
                ' Appending "" turns a DBNull into an empty string so the compare cannot fail. The
                ' compare is on text, so only the exact strings "15", "20" and "27" match a
                ' branch.
                If rs.Fields("gelirvergiorani").Value & "" = "15" Then
                    ' A null limit or max (an open upper limit, say) reads as an empty string,
                    ' which cannot convert to Double; that field keeps its earlier value, 0 at first.
                    GvergiOrani15 = rs.Fields("gelirvergiorani").Value & ""
                    If rs.Fields("gelirvergialtsinir").Value & "" <> "" Then GvergiAlt15 = rs.Fields("gelirvergialtsinir").Value & ""
                    If rs.Fields("gelirvergiüstsinir").Value & "" <> "" Then GvergiÜst15 = rs.Fields("gelirvergiüstsinir").Value & ""
                    If rs.Fields("gelirvergimaxvergi").Value & "" <> "" Then GvergiMax15 = rs.Fields("gelirvergimaxvergi").Value & ""
                End If
                If rs.Fields("gelirvergiorani").Value & "" = "20" Then
                    GvergiOrani20 = rs.Fields("gelirvergiorani").Value & ""
                    If rs.Fields("gelirvergialtsinir").Value & "" <> "" Then GvergiAlt20 = rs.Fields("gelirvergialtsinir").Value & ""
                    If rs.Fields("gelirvergiüstsinir").Value & "" <> "" Then GvergiÜst20 = rs.Fields("gelirvergiüstsinir").Value & ""
                    If rs.Fields("gelirvergimaxvergi").Value & "" <> "" Then GvergiMax20 = rs.Fields("gelirvergimaxvergi").Value & ""
                End If
                If rs.Fields("gelirvergiorani").Value & "" = "27" Then
                    GvergiOrani27 = rs.Fields("gelirvergiorani").Value & ""
                    If rs.Fields("gelirvergialtsinir").Value & "" <> "" Then GvergiAlt27 = rs.Fields("gelirvergialtsinir").Value & ""
                    If rs.Fields("gelirvergiüstsinir").Value & "" <> "" Then GvergiÜst27 = rs.Fields("gelirvergiüstsinir").Value & ""
                    If rs.Fields("gelirvergimaxvergi").Value & "" <> "" Then GvergiMax27 = rs.Fields("gelirvergimaxvergi").Value & ""
                End If
                rs.MoveNext()
            End While
        End If
        ' The close is reached on both the empty and the filled path.
        rs.Close()
        rs = Nothing
    End Sub

    ''' <summary>
    ''' The reset comes first, so a month with no zz_istisna row gives 0 rather than a previous
    ''' month's figures.
    ''' </summary>
    Public Sub istisnaVergiYükle()
        istGV = 0
        istDV = 0
        Dim xSQL As String
        ' Doubling each quote keeps an apostrophe in PuantajAyı inside the SQL literal.
        xSQL = "Select * from zz_istisna where ayist='" & Replace(PuantajAyı, "'", "''") & "'"
        rs = New ADODB.Recordset
        rs.Open(xSQL, conn, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)
        If rs.EOF And rs.BOF Then

        Else
            rs.MoveFirst()
            ' Each row overwrites both values, so with several rows for one month the last row
            ' read is the one kept.
            While Not rs.EOF
                istGV = rs.Fields("gvist").Value & ""
                istDV = rs.Fields("dvist").Value & ""
                rs.MoveNext()
            End While
        End If
        rs.Close()
        rs = Nothing
    End Sub

    Public Sub ÖgretmenYükle(xGörev As String)
        Dim satırsay As Integer
        Dim Arr() As String
        ' The old figures are blanked first, so the previous selection's numbers do not stay on
        ' screen while the list changes.
        GridTemizle()

        With GridÖgretmenler

            .Rows.Clear()
            satırsay = .Rows.Count + 1
            rs = New ADODB.Recordset
            ' This applies the same quote doubling as istisnaVergiYükle, here to xGörev.
            Dim xSQL As String = "Select * from Ögretmenler where görevi='" & Replace(xGörev, "'", "''") & "'"

            rs.Open(xSQL, conn,
            ADODB.CursorTypeEnum.adOpenDynamic,
            ADODB.LockTypeEnum.adLockOptimistic)
            If rs.EOF Then

            Else
                rs.MoveFirst()
                While Not rs.EOF
                    ' This seeds cell 0 with the running count. The next line then overwrites it
                    ' with sıra, and Val turns an empty sıra into 0.
                    Arr = New String() {satırsay.ToString()}
                    .Rows.Add(Arr)
                    .Rows(satırsay - 1).Cells(0).Value = Val(rs.Fields("sıra").Value & "") 'Row
                    .Rows(satırsay - 1).Cells(1).Value = rs.Fields("tcno").Value & ""
                    .Rows(satırsay - 1).Cells(2).Value = rs.Fields("adısoyadı").Value & ""
                    .Rows(satırsay - 1).Cells(3).Value = rs.Fields("görevi").Value & ""
                    satırsay = satırsay + 1
                    rs.MoveNext()
                End While
            End If


            rs.Close()
            rs = Nothing

            ' Sorting on column 2 (adısoyadı) drops the sıra order loaded above, which is why the
            ' loop below renumbers.
            .Sort(.Columns(2), System.ComponentModel.ListSortDirection.Ascending)


            ' After sorting, rows with sıra 7, 2 and 5 show 1, 2 and 3 from top to bottom.
            For i = 0 To .Rows.Count - 1
                .Rows(i).Cells(0).Value = i + 1
            Next

            ' On an empty result RowindÖgrt is not set and ÖgretmenSec is not called.
            If .Rows.Count > 0 Then
                RowindÖgrt = 0
                .CurrentCell = .Rows(RowindÖgrt).Cells(1)
                ÖgretmenSec()
            End If

        End With

    End Sub

    Private Sub GridÖgretmenler_CellClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles GridÖgretmenler.CellClick
        With GridÖgretmenler
            ' RowindÖgrt must be set before ÖgretmenSec runs. A header click on an empty list
            ' leaves no current cell, and so no teacher to select.
            If .CurrentCell Is Nothing Then Exit Sub
            RowindÖgrt = .CurrentCell.RowIndex
            ÖgretmenSec()
        End With
    End Sub

    ''' <summary>
    ''' This needs at least 4 rows in GridEkders, 12 in GridHakedisler and 10 in GridKesintiler.
    ''' Fewer rows would raise an index error. Only the value columns are blanked.
    ''' </summary>
    Public Sub GridTemizle()
        GridEkders.Rows(0).Cells(1).Value = ""
        GridEkders.Rows(1).Cells(1).Value = ""
        GridEkders.Rows(2).Cells(1).Value = ""
        GridEkders.Rows(3).Cells(1).Value = ""

        GridEkders.Rows(0).Cells(3).Value = ""
        GridEkders.Rows(1).Cells(3).Value = ""
        GridEkders.Rows(2).Cells(3).Value = ""
        GridEkders.Rows(3).Cells(3).Value = ""

        GridHakedisler.Rows(0).Cells(1).Value = ""
        GridHakedisler.Rows(1).Cells(1).Value = ""
        GridHakedisler.Rows(2).Cells(1).Value = ""
        GridHakedisler.Rows(3).Cells(1).Value = ""
        GridHakedisler.Rows(4).Cells(1).Value = ""
        GridHakedisler.Rows(5).Cells(1).Value = ""
        GridHakedisler.Rows(6).Cells(1).Value = ""
        GridHakedisler.Rows(7).Cells(1).Value = ""
        GridHakedisler.Rows(8).Cells(1).Value = ""
        GridHakedisler.Rows(9).Cells(1).Value = ""
        GridHakedisler.Rows(10).Cells(1).Value = ""
        GridHakedisler.Rows(11).Cells(1).Value = ""

        GridKesintiler.Rows(0).Cells(1).Value = ""
        GridKesintiler.Rows(1).Cells(1).Value = ""
        GridKesintiler.Rows(2).Cells(1).Value = ""
        GridKesintiler.Rows(3).Cells(1).Value = ""
        GridKesintiler.Rows(4).Cells(1).Value = ""
        GridKesintiler.Rows(5).Cells(1).Value = ""
        GridKesintiler.Rows(6).Cells(1).Value = ""
        GridKesintiler.Rows(7).Cells(1).Value = ""
        GridKesintiler.Rows(8).Cells(1).Value = ""
        GridKesintiler.Rows(9).Cells(1).Value = ""

        ' This clears the one total shown outside the grids.
        TxtNET.Text = ""

    End Sub

End Class
