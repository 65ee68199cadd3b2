' When the form loads, it fills the status combo and reads the coefficient and extra-lesson rates
' from the database into shared fields. It then builds the fixed label rows of the entitlement and
' deduction grids, and their captions embed the loaded SGK percentages. KatsayıYükle must run
' before HakEdisSatırEkle and KesintiSatırEkle, because those two format the rate fields into
' their labels at build time. Each loader reuses the shared `rs` recordset on `conn` and closes it
' before the next one starts. Last, the first status is selected and its teachers are loaded
' through ÖgretmenYükle.
Partial Public Class Frm551Bordro
    Inherits System.Windows.Forms.Form

    Private Sub Frm551Bordro_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Icon = AnaFrm2.Icon
        With ComboStatü
            .Items.Clear()
            .Items.Add("ÜCRETLİ ÖĞRETMEN")
            .Items.Add("ÜCRETLİ ÖĞRETMEN - EMEKLİ")
            .Items.Add("UZMAN")
            .Items.Add("USTA ÖĞRETİCİ")
            .Items.Add("USTA ÖĞRETİCİ - EMEKLİ")
        End With
        ' This call has to come before the row builders below, or their captions would show
        ' whatever the rate fields held before, such as zero.
        KatsayıYükle()
        EkdersÜcretYükle()
        VergiDilimYükle()
        istisnaVergiYükle()
        HakEdisSatırEkle()
        KesintiSatırEkle()
        With ComboStatü
            ' Five items were just added, so this check passes here and the first status drives
            ' the initial ÖgretmenYükle call.
            If .Items.Count > 0 Then
                .SelectedIndex = 0
                Görev = .Items(0).ToString
                ÖgretmenYükle(Görev)
            End If
        End With
    End Sub
    Public Sub HakEdisSatırEkle()
        With GridHakedisler
            ' The loop adds twelve fixed rows, and j is both the label choice and the row index.
            ' That index only matches the new rows when the grid starts empty, so a second call
            ' would append rows while relabelling the first set.
            For j As Integer = 0 To 11
                Dim yaz As String
                yaz = ""
                Select Case j
                    Case 0 : yaz = "TOPLAM BÜRÜT ÜCRET"
                    Case 1 : yaz = "PİRİM GÜN SAYISI"
                    Case 2 : yaz = "Mal.Yaş.Ölüm Sig. Primi İşveren Payı (%" & Convert.ToString(SGK11) & ")"
                    Case 3 : yaz = "Gen.Sağ.Sig.Primi İşveren Payı (%" & Convert.ToString(SGK75) & ")"
                    Case 4 : yaz = "Kısa Vadeli Sig. Kol. Primi İşveren Payı (%" & Convert.ToString(SGK2) & ")"
                    Case 5 : yaz = "Sosyal Güvenlik Destek Pirimi (%" & Convert.ToString(SGK75) & ")"
                    Case 6 : yaz = "Emekli SGK İşveren Payı (%" & Convert.ToString(SGK245) & ")"
                    Case 7 : yaz = "TOPLAM HAKEDİŞ"
                    Case 8 : yaz = "AYLIK MATRAH"
                    Case 9 : yaz = "KÜMÜLATİF VERGİ MATRAHI"
                    Case 10 : yaz = "İSTİSNA VERGİ MATRAHI"
                    Case 11 : yaz = "İSTİSNA VERGİ TUTARI"
                End Select
                ' Rows.Add puts the 1-based number in cell 0, and the next line overwrites it with
                ' the label.
                .Rows.Add(New String() {(j + 1).ToString})
                .Rows(j).Cells(0).Value = yaz
                ' Row 7, the total entitlement, is shaded cyan to set it apart from its component
                ' rows.
                If j = 7 Then
                    .Rows(j).DefaultCellStyle.BackColor = Color.Cyan
                End If
            Next
            ' Sorting is switched off so that users cannot reorder rows whose meaning depends on
            ' their fixed index.
            For col As Integer = 0 To .ColumnCount - 1
                .Columns(col).SortMode = DataGridViewColumnSortMode.NotSortable
            Next
        End With
    End Sub
    Public Sub KesintiSatırEkle()
        With GridKesintiler

            ' The loop adds ten fixed rows on the same index scheme as HakEdisSatırEkle, and the
            ' total rows 6 and 9 are shaded cyan.
            For j As Integer = 0 To 9
                Dim yaz As String
                yaz = ""
                Select Case j
                    Case 0 : yaz = "Mal.Yaş.Ölüm Sig. Primi İşveren Payı (%" & Convert.ToString(SGK11) & ")"
                    Case 1 : yaz = "Gen.Sağ.Sig.Primi İşveren Payı (%" & Convert.ToString(SGK75) & ")"
                    Case 2 : yaz = "Kısa Vadeli Sig. Kol. Primi İşveren Payı (%" & Convert.ToString(SGK2) & ")"
                    Case 3 : yaz = "Mal.Yaş.Ölüm Sig.Primi İşçi Payı (%" & Convert.ToString(SGK9) & ")"
                    Case 4 : yaz = "Gen.Sağ.Sig.Primi İşçi Payı (%" & Convert.ToString(SGK5) & ")"
                    Case 5 : yaz = "Emekli SGK İşveren Payı (%" & Convert.ToString(SGK245) & ")"
                    Case 6 : yaz = "TOPLAM SGK PİRİMİ"
                    Case 7 : yaz = "GELİR VERGİSİ"
                    Case 8 : yaz = "DAMGA VERGİSİ"
                    Case 9 : yaz = "KESİNTİ TOPLAMI"
                End Select
                .Rows.Add(New String() {(j + 1).ToString})
                .Rows(j).Cells(0).Value = yaz
                If j = 6 Then
                    .Rows(j).DefaultCellStyle.BackColor = Color.Cyan
                End If
                If j = 9 Then
                    .Rows(j).DefaultCellStyle.BackColor = Color.Cyan
                End If
            Next
            For col As Integer = 0 To .ColumnCount - 1
                .Columns(col).SortMode = DataGridViewColumnSortMode.NotSortable
            Next
        End With
    End Sub
    Public Sub KatsayıYükle()
        Dim Sorgu As String = "Select * from zz_katsayilar"
        rs = New ADODB.Recordset
        rs.Open(Sorgu, conn, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)
        ' When EOF and BOF are both true, the table is empty. The rate fields then keep their
        ' earlier values and no exception is raised.
        If rs.EOF And rs.BOF Then
        Else
            rs.MoveFirst()
            GösGND = Convert.ToDouble(rs.Fields("göstergegündüz").Value & "")
            GösGEC = Convert.ToDouble(rs.Fields("göstergegece").Value & "")
            MaasKAT = Convert.ToDouble(rs.Fields("maaskatsayi").Value & "")
            SGK2 = Convert.ToDouble(rs.Fields("sgk2").Value & "")
            SGK5 = Convert.ToDouble(rs.Fields("sgk5").Value & "")
            SGK75 = Convert.ToDouble(rs.Fields("sgk75").Value & "")
            SGK9 = Convert.ToDouble(rs.Fields("sgk9").Value & "")
            SGK11 = Convert.ToDouble(rs.Fields("sgk11").Value & "")
            SGKi1 = Convert.ToDouble(rs.Fields("sgki1").Value & "")
            SGKi2 = Convert.ToDouble(rs.Fields("sgki2").Value & "")
            DamgaVO = Convert.ToDouble(rs.Fields("damgavergiorani").Value & "")
            BürütAÜ = Convert.ToDouble(rs.Fields("bürütasüc").Value & "")
            NetAÜ = Convert.ToDouble(rs.Fields("netasüc").Value & "")
            Yevmiye = Convert.ToDouble(rs.Fields("yevmiye").Value & "")
            ' SGK245 is derived as a sum rather than read from the table. For example, rates of 1,
            ' 2, 3, 4 and 0.5 give 10.5.
            SGK245 = SGK9 + SGK75 + SGK5 + SGK2 + SGKi1
        End If
        ' The shared recordset is closed and cleared so that the next loader can open a new one.
        rs.Close()
        rs = Nothing
    End Sub
    Public Sub EkdersÜcretYükle()
        Dim sorgu As String
        With GridEkders
            sorgu = "Select * from zz_edücreti"
            rs = New ADODB.Recordset
            rs.Open(sorgu, conn, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)
            If rs.EOF And rs.BOF Then
            Else
                rs.MoveFirst()
                While Not rs.EOF
                    ' Only four exact names set rate fields. If a name repeats, the last row read
                    ' wins, and rows with other names still appear in the grid but set no field.
                    If rs.Fields("ekdersadi").Value = "GÜNDÜZ" Then
                        EkdersGND = Convert.ToDouble(rs.Fields("tutar").Value & "")
                    End If
                    If rs.Fields("ekdersadi").Value = "GECE" Then
                        EkdersGEC = Convert.ToDouble(rs.Fields("tutar").Value & "")
                    End If
                    If rs.Fields("ekdersadi").Value = "DYK GÜNDÜZ (HAFTA İÇİ)" Then
                        EkdersDYKhi = Convert.ToDouble(rs.Fields("tutar").Value & "")
                    End If
                    If rs.Fields("ekdersadi").Value = "DYK GECE (HAFTA SONU)" Then
                        EkdersDYKhs = Convert.ToDouble(rs.Fields("tutar").Value & "")
                    End If

                    ' satır is the 1-based number of the row being appended, so satır - 1 is its
                    ' index even when the grid already holds rows.
                    Dim satır As Integer = .Rows.Count + 1
                    .Rows.Add(New String() {satır.ToString})
                    .Rows(satır - 1).Cells(0).Value = rs.Fields("ekdersadi").Value & ""
                    ' The amount goes to cell 2, and cell 1 is left empty.
                    .Rows(satır - 1).Cells(2).Value = rs.Fields("tutar").Value & ""
                    rs.MoveNext()
                End While
            End If
            rs.Close()
            rs = Nothing
            ' As in the other grids, sorting is disabled to keep the rows in the order the query
            ' returned them.
            For col As Integer = 0 To .ColumnCount - 1
                .Columns(col).SortMode = DataGridViewColumnSortMode.NotSortable
            Next
        End With
    End Sub


End Class
