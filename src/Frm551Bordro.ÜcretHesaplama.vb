' Computes a selected teacher's extra-lesson pay, then the premium, income-tax and DamgaVO
' deductions, and shows each figure in the form's grids with the net amount in TxtNET. ÖgretmenSec
' reads the selected grid row and loads that teacher's hours through ÖgretmenVeriAl. It prices
' each hour type, then branches on the duty text into a retired path and a regular path, which
' differ in which premium amounts are zeroed and which enter the monthly base. Both paths first
' store this month's base with Kaydet_KümülatifMatrah and then read earlier months' total with
' KümülatifMatrahToplamı, which drives the bracketed income tax. The two database routines share
' the class-level recordset rs and connection conn.
Partial Public Class Frm551Bordro
    Inherits System.Windows.Forms.Form

    '****************************************************************************************

    '---------- Parçalar Halinde Çalışma Primi Muafiyeti ---------------------------------------
    '---- Hak Ediş tutarlar
    '****************************************************************************************
    Sub ÖgretmenSec()
        ' Reads the ID, name and duty from cells 1 to 3 of the row at RowindÖgrt, so RowindÖgrt
        ' must point at an existing row; the duty text read here later chooses the calculation
        ' path.
        With GridÖgretmenler
            pTCNO = .Rows(RowindÖgrt).Cells(1).Value
            pADSOYAD = .Rows(RowindÖgrt).Cells(2).Value
            pGÖREV = .Rows(RowindÖgrt).Cells(3).Value
            '---------------------------------------------------------------------------------------------------------
            Call ÖgretmenVeriAl(pTCNO) '---öğretmen veriası aktifleştiriliyor.
        End With
        '---------------------------------------------------------------------------------------------------------
        GridEkders.Rows(0).Cells(1).Value = pGündüzSaat
        GridEkders.Rows(1).Cells(1).Value = pGeceSaat
        GridEkders.Rows(2).Cells(1).Value = pDYKhiSaat
        GridEkders.Rows(3).Cells(1).Value = pDYKhsSaat
        '--------------------------------------16.10.2009 -> 2010-02--------------------------------------------
        EkdersGND = MaasKAT * GösGND
        EkdersGEC = MaasKAT * GösGEC
        '-------------------------------------------------------------------------------------------------------
        EkdersDYKhi = MaasKAT * GösGND * 2
        EkdersDYKhs = MaasKAT * GösGEC * 2
        '-------------------------------------------------------------------------------------------------------
        pGündüzTutar = pGündüzSaat * EkdersGND
        pGeceTutar = pGeceSaat * EkdersGEC
        pDYKhiTutar = pDYKhiSaat * EkdersDYKhi
        pDYKhsTutar = pDYKhsSaat * EkdersDYKhs
        GridEkders.Rows(0).Cells(3).Value = FormatNumber(pGündüzTutar)
        GridEkders.Rows(1).Cells(3).Value = FormatNumber(pGeceTutar)
        GridEkders.Rows(2).Cells(3).Value = FormatNumber(pDYKhiTutar)
        GridEkders.Rows(3).Cells(3).Value = FormatNumber(pDYKhsTutar)
        '-------------------------------------------------------------------------------------------------------
        ToplamTUTAR = FormatNumber(pGündüzTutar + pGeceTutar + pDYKhiTutar + pDYKhsTutar)
        '-------------------------------------------------------------------------------------------------------
        SGKmatrah = FormatNumber(ToplamTUTAR)
        '-------------------------------------------------------------------------------------------------------
        SGK11tutar = FormatNumber(SGKmatrah * SGK11 / 100)
        ' SGKmatrah equals the total of the four amounts, and each premium amount is SGKmatrah
        ' times its rate over 100, so a base of 1000 at a rate of 5 gives 50. All eight amounts
        ' are computed for both paths; each path then zeroes or ignores the ones it does not use.
        SGK75tutar = FormatNumber(SGKmatrah * SGK75 / 100)
        SGK2tutar = FormatNumber(SGKmatrah * SGK2 / 100)
        SGK9tutar = FormatNumber(SGKmatrah * SGK9 / 100)
        SGK5tutar = FormatNumber(SGKmatrah * SGK5 / 100)
        SGKi1tutar = FormatNumber(SGKmatrah * SGKi1 / 100)
        SGKi2tutar = FormatNumber(SGKmatrah * SGKi2 / 100)
        SGK245tutar = FormatNumber(SGKmatrah * SGK245 / 100) '22.02.2011
        '-------------------------------------------------------------------------------------------------------
        If pGÖREV = "USTA ÖĞRETİCİ - EMEKLİ" Or pGÖREV = "ÜCRETLİ ÖĞRETMEN - EMEKLİ" Then
            '----DİKKAT -> EMEKLİ ÜCRETLİ ÖĞRETMEN OLABİLİR
            PirimGünSayısı = ToplamTUTAR \ Yevmiye '.. U.maliyet tutarı...
            ' This path runs only when the duty text exactly matches one of the two retired
            ' labels; any other text takes the Else path. The day count is total pay
            ' integer-divided by Yevmiye, so 1300 \ 40 gives 32, which is capped here at 30.
            If PirimGünSayısı > 30 Then PirimGünSayısı = 30
            '---------11 nolu sgk ilave primine muaf olurlar-----------------------------
            SGK11tutar = 0
            SGK2tutar = 0
            ' The monthly base is the premium base minus the SGK9, SGK5 and SGK75 amounts, for
            ' example 1000 - 20 - 10 - 75 = 895.
            AylıkMatrah = FormatNumber(SGKmatrah - SGK9tutar - SGK5tutar - SGK75tutar)
            '-------------------------------------------------------------------------------
            Call Kaydet_KümülatifMatrah(pTCNO, pADSOYAD, Convert.ToString(Math.Round(AylıkMatrah, 2)), PuantajAyı, PuantajYılı)
            ToplamHAK = ToplamTUTAR + SGK11tutar + SGK75tutar + SGK2tutar
            ' This is zero in the first month, or when no record exists for the teacher and year.
            KümülatifMatrah = Math.Round(KümülatifMatrahToplamı(pTCNO, PuantajAyı, PuantajYılı), 2)
            '----------------------------------------------------------
            GridHakedisler.Rows(0).Cells(1).Value = FormatNumber(ToplamTUTAR, 2)
            GridHakedisler.Rows(1).Cells(1).Value = FormatNumber(PirimGünSayısı, 0)
            GridHakedisler.Rows(2).Cells(1).Value = "0" '11 nolu gösterge -------SGK11 PRİM------
            GridHakedisler.Rows(3).Cells(1).Value = "0" '22.02.2011
            GridHakedisler.Rows(4).Cells(1).Value = "0" '22.02.2011
            GridHakedisler.Rows(5).Cells(1).Value = FormatNumber(SGK75tutar, 2) '7/5
            GridHakedisler.Rows(6).Cells(1).Value = FormatNumber(SGK245tutar, 2) '22.02.2011
            GridHakedisler.Rows(7).Cells(1).Value = FormatNumber(ToplamHAK, 2)
            GridHakedisler.Rows(8).Cells(1).Value = FormatNumber(AylıkMatrah, 2)
            GridHakedisler.Rows(9).Cells(1).Value = KümülatifMatrah
            GridHakedisler.Rows(10).Cells(1).Value = FormatNumber(BürütAÜ, 2)
            GridHakedisler.Rows(11).Cells(1).Value = FormatNumber(istGV, 2)
            '---------------------------------------------------------------------------------
            istVM = BürütAÜ
            GVmatrah = ToplamTUTAR - istVM
            '-----------------------------------------------------------
            KesDV = Math.Round(ToplamTUTAR * DamgaVO / 100 - istDV, 2)
            ' KesDV, computed just above, is pay times DamgaVO over 100, minus istDV. Income tax
            ' starts at GvergiOrani15 on the whole tax base and is replaced only when the
            ' cumulative total plus this month's base passes GvergiÜst15.
            If GVmatrah > 0 Then
                KesGV = Math.Round(GVmatrah * GvergiOrani15 / 100, 2)
                ' The bracket is chosen by comparing earlier months' total plus AylıkMatrah
                ' against GvergiÜst15 and GvergiÜst20. When a threshold is crossed within this
                ' month, the part below it takes the lower rate and the part above it the higher
                ' rate.
                If KümülatifMatrah + AylıkMatrah > GvergiÜst15 Then
                    '%15 den fazla matrahı bitirmişse..
                    If KümülatifMatrah > GvergiÜst15 Then
                        ' Reached only when earlier months alone already exceed GvergiÜst15.
                        If KümülatifMatrah + AylıkMatrah > GvergiÜst20 Then
                            '%20 aralığının üst sınırını geçmişse..
                            If KümülatifMatrah > GvergiÜst20 Then
                                'üst sınırdan büyükse...tümüyle GvergiOrani27 uygulanır.
                                KesGV = Math.Round(GVmatrah * GvergiOrani27 / 100 - istGV, 2)
                            Else
                                '%20 Vergi aralığı kısmen bitirilmişse...
                                KesGV = Math.Round(((GvergiÜst20 - KümülatifMatrah) * GvergiOrani20 / 100) + ((KümülatifMatrah + AylıkMatrah - GvergiÜst20) * GvergiOrani27 / 100) - istGV, 2)
                            End If
                        Else
                            ' The cumulative total plus this month stays within GvergiÜst20, so
                            ' the whole tax base takes GvergiOrani20, less istGV.
                            KesGV = Math.Round(GVmatrah * GvergiOrani20 / 100 - istGV, 2)
                        End If
                    Else
                        ' This splits the month across the first threshold. With KümülatifMatrah
                        ' 9000, AylıkMatrah 2000 and GvergiÜst15 10000, 1000 is taxed at
                        ' GvergiOrani15 and 1000 at GvergiOrani20, then istGV is subtracted.
                        KesGV = Math.Round(((GvergiÜst15 - KümülatifMatrah) * GvergiOrani15 / 100) + ((KümülatifMatrah + AylıkMatrah - GvergiÜst15) * GvergiOrani20 / 100) - istGV, 2)
                    End If
                End If
            Else
                KesGV = 0
            End If

            ' Subtracting istGV or istDV can produce a negative result, so both deductions are
            ' floored at zero.
            If KesGV < 0 Then KesGV = 0
            If KesDV < 0 Then KesDV = 0
            '-----------------------------------------------------------
            GridKesintiler.Rows(0).Cells(1).Value = "0" '11 nolu------SGK11-----KESİNTİSİ
            GridKesintiler.Rows(1).Cells(1).Value = FormatNumber(SGK75tutar, 2) '7/5
            GridKesintiler.Rows(2).Cells(1).Value = "0" '9 nolu------SGK9------KESİNTİSİ-
            GridKesintiler.Rows(3).Cells(1).Value = "0" '5 nolu------SGK5------KESİNTİSİ-
            GridKesintiler.Rows(4).Cells(1).Value = "0" '2 nolu------SGK2------KESİNTİSİ-
            GridKesintiler.Rows(5).Cells(1).Value = FormatNumber(SGK245tutar, 2) '22.02.2011 SGK2/4 PERS.PRİMİ
            ' In this path the deductions are only the SGK245 and SGK75 amounts plus the two
            ' taxes; the grid shows "0" for the other premiums.
            Dim SSK As Double = SGK245tutar + SGK75tutar
            GridKesintiler.Rows(6).Cells(1).Value = FormatNumber(SSK, 2)
            GridKesintiler.Rows(7).Cells(1).Value = FormatNumber(KesGV, 2)
            GridKesintiler.Rows(8).Cells(1).Value = FormatNumber(KesDV, 2)
            ' The net shown is ToplamHAK minus this total; for example, 1075 - (75 + 50 + 60 + 8)
            ' = 882.
            Dim Toplam = SSK + KesGV + KesDV
            GridKesintiler.Rows(9).Cells(1).Value = FormatNumber(Toplam, 2)
            '----koşullar bittikten sonra Hakediş Hesaplanıyor.------
            TxtNET.Text = FormatNumber(ToplamHAK - Toplam, 2)
        Else
            ' In the regular path the day count is the total hours of all four types divided by
            ' 7.5 and capped at 30, so 60 hours give 8 and 240 hours give 32, capped to 30.
            PirimGünSayısı = (pGündüzSaat + pGeceSaat + pDYKhiSaat + pDYKhsSaat) / 7.5 '.. U.maliyet tutarı...
            If PirimGünSayısı > 30 Then PirimGünSayısı = 30
            '----VERGİDEN DÜŞER HALE GETİRİLİYOR--------------------------------------------------
            '-------------------------------------------------------------------------------
            SGK245tutar = 0 '2/4 YOK
            ' Only the SGK9 and SGK5 amounts come off the base here, for example 1000 - 20 - 10 =
            ' 970.
            AylıkMatrah = FormatNumber(SGKmatrah - SGK9tutar - SGK5tutar)
            '-------------------------------------------------------------------------------
            Call Kaydet_KümülatifMatrah(pTCNO, pADSOYAD, Convert.ToString(Math.Round(AylıkMatrah, 2)), PuantajAyı, PuantajYılı)
            ' This follows the same save-then-read order as the retired path, so the current month
            ' is excluded from KümülatifMatrah.
            ToplamHAK = ToplamTUTAR + SGK11tutar + SGK75tutar + SGK2tutar
            KümülatifMatrah = Math.Round(KümülatifMatrahToplamı(pTCNO, PuantajAyı, PuantajYılı), 2)
            GridHakedisler.Rows(0).Cells(1).Value = FormatNumber(ToplamTUTAR, 2)
            GridHakedisler.Rows(1).Cells(1).Value = FormatNumber(PirimGünSayısı, 0)
            GridHakedisler.Rows(2).Cells(1).Value = FormatNumber(SGK11tutar, 2)
            GridHakedisler.Rows(3).Cells(1).Value = FormatNumber(SGK75tutar, 2)
            GridHakedisler.Rows(4).Cells(1).Value = FormatNumber(SGK2tutar, 2)
            GridHakedisler.Rows(5).Cells(1).Value = "0" '2/4 YOK
            GridHakedisler.Rows(6).Cells(1).Value = "0" '9 nolu gösterge yok
            GridHakedisler.Rows(7).Cells(1).Value = FormatNumber(ToplamHAK, 2)
            GridHakedisler.Rows(8).Cells(1).Value = FormatNumber(AylıkMatrah, 2)
            GridHakedisler.Rows(9).Cells(1).Value = KümülatifMatrah
            GridHakedisler.Rows(10).Cells(1).Value = FormatNumber(BürütAÜ, 2)
            GridHakedisler.Rows(11).Cells(1).Value = FormatNumber(istGV, 2)
            '-------------------------------------------------------------------------------------------------------------------------------
            istVM = BürütAÜ
            ' The DamgaVO and bracketed income-tax steps below repeat the retired path line for
            ' line; only the base, the premium amounts and the grid contents differ.
            GVmatrah = ToplamTUTAR - istVM
            '----VERGİ AVANS HESABLAMALARI , İL TAYİNİ, BORDROLAR ayarının 2. sekmesindeki GV oranı referans alınmıştır----------------------
            '----Kümülatif Matrah (+ Ay içi matrah ) toplamadan önce kontrol ediliyor. varsa kısmi olarak aralığı tamamlamasına göre matrah bölümlemesi yapılıyor-
            KesDV = Math.Round(ToplamTUTAR * DamgaVO / 100 - istDV, 2)
            '-------------------------------------------------
            If GVmatrah > 0 Then
                KesGV = Math.Round(GVmatrah * GvergiOrani15 / 100, 2)
                If KümülatifMatrah + AylıkMatrah > GvergiÜst15 Then
                    '%15 den fazla matrahı bitirmişse..
                    If KümülatifMatrah > GvergiÜst15 Then
                        If KümülatifMatrah + AylıkMatrah > GvergiÜst20 Then
                            '%20 aralığının üst sınırını geçmişse..
                            If KümülatifMatrah > GvergiÜst20 Then
                                'üst sınırdan büyükse...tümüyle GvergiOrani27 uygulanır.
                                KesGV = Math.Round(GVmatrah * GvergiOrani27 / 100 - istGV, 2)
                            Else
                                '%20 Vergi aralığı kısmen bitirilmişse...
                                KesGV = Math.Round(((GvergiÜst20 - KümülatifMatrah) * GvergiOrani20 / 100) + ((KümülatifMatrah + AylıkMatrah - GvergiÜst20) * GvergiOrani27 / 100) - istGV, 2)
                            End If
                        Else
                            KesGV = Math.Round(GVmatrah * GvergiOrani20 / 100 - istGV, 2)
                        End If
                    Else
                        KesGV = Math.Round(((GvergiÜst15 - KümülatifMatrah) * GvergiOrani15 / 100) + ((KümülatifMatrah + AylıkMatrah - GvergiÜst15) * GvergiOrani20 / 100) - istGV, 2)
                    End If
                End If
            Else
                KesGV = 0
            End If

            If KesGV < 0 Then KesGV = 0
            If KesDV < 0 Then KesDV = 0
            '-----------------------------------------------------------------------------------------------
            GridKesintiler.Rows(0).Cells(1).Value = FormatNumber(SGK11tutar, 2) '11 nolu------SGK11-----KESİNTİSİ
            GridKesintiler.Rows(1).Cells(1).Value = FormatNumber(SGK75tutar, 2) '7/5
            GridKesintiler.Rows(2).Cells(1).Value = FormatNumber(SGK2tutar, 2) ' 2-
            GridKesintiler.Rows(3).Cells(1).Value = FormatNumber(SGK9tutar, 2)
            GridKesintiler.Rows(4).Cells(1).Value = FormatNumber(SGK5tutar, 2)
            GridKesintiler.Rows(5).Cells(1).Value = "0" '2/4 YOK
            ' All six premium amounts enter the deduction total, with SGK245tutar already zero.
            Dim SSK As Double = SGK11tutar + SGK75tutar + SGK2tutar + SGK9tutar + SGK5tutar + SGK245tutar
            GridKesintiler.Rows(6).Cells(1).Value = FormatNumber(SSK, 2)
            GridKesintiler.Rows(7).Cells(1).Value = FormatNumber(KesGV, 2)
            GridKesintiler.Rows(8).Cells(1).Value = FormatNumber(KesDV, 2)
            Dim Toplam = SSK + KesGV + KesDV
            GridKesintiler.Rows(9).Cells(1).Value = FormatNumber(Toplam, 2)
            '----koşullar bittikten sonra Hakediş Hesaplanıyor.------
            TxtNET.Text = FormatNumber(ToplamHAK - Toplam, 2)
            '--------------------------------------------------------
        End If
    End Sub

    ''' <summary>
    ''' Sums the stored monthly bases for the teacher and year over months 1 through one before
    ''' AyNoAl(PuantajAyı); the month comes from the form's PuantajAyı, not from xAktifAy. Returns 0
    ''' when no record matches.
    ''' </summary>
    Function KümülatifMatrahToplamı(ByVal xTCNO As String, ByVal xAktifAy As String, ByVal xAktifYıl As String) As Double
        KümülatifMatrahToplamı = 0
        Dim cmd As New ADODB.Command
        cmd.ActiveConnection = conn
        cmd.CommandText = "Select * from zz_kümülatif where tcno=? and yıl=?"
        ' The parameters bind by position to the two ? placeholders, ID first and year second;
        ' appending "" turns Nothing into an empty string.
        cmd.Parameters.Append(cmd.CreateParameter("tcno", ADODB.DataTypeEnum.adVarWChar, ADODB.ParameterDirectionEnum.adParamInput, 255, xTCNO & ""))
        cmd.Parameters.Append(cmd.CreateParameter("yil", ADODB.DataTypeEnum.adVarWChar, ADODB.ParameterDirectionEnum.adParamInput, 255, xAktifYıl & ""))
        rs = New ADODB.Recordset
        rs.Open(cmd, , ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)
        ' EOF and BOF both true means the query returned no rows.
        If rs.EOF And rs.BOF Then
            '------kayıt yoksa hiç bir şey yapılmaz.--------
        Else
            ' Only the first matching row is read.
            rs.MoveFirst()
            For i As Integer = 1 To (AyNoAl(PuantajAyı) - 1) '--Maaş hesaplanırken...
                If rs.Fields(Convert.ToString(i)).Value & "" <> "" Then KümülatifMatrahToplamı = KümülatifMatrahToplamı + Convert.ToDouble(rs.Fields(Convert.ToString(i)).Value & "")
            Next
        End If
        ' rs is a class-level field shared with Kaydet_KümülatifMatrah, which opens its own
        ' recordset into the same field.
        rs.Close()
        rs = Nothing
    End Function

    ''' <summary>
    ''' Writes xAylıkMatrah into the month column named by AyNoAl(xAktifAy) of the teacher's record
    ''' for the year, creating the record when none exists; saving the same month again overwrites
    ''' the earlier value.
    ''' </summary>
    Sub Kaydet_KümülatifMatrah(ByVal xTCNO As String, ByVal xAdSoyad As String, ByVal xAylıkMatrah As String, ByVal xAktifAy As String, ByVal xAktifYıl As String)
        Dim cmd As New ADODB.Command
        cmd.ActiveConnection = conn
        cmd.CommandText = "Select * from zz_kümülatif where tcno=? and yıl=?"
        cmd.Parameters.Append(cmd.CreateParameter("tcno", ADODB.DataTypeEnum.adVarWChar, ADODB.ParameterDirectionEnum.adParamInput, 255, xTCNO & ""))
        cmd.Parameters.Append(cmd.CreateParameter("yil", ADODB.DataTypeEnum.adVarWChar, ADODB.ParameterDirectionEnum.adParamInput, 255, xAktifYıl & ""))
        rs = New ADODB.Recordset
        ' A dynamic cursor with optimistic locking lets this recordset add or edit rows in place.
        rs.Open(cmd, , ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)

        If rs.EOF And rs.BOF Then
            ' A new record gets the year, ID, name and only the current month's column; the other
            ' month columns are left as the database sets them.
            rs.AddNew()
            rs.Fields("yıl").Value = xAktifYıl
            rs.Fields("tcno").Value = xTCNO
            rs.Fields("adsoyad").Value = xAdSoyad
            rs.Fields(Convert.ToString(AyNoAl(xAktifAy))).Value = xAylıkMatrah
            rs.Update()
        Else
            ' When records exist, the month column is overwritten on every row matching the ID and
            ' year, and each row is committed by its own Update.
            rs.MoveFirst()
            Do Until rs.EOF
                rs.Fields(Convert.ToString(AyNoAl(xAktifAy))).Value = xAylıkMatrah
                rs.Update()
                rs.MoveNext()
            Loop
        End If

        rs.Close()
        rs = Nothing
    End Sub

End Class
