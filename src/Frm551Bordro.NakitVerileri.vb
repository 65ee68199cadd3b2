' Builds cash-accounting data for the payroll form. NakitVeriAl selects each teacher row in turn,
' reads fixed rows of GridHakedisler and GridKesintiler, and adds them into running totals, from
' which debit and credit totals are derived. NakitKodAl and KodTemizle fill and reset a shared set
' of account-code fields from zz_nakit_kodlar. NakitBilgiAl loads institution details from
' zz_nakit_veriler. All three share the form-level recordset rs and connection conn, opening and
' closing rs within each call.
Partial Public Class Frm551Bordro
    Inherits System.Windows.Forms.Form

    Sub NakitVeriAl()
        DersÜcretiToplam = 0
        SosyalGüvenlikToplam = 0
        SağlıkSigortaToplam = 0
        GelirVergisiToplam = 0
        DamgaVergisiToplam = 0
        kısavadeliToplam = 0
        MalüllükİşçiToplam = 0
        MalüllükİşverenToplam = 0
        GenSağlıkİşçiToplam = 0
        GenSağlıkİşverenToplam = 0
        DestekPirimi = 0
        PersonelGideriToplam = 0

        ' For each teacher row, RowindÖgrt is set and ÖgretmenSec is called; the reads below
        ' depend on that call refreshing both grids for the current teacher, or every pass would
        ' add the same figures.
        For satır = 0 To GridÖgretmenler.Rows.Count - 1
            RowindÖgrt = satır
            ÖgretmenSec()

            DersÜcretiToplam = DersÜcretiToplam + CDbl(GridHakedisler.Rows(0).Cells(1).Value)
            ' Hakedisler row 2 is also added to MalüllükİşverenToplam, and row 3 to both
            ' SağlıkSigortaToplam and GenSağlıkİşverenToplam, so those amounts count toward both
            ' debit and credit.
            SosyalGüvenlikToplam = SosyalGüvenlikToplam + CDbl(GridHakedisler.Rows(2).Cells(1).Value) + CDbl(GridHakedisler.Rows(4).Cells(1).Value)
            SağlıkSigortaToplam = SağlıkSigortaToplam + CDbl(GridHakedisler.Rows(3).Cells(1).Value)
            GelirVergisiToplam = GelirVergisiToplam + CDbl(GridKesintiler.Rows(7).Cells(1).Value)
            DamgaVergisiToplam = DamgaVergisiToplam + CDbl(GridKesintiler.Rows(8).Cells(1).Value)
            kısavadeliToplam = kısavadeliToplam + CDbl(GridKesintiler.Rows(2).Cells(1).Value)
            MalüllükİşçiToplam = MalüllükİşçiToplam + CDbl(GridKesintiler.Rows(3).Cells(1).Value)
            MalüllükİşverenToplam = MalüllükİşverenToplam + CDbl(GridHakedisler.Rows(2).Cells(1).Value)
            GenSağlıkİşçiToplam = GenSağlıkİşçiToplam + CDbl(GridKesintiler.Rows(4).Cells(1).Value)
            GenSağlıkİşverenToplam = GenSağlıkİşverenToplam + CDbl(GridHakedisler.Rows(3).Cells(1).Value)
            ' TxtNET.Text is a string; VB converts it to Double for the addition, and non-numeric
            ' text raises an exception.
            PersonelGideriToplam = PersonelGideriToplam + TxtNET.Text

            ' Both totals are recomputed on every pass, so only the values after the last teacher
            ' matter; with zero teachers they keep their earlier values.
            BorcToplam = DersÜcretiToplam + SosyalGüvenlikToplam + SağlıkSigortaToplam
            AlacakToplam = GelirVergisiToplam + DamgaVergisiToplam + kısavadeliToplam + MalüllükİşverenToplam + MalüllükİşçiToplam +
                GenSağlıkİşverenToplam + GenSağlıkİşçiToplam + PersonelGideriToplam

        Next
    End Sub
    Sub NakitKodAl(ByVal xAyrıntı As String)

        ' Clearing first means an unmatched ayrıntı leaves empty codes and NktBORC/NktALACAK at
        ' "0" instead of the previous lookup's values.
        KodTemizle()
        ' Single quotes are doubled so the value stays inside the SQL string literal.
        Dim KomutSatiri = "Select * from zz_nakit_kodlar where ayrıntı='" & Replace(xAyrıntı, "'", "''") & "'"
        rs = New ADODB.Recordset
        rs.Open(KomutSatiri, conn, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)

        If rs.EOF And rs.BOF Then

        Else
            rs.MoveFirst()
            ' Every matching row overwrites the same fields, so with duplicates the last row read
            ' wins.
            Do While rs.EOF = False

                ' Appending "" turns a database Null into an empty string.
                NktHesapNo = rs.Fields("hesap").Value & ""
                NktK1 = rs.Fields("K1").Value & ""
                NktK2 = rs.Fields("K2").Value & ""
                NktK3 = rs.Fields("K3").Value & ""
                NktK4 = rs.Fields("K4").Value & ""
                NktK5 = rs.Fields("K5").Value & ""
                NktF1 = rs.Fields("F1").Value & ""
                NktF2 = rs.Fields("F2").Value & ""
                NktF3 = rs.Fields("F3").Value & ""
                NktF4 = rs.Fields("F4").Value & ""
                NktFN = rs.Fields("FNKOD").Value & ""
                NktE1 = rs.Fields("E1").Value & ""
                NktE2 = rs.Fields("E2").Value & ""
                NktE3 = rs.Fields("E3").Value & ""
                NktE4 = rs.Fields("E4").Value & ""

                rs.MoveNext()

            Loop
        End If
        rs.Close()
        rs = Nothing
    End Sub

    Sub KodTemizle()

        NktHesapNo = ""
        NktK1 = ""
        NktK2 = ""
        NktK3 = ""
        NktK4 = ""
        NktK5 = ""
        NktF1 = ""
        NktF2 = ""
        NktF3 = ""
        NktF4 = ""
        NktFN = ""
        NktE1 = ""
        NktE2 = ""
        NktE3 = ""
        NktE4 = ""
        ' Debit and credit are reset to "0" rather than empty, keeping them numeric text.
        NktBORC = "0"
        NktALACAK = "0"

    End Sub

    Private Sub BtnNakitBilgiler_Click(sender As Object, e As EventArgs) Handles BtnNakitBilgiler.Click
        Dim FrmNKEkle As New Frm553NakitParametre
        ' Modal; this handler reloads nothing after the dialog closes.
        FrmNKEkle.ShowDialog()
    End Sub



    Sub NakitBilgiAl()
        Dim KomutSatiri = "Select * from zz_nakit_veriler"
        rs = New ADODB.Recordset
        rs.Open(KomutSatiri, conn, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)

        ' If the table is empty, the fields below are not cleared and keep whatever values they
        ' already held.
        If rs.EOF And rs.BOF Then

        Else
            ' Only the first row is read; any further rows are ignored.
            rs.MoveFirst()
            MuhBirimKodu = rs.Fields("muhbirimkodu").Value & ""
            MuhBirimAdı = rs.Fields("muhbirimadı").Value & ""
            KurumKodu = rs.Fields("krmbirimkodu").Value & ""
            KurumAdı = rs.Fields("kurumadı").Value & ""
            BirimAdı = rs.Fields("birimadı").Value & ""
            Bütceyılı = rs.Fields("bütceyılı").Value & ""
            VergiNo = rs.Fields("vergino").Value & ""
            ŞubeAdı = rs.Fields("şubeadı").Value & ""
            HesapNo = rs.Fields("hesapno").Value & ""
            SGKsicilNo = rs.Fields("sgkno").Value & ""
            VergiDairesi = rs.Fields("vergidairesi").Value & ""
        End If
        rs.Close()
        rs = Nothing
    End Sub

    Private Sub GridHakedisler_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles GridHakedisler.CellContentClick

    End Sub

    Private Sub GridÖgretmenler_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles GridÖgretmenler.CellContentClick

    End Sub
End Class
