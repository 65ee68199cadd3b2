' Adds fixed hour amounts to day columns of GridHesaplama, reading row 0 as short day names, row 1
' as date text, row 2 as day codes and row str500 as per-day codes or numbers.
' AylıkHesaplaMüdürYetkiliÖgrt and HesaplaRehberlikKulüp each pick their target row into the
' shared field Str000 from pHESAPLAMA ("%25 FAZLA" selects one pair of row fields, any other value
' the other) and read PKod from column 0 before calling EkdersTürüHesaplamaDurumu.
' AylıkHesaplaMüdürYetkiliÖgrt adds 3 hours on qualifying weekday columns, then runs
' AylıkHesaplaEkders, HesaplaDersDışıHazırlık and AylıkHesaplaYönetim in that order.
' HesaplaDersDışıHazırlık first runs HesaplaRehberlikKulüp, which shortens RehGünü and KlpGünü
' through Rehberlik_Kulüp and puts 2 hours on the guidance or club day within the first five
' columns.
Partial Public Class Frm11PuantajHesapla
    Inherits System.Windows.Forms.Form

    Public Sub AylıkHesaplaMüdürYetkiliÖgrt()
        With GridHesaplama
            If pHESAPLAMA = "%25 FAZLA" Then Str000 = Str531 Else Me.Str000 = Str510
            ' Column 0 holds the row's code, read into PKod before EkdersTürüHesaplamaDurumu runs,
            ' which is why the column loop below starts at 1.
            PKod = .Rows(Str000).Cells(0).Value

            EkdersTürüHesaplamaDurumu()

            Dim Col As Integer
            ' Weekday SD and AT columns get 3 hours added unless row str500 carries one of the
            ' listed codes. Val treats an empty cell as 0. Weekend SD and AT columns get none.
            For Col = 1 To .ColumnCount - 1
                ' Rows 0, 2 and str500 are read through Convert.ToString, so a cell holding
                ' Nothing becomes an empty string and simply fails each test instead of throwing.
                If Convert.ToString(.Rows(2).Cells(Col).Value) = "SD" Or
                   Convert.ToString(.Rows(2).Cells(Col).Value) = "AT" Then
                    If Convert.ToString(.Rows(0).Cells(Col).Value) = "Cmt" Or
                       Convert.ToString(.Rows(0).Cells(Col).Value) = "Paz" Then Continue For
                    If Convert.ToString(.Rows(str500).Cells(Col).Value) = "X" Or
                       Convert.ToString(.Rows(str500).Cells(Col).Value) = "R" Or
                       Convert.ToString(.Rows(str500).Cells(Col).Value) = "O" Or
                       Convert.ToString(.Rows(str500).Cells(Col).Value) = "Ü" Or
                       Convert.ToString(.Rows(str500).Cells(Col).Value) = "İ" Or
                       Convert.ToString(.Rows(str500).Cells(Col).Value) = "S" Or
                       Convert.ToString(.Rows(str500).Cells(Col).Value) = "D" Then
                    Else
                        ' For example, a Sal column coded SD, with str500 holding 5 and the target
                        ' cell holding 4, ends with 7.
                        .Rows(Str000).Cells(Col).Value = Val(.Rows(Str000).Cells(Col).Value) + 3 ' KoşulDaki Fazla Ders  kısmı boşaltıldı
                    End If
                End If
            Next
        End With
        ' The order matters: the weekday hours are already in the grid when AylıkHesaplaEkders
        ' runs, and HesaplaDersDışıHazırlık then sets Str000 to its own row.
        AylıkHesaplaEkders()
        HesaplaDersDışıHazırlık()
        AylıkHesaplaYönetim()
    End Sub
    Public Sub HesaplaDersDışıHazırlık()
        HesaplaRehberlikKulüp()
        ' Any Esitücret value other than "no", empty included, takes HesaplaDersDışıHazırlık1;
        ' either variant runs only after the guidance or club hours are placed.
        If ptjModul.Esitücret = "no" Then HesaplaDersDışıHazırlık2() Else HesaplaDersDışıHazırlık1()
    End Sub
    Public Sub HesaplaRehberlikKulüp()
        With GridHesaplama
            If pHESAPLAMA = "%25 FAZLA" Then Str000 = Str526 Else Me.Str000 = Str505
            ' RehGünüRaporlu is cleared on each run and set True only when the matched day carries
            ' one of the listed str500 codes; Sıra1 counts day moves across restarts of the scan
            ' and is not reset inside the method.
            RehGünüRaporlu = False
            Dim Sıra1 As Integer = 0, Sıra As Integer
            PKod = .Rows(Str000).Cells(0).Value

            EkdersTürüHesaplamaDurumu()

            ' Leaving here skips Rehberlik_Kulüp, so RehGünü and KlpGünü keep their full-name form
            ' in that case.
            If EDödeme_ödemeyap = "HAYIR" Then Exit Sub

            ' Must run before the scans, because row 0 is compared with the short names it
            ' produces.
            Rehberlik_Kulüp()

            ' With both pRehberlik and pKulüp set to "VAR", only the guidance branch runs.
            If pRehberlik = "VAR" Then
                If ptjModul.RehberlikÖdeme = "ok" Then Exit Sub
