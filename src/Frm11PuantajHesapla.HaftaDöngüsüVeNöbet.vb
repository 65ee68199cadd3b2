Partial Public Class Frm11PuantajHesapla
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The week loop of one teacher. AylıkTarihYükle has loaded the first week; each week gets its
    ''' program hours, the role's parameters and calculation, and is copied into GridPuantaj. After
    ''' the last week the deductions and totals are made, and TarihBitti is reset for the next
    ''' teacher.
    ''' </summary>
    Public Sub AylıkProgramBilgisiAl()
        Do
            HaftalıkProgramAl()
            GörevParametreAl()
            AylıkHesapla()
            PuantajaAktar()
            If TarihBitti = True Then Exit Do
            AylıkTarihYükle()
        Loop
        KesintiYap()
        AylıkPuantajToplamGenel()
        TarihBitti = False
    End Sub

    ''' <summary>
    ''' Fills the code rows of GridHesaplama from the teacher's program in TBL (ProgramBilgileri, or
    ''' ayicidegisiklik for a week an in-month change covers): one row per kod, the fields Pzt..Paz
    ''' read by the day names of row 0. A cell already holding a leave code or a task record is
    ''' kept. The kod 500 record gives the guidance and club days, the flags and the duty day.
    ''' </summary>
    Public Sub HaftalıkProgramAl()
        Dim rsP As New ADODB.Recordset
        If TBL = "ayicidegisiklik" Then
            rsP.Open(KomutHazırla(conn, "Select * from ayicidegisiklik where tcno=? and yıl=? and ay=?", pTCNO, PuantajYılı, PuantajAyı), , ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)
        Else
            rsP.Open(KomutHazırla(conn, "Select * from ProgramBilgileri where tcno=?", pTCNO), , ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)
        End If
        RehGünü = "" : KlpGünü = "" : NbtNo = 0
        With GridHesaplama
            Do While Not rsP.EOF
                If TBL = "ayicidegisiklik" Then
                    ' Only the change record whose dates hold a date of this week.
                    Dim Bu As Boolean = False
                    For I = 1 To 7
                        For C = 1 To 7
                            If Convert.ToString(.Rows(1).Cells(C).Value) <> "" And rsP.Fields("tarih" & I).Value & "" = Convert.ToString(.Rows(1).Cells(C).Value) Then Bu = True
                        Next
                    Next
                    If Bu = False Then GoTo Sonraki
                End If
                Dim kod As String = rsP.Fields("kod").Value & ""
                If kod = "500" Then
                    RehGünü = rsP.Fields("rehberlikgün").Value & ""
                    KlpGünü = rsP.Fields("kulüpgün").Value & ""
                    pRehberlik = rsP.Fields("rehberlikvar").Value & ""
                    pKulüp = rsP.Fields("kulüpvar").Value & ""
                    pFiiliRehberlik = rsP.Fields("fiilirehberlik").Value & ""
                    pEÖdestek = rsP.Fields("eödestek").Value & ""
                    Select Case rsP.Fields("nöbetgünü").Value & ""
                        Case "PAZARTESİ" : NbtNo = 1
                        Case "SALI" : NbtNo = 2
                        Case "ÇARŞAMBA" : NbtNo = 3
                        Case "PERŞEMBE" : NbtNo = 4
                        Case "CUMA" : NbtNo = 5
                        Case "CUMARTESİ" : NbtNo = 6
                        Case "PAZAR" : NbtNo = 7
                    End Select
                End If
                For R = 3 To .Rows.Count - 1
                    If .Rows(R).Cells(0).Value = kod Then
                        For C = 1 To 7
                            If Convert.ToString(.Rows(1).Cells(C).Value) <> "" And Convert.ToString(.Rows(R).Cells(C).Value) = "" Then
                                .Rows(R).Cells(C).Value = rsP.Fields(Convert.ToString(.Rows(0).Cells(C).Value)).Value & ""
                            End If
                        Next
                        Exit For
                    End If
                Next
