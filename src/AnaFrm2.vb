Public Class AnaFrm2
    ''' <summary>
    ''' Starts the program: culture, database, schema, default roles, school settings, the active
    ''' timesheet and the licence label. AccYolu may be set before the form loads; otherwise it is
    ''' the first command-line argument, else EKDERSPUANTAJ.db next to the exe.
    ''' </summary>
    Private Sub AnaFrm2_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim Kültür As New Globalization.CultureInfo("tr-TR")
        Kültür.DateTimeFormat.ShortDatePattern = "dd.MM.yyyy"
        Threading.Thread.CurrentThread.CurrentCulture = Kültür
        If AccYolu = "" Then
            If My.Application.CommandLineArgs.Count > 0 Then
                AccYolu = My.Application.CommandLineArgs(0)
            Else
                AccYolu = IO.Path.Combine(Application.StartupPath, "EKDERSPUANTAJ.db")
            End If
        End If
        BaglantıAc()
        TablolarınKontrolü()
        EmekliGörevEkle()
        ÜcretliGörevEkle()
        UzmanGörevEkle()
        UstaÖgreticiGörevEkle()
        UstaÖgreticiEmekliGörevEkle()
        ÜcretliEmekliGörevEkle()
        SabitlerBilgiAl()
        AktifPuantajYükle()
        DemoKontrol()
    End Sub

    Private Sub AnaFrm2_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        BaglantıKapat()
    End Sub

    Private Sub BtnPuantaj_Click(sender As Object, e As EventArgs) Handles BtnPuantaj.Click
        Frm11PuantajHesapla.Show()
    End Sub

    Private Sub BtnNöbetYeri_Click(sender As Object, e As EventArgs) Handles BtnNöbetYeri.Click
        Frm44NöbetYeriBelirleme.Show()
    End Sub

    Private Sub BtnMüdYrd_Click(sender As Object, e As EventArgs) Handles BtnMüdYrd.Click
        Frm44NöbMüdYrd2.Show()
    End Sub

    Private Sub BtnNöbetYeri2_Click(sender As Object, e As EventArgs) Handles BtnNöbetYeri2.Click
        Frm44NöbetYeriBelirleme2.Show()
    End Sub

    Private Sub BtnBordro_Click(sender As Object, e As EventArgs) Handles BtnBordro.Click
        Frm551Bordro.Show()
    End Sub
End Class