RehberlikTara:
                ' Only columns 1 to 5 are scanned, and this branch calls .ToString on cell values
                ' directly, so each cell it reaches must hold a value or a NullReferenceException
                ' follows.
                For Sıra = 1 To 5
                    If .Rows(2).Cells(Sıra).Value.ToString = "X" Or
                       .Rows(2).Cells(Sıra).Value.ToString = "ŞT" Or
                       .Rows(2).Cells(Sıra).Value.ToString = "YT" Or
                       .Rows(2).Cells(Sıra).Value.ToString = "SD" Or
                       .Rows(2).Cells(Sıra).Value.ToString = "AT" Then
                    Else
                        ' StrYaz runs for every column not skipped above, before the day test;
                        ' Str000 is set again right after it, so writes in this branch go to
                        ' Str526 or Str505, or for an İİ day with ii110 "ok" to Str525 or Str503.
                        StrYaz()
                        If pHESAPLAMA = "%25 FAZLA" Then Str000 = Str526 Else Me.Str000 = Str505
                        If .Rows(2).Cells(Sıra).Value.ToString = "İİ" And ptjModul.ii110 = "ok" Then
                            If pHESAPLAMA = "%25 FAZLA" Then Str000 = Str525 Else Me.Str000 = Str503
                        End If

                        If .Rows(0).Cells(Sıra).Value.ToString = RehGünü Then
                            ' An İİ guidance day with İİ payment set to "HAYIR" ends the whole method,
                            ' not just this column.
                            If .Rows(2).Cells(Sıra).Value.ToString = "İİ" And EDödeme_iiödeme = "HAYIR" Then Exit Sub
                            ' When ygrehber is not "ok", a YG day falls through to the last Else
                            ' and is paid like an ordinary day.
                            If .Rows(2).Cells(Sıra).Value.ToString = "YG" And ptjModul.ygrehber = "ok" Then