Sonraki:
                rsP.MoveNext()
            Loop
        End With
        rsP.Close()
    End Sub

    ''' <summary>
    ''' Every role AylıkHesapla does not name: the extra lessons, then out-of-lesson preparation.
    ''' </summary>
    Sub AylıkHesaplaDiger()
        AylıkHesaplaEkders()
        HesaplaDersDışıHazırlık()
    End Sub

    ''' <summary>
    ''' Calculated as its twin, the workshop and laboratory head.
    ''' </summary>
    Sub AylıkHesaplaAlanBölümşefi()
        AylıkHesaplaAtölyeLabşefi()
    End Sub

    ''' <summary>
    ''' The week's management hours (yönetimpdr, or the YT/ŞT/AT values in such a week) spread over
    ''' Monday to Friday, as the guidance counsellor's same parameters are spread.
    ''' </summary>
    Sub AylıkHesaplaYönetim()
        AylıkHesaplaRehberÖgrt()
    End Sub

    ''' <summary>
    ''' 3 hours for the duty day of the week, into the row of the pay type whose ekders_türü names
    ''' NÖBET. None on a closed or holiday day (YT, ŞT, AT, SD, X, RT unless its date is paid) nor on
    ''' a leave day unless izinlidersler kept the duty; a YG half day gives 1, 2 or 3 hours by the
    ''' ygnbt flag that is set.
    ''' </summary>
    Sub AylıkHesaplaNöbet()
        If NbtNo = 0 Then Exit Sub
        Dim NöbetKodu As String = ""
        Dim rsN As New ADODB.Recordset
        rsN.Open("Select * from ücrettürleri", conn, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)
        Do While Not rsN.EOF
            If NöbetKodu = "" And UCase(rsN.Fields("ekders_türü").Value & "").Contains("NÖBET") Then NöbetKodu = rsN.Fields("tür_kodu").Value & ""
            rsN.MoveNext()
        Loop
        rsN.Close()
        If NöbetKodu = "" Then Exit Sub
        PKod = NöbetKodu
        EkdersTürüHesaplamaDurumu()
        If EDödeme_ödemeyap = "HAYIR" Then Exit Sub
        With GridHesaplama
            Dim Tarih As String = Convert.ToString(.Rows(1).Cells(NbtNo).Value)
            If Tarih = "" Then Exit Sub
            Dim Saat As Integer = 3
            Select Case Convert.ToString(.Rows(2).Cells(NbtNo).Value)
                Case "YT", "ŞT", "AT", "SD", "X" : Exit Sub
                Case "RT"
                    Dim Ödeme As String = "HAYIR"
                    If Tarih = "29.10." & PuantajYılı Then Ödeme = EDödeme_29ekim
                    If Tarih = "23.04." & PuantajYılı Then Ödeme = EDödeme_23nisan
                    If Tarih = "19.05." & PuantajYılı Then Ödeme = EDödeme_19mayıs
                    If Tarih = "01.01." & PuantajYılı Then Ödeme = EDödeme_1ocak
                    If Tarih = "01.05." & PuantajYılı Then Ödeme = EDödeme_1mayıs
                    If Ödeme = "HAYIR" Then Exit Sub
                Case "YG"
                    Saat = 0
                    If ygnbt1 = "ok" Then Saat = 1
                    If ygnbt2 = "ok" Then Saat = 2
                    If ygnbt3 = "ok" Then Saat = 3
            End Select
            Dim İzin As String = Convert.ToString(.Rows(str500).Cells(NbtNo).Value)
            If İzin <> "" AndAlso "ROÜİSD".Contains(İzin.Substring(İzin.Length - 1)) Then
                izinliTarih = Convert.ToDateTime(Tarih)
                izinliDersSaatiAl()
                If izinliNöbetDurumu <> "EVET" Then Exit Sub
            End If
            If Saat = 0 Then Exit Sub
            For R = 3 To .Rows.Count - 1
                If .Rows(R).Cells(0).Value = NöbetKodu Then
                    .Rows(R).Cells(NbtNo).Value = Val(.Rows(R).Cells(NbtNo).Value) + Saat
                    Exit For
                End If
            Next
        End With
    End Sub

End Class