' Moves the guidance day to the next weekday, with Cum wrapping to Pzt, and restarts the scan from
' column 1. Sıra1 counts moves for YG days and unpaid RT days alike; after five moves the method
' ends with nothing added.
RehGünüKaydır:
                                ' A RehGünü outside these five, such as the empty string, is left
                                ' unchanged while the counter still rises. Example: RehGünü "Cum"
                                ' with a YG column under Cum becomes "Pzt", Sıra1 becomes 1 and
                                ' the scan restarts at column 1.
                                Select Case RehGünü
                                    Case "Pzt" : RehGünü = "Sal"
                                        Exit Select
                                    Case "Sal" : RehGünü = "Çrş"
                                        Exit Select
                                    Case "Çrş" : RehGünü = "Prş"
                                        Exit Select
                                    Case "Prş" : RehGünü = "Cum"
                                        Exit Select
                                    Case "Cum" : RehGünü = "Pzt"
                                        Exit Select
                                End Select
                                Sıra1 = Sıra1 + 1
                                ' Sıra1 takes the values 1 to 5 with a rescan after each; only the
                                ' move that makes it 6 ends the method.
                                If Sıra1 > 5 Then
                                    Exit Sub
                                Else
                                    GoTo RehberlikTara
                                End If
                            ' A public holiday on the guidance day is paid 2 hours only when its date
                            ' matches one of the five listed dates of PuantajYılı and that date's
                            ' EDödeme flag is "EVET". Otherwise the guidance day moves on, as it does
                            ' for YG.
                            ElseIf .Rows(2).Cells(Sıra).Value.ToString = "RT" Then
                                ' Row 1 must hold exactly the text built here, day and month with
                                ' trailing dots followed by PuantajYılı; any other date or format
                                ' falls through to the move.
                                If .Rows(1).Cells(Sıra).Value.ToString = "29.10." & ptjModul.PuantajYılı Then
                                    ' In this single-line If the ": Exit Sub" belongs to the Then
                                    ' part, so the method ends only after paying; a flag other
                                    ' than "EVET" reaches GoTo RehGünüKaydır below.
                                    If EDödeme_29ekim = "EVET" Then .Rows(Str000).Cells(Sıra).Value = Val(.Rows(Str000).Cells(Sıra).Value) + 2 : Exit Sub
                                ElseIf .Rows(1).Cells(Sıra).Value.ToString = "23.04." & ptjModul.PuantajYılı Then
                                    If EDödeme_23nisan = "EVET" Then .Rows(Str000).Cells(Sıra).Value = Val(.Rows(Str000).Cells(Sıra).Value) + 2 : Exit Sub
                                ElseIf .Rows(1).Cells(Sıra).Value.ToString = "19.05." & ptjModul.PuantajYılı Then
                                    If EDödeme_19mayıs = "EVET" Then
                                        .Rows(Str000).Cells(Sıra).Value = Val(.Rows(Str000).Cells(Sıra).Value) + 2 : Exit Sub
                                    End If
                                ElseIf .Rows(1).Cells(Sıra).Value.ToString = "01.01." & ptjModul.PuantajYılı Then
                                    If EDödeme_1ocak = "EVET" Then .Rows(Str000).Cells(Sıra).Value = Val(.Rows(Str000).Cells(Sıra).Value.ToString) + 2 : Exit Sub
                                ElseIf .Rows(1).Cells(Sıra).Value.ToString = "01.05." & ptjModul.PuantajYılı Then
                                    If EDödeme_1mayıs = "EVET" Then .Rows(Str000).Cells(Sıra).Value = Val(.Rows(Str000).Cells(Sıra).Value) + 2 : Exit Sub
                                Else
                                End If
                                GoTo RehGünüKaydır
                            Else
                                ' When the matched day's str500 code is one of these, that column
                                ' gets no hours; other values, numbers included, go to the payment
                                ' in the Else.
                                If .Rows(str500).Cells(Sıra).Value.ToString = "X" Or
                               .Rows(str500).Cells(Sıra).Value.ToString = "R" Or
                               .Rows(str500).Cells(Sıra).Value.ToString = "O" Or
                               .Rows(str500).Cells(Sıra).Value.ToString = "Ü" Or
                               .Rows(str500).Cells(Sıra).Value.ToString = "İ" Or
                               .Rows(str500).Cells(Sıra).Value.ToString = "S" Or
                               .Rows(str500).Cells(Sıra).Value.ToString = "D" Then
                                    RehGünüRaporlu = True
                                    If ptjModul.OSKHiz = "no" Then Exit Sub
                                    ' Finds the first of columns 1 to 5 whose str500 value reads
                                    ' as a nonzero number (Val of a letter code is 0) and
                                    ' overwrites its Str000 cell with the text "2"; e.g. str500
                                    ' values R, 0, 3 in columns 1 to 3 put "2" in column 3. If
                                    ' none qualifies, the outer scan resumes at the next column.
                                    For sat = 1 To 5
                                        If Val(.Rows(str500).Cells(sat).Value) <> 0 Then
                                            .Rows(Str000).Cells(sat).Value = "2"
                                            Exit Sub
                                        End If
                                    Next
                                Else
                                    ' With RehGündüz "ok" the 2 hours are split as 1 and 1 across
                                    ' two rows; otherwise both go to Str000.
                                    If ptjModul.RehGündüz = "ok" Then
                                        ' On an İİ day with ii110 the day row is Str525 or Str503,
                                        ' which Str000 already equals, so that row gets 1 + 1.
                                        If .Rows(2).Cells(Sıra).Value.ToString = "İİ" And ptjModul.ii110 = "ok" Then
                                            If pHESAPLAMA = "%25 FAZLA" Then .Rows(Str525).Cells(Sıra).Value = Val(.Rows(Str525).Cells(Sıra).Value.ToString) + 1 Else .Rows(Str503).Cells(Sıra).Value = Val(.Rows(Str503).Cells(Sıra).Value.ToString) + 1
                                            .Rows(Str000).Cells(Sıra).Value = Val(.Rows(Str000).Cells(Sıra).Value.ToString) + 1
                                        Else
                                            ' Example: a Str501 cell that is empty and a Str000
                                            ' cell holding 3 become 1 and 4.
                                            .Rows(Str501).Cells(Sıra).Value = Val(.Rows(Str501).Cells(Sıra).Value.ToString) + 1
                                            .Rows(Str000).Cells(Sıra).Value = Val(.Rows(Str000).Cells(Sıra).Value.ToString) + 1
                                        End If
                                    Else
                                        .Rows(Str000).Cells(Sıra).Value = Val(.Rows(Str000).Cells(Sıra).Value.ToString) + 2
                                    End If
                                End If
                            End If
                        End If
                    End If
                Next
            ElseIf pKulüp = "VAR" Then
                ' Same scan as the guidance branch but without StrYaz, the ii110 row switch or the
                ' RehGündüz split, and with Exit For in place of Exit Sub; nothing follows the
                ' loop, so leaving it ends the method too.
                If ptjModul.SosKulüpÖdeme = "ok" Then Exit Sub
KulüpTara:
                For Sıra = 1 To 5
                    If Convert.ToString(.Rows(2).Cells(Sıra).Value) = "X" Or
                       Convert.ToString(.Rows(2).Cells(Sıra).Value) = "ŞT" Or
                       Convert.ToString(.Rows(2).Cells(Sıra).Value) = "YT" Or
                       Convert.ToString(.Rows(2).Cells(Sıra).Value) = "SD" Or
                       Convert.ToString(.Rows(2).Cells(Sıra).Value) = "AT" Then
                    Else
                        If Convert.ToString(.Rows(0).Cells(Sıra).Value) = KlpGünü Then
                            If Convert.ToString(.Rows(2).Cells(Sıra).Value) = "İİ" And EDödeme_iiödeme = "HAYIR" Then Exit For
                            If Convert.ToString(.Rows(2).Cells(Sıra).Value) = "YG" And ptjModul.ygrehber = "ok" Then
KlpGünüKaydır:
                                Select Case KlpGünü
                                    Case "Pzt" : KlpGünü = "Sal"
                                        Exit Select
                                    Case "Sal" : KlpGünü = "Çrş"
                                        Exit Select
                                    Case "Çrş" : KlpGünü = "Prş"
                                        Exit Select
                                    Case "Prş" : KlpGünü = "Cum"
                                        Exit Select
                                    Case "Cum" : KlpGünü = "Pzt"
                                        Exit Select
                                End Select
                                Sıra1 = Sıra1 + 1
                                ' Sıra1 is still 0 on entry to this branch, since guidance moves
                                ' happen only in the other branch; the sixth move ends the scan
                                ' with nothing added.
                                If Sıra1 > 5 Then Exit For Else GoTo KulüpTara
                            ElseIf Convert.ToString(.Rows(2).Cells(Sıra).Value) = "RT" Then
                                If Convert.ToString(.Rows(1).Cells(Sıra).Value) = "29.10." & ptjModul.PuantajYılı Then
                                    If EDödeme_29ekim = "EVET" Then .Rows(Str000).Cells(Sıra).Value = Val(.Rows(Str000).Cells(Sıra).Value) + 2 : Exit For
                                ElseIf Convert.ToString(.Rows(1).Cells(Sıra).Value) = "23.04." & ptjModul.PuantajYılı Then
                                    If EDödeme_23nisan = "EVET" Then .Rows(Str000).Cells(Sıra).Value = Val(.Rows(Str000).Cells(Sıra).Value) + 2 : Exit For
                                ElseIf Convert.ToString(.Rows(1).Cells(Sıra).Value) = "19.05." & ptjModul.PuantajYılı Then
                                    If EDödeme_19mayıs = "EVET" Then .Rows(Str000).Cells(Sıra).Value = Val(.Rows(Str000).Cells(Sıra).Value) + 2 : Exit For
                                ElseIf Convert.ToString(.Rows(1).Cells(Sıra).Value) = "01.01." & ptjModul.PuantajYılı Then
                                    If EDödeme_1ocak = "EVET" Then .Rows(Str000).Cells(Sıra).Value = Val(.Rows(Str000).Cells(Sıra).Value) + 2 : Exit For
                                ElseIf Convert.ToString(.Rows(1).Cells(Sıra).Value) = "01.05." & ptjModul.PuantajYılı Then
                                    If EDödeme_1mayıs = "EVET" Then .Rows(Str000).Cells(Sıra).Value = Val(.Rows(Str000).Cells(Sıra).Value) + 2 : Exit For
                                Else
                                End If
                                GoTo KlpGünüKaydır
                            Else
                                If Convert.ToString(.Rows(str500).Cells(Sıra).Value) = "X" Or
                                  Convert.ToString(.Rows(str500).Cells(Sıra).Value) = "R" Or
                                  Convert.ToString(.Rows(str500).Cells(Sıra).Value) = "İ" Or
                                  Convert.ToString(.Rows(str500).Cells(Sıra).Value) = "O" Or
                                  Convert.ToString(.Rows(str500).Cells(Sıra).Value) = "Ü" Or
                                  Convert.ToString(.Rows(str500).Cells(Sıra).Value) = "S" Or
                                  Convert.ToString(.Rows(str500).Cells(Sıra).Value) = "D" Then
                                    Me.RehGünüRaporlu = True
                                    ' This Exit For leaves the Sıra loop, because it comes before
                                    ' the inner For over sat.
                                    If ptjModul.OSKHiz = "no" Then Exit For
                                    For sat = 1 To 5
                                        If Val(.Rows(str500).Cells(sat).Value) <> 0 Then
                                            .Rows(Str000).Cells(sat).Value = "2"
                                            Exit Sub
                                        End If
                                    Next
                                Else
                                    ' Club days always get a flat 2 hours in the Str000 row,
                                    ' whatever RehGündüz holds.
                                    .Rows(Str000).Cells(Sıra).Value = Val(.Rows(Str000).Cells(Sıra).Value) + 2
                                End If
                            End If
                        End If
                    End If
                Next
            End If
        End With
    End Sub
    Public Sub Rehberlik_Kulüp()
        ' Turns the full uppercase day names into the short forms compared with row 0; any other
        ' value, weekend names and already shortened names included, becomes "", so a second call
        ' without fresh full names clears both days.
        Select Case RehGünü
            Case "PAZARTESİ" : RehGünü = "Pzt"
            Case "SALI" : RehGünü = "Sal"
            Case "ÇARŞAMBA" : RehGünü = "Çrş"
            Case "PERŞEMBE" : RehGünü = "Prş"
            Case "CUMA" : RehGünü = "Cum"
            Case Else : RehGünü = ""
        End Select
        Select Case KlpGünü
            Case "PAZARTESİ" : KlpGünü = "Pzt"
            Case "SALI" : KlpGünü = "Sal"
            Case "ÇARŞAMBA" : KlpGünü = "Çrş"
            Case "PERŞEMBE" : KlpGünü = "Prş"
            Case "CUMA" : KlpGünü = "Cum"
            Case Else : KlpGünü = ""
        End Select
    End Sub
End Class
