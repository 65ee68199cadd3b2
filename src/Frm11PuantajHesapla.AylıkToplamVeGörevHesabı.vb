' Moves a person's daily values from GridHesaplama into GridPuantaj, then deducts, totals and
' derives extra rows there. GridPuantaj rows are matched by the TC number in column 1 (pTCNO) and
' a row code in column 4; day values sit in columns 6 to ColumnCount-4, and the last three columns
' hold the row total, the group total and an explanation. GridHesaplama keeps day names in row 0,
' dates that match GridPuantaj headers in row 1, and a day type in row 2. AylıkHesapla picks a
' routine by pGRV. The routines share class fields such as pTCNO, Str000, PtjKesinti/PtjKesilen
' and PERekders.
Partial Public Class Frm11PuantajHesapla
    Inherits Form

    ''' <summary>
    ''' Deducts, per row code, the amount PtjKesinti(code-500) from the person's day cells, left to
    ''' right, recording progress in PtjKesilen, which is not reset here. Example: target 5, nothing
    ''' deducted yet, days 3 and 4: the first cell is emptied (deducted 3), the second becomes 2
    ''' (KES=2, deducted 5), then the loop stops.
    ''' </summary>
    Sub KesintiYap()
        ' KES holds only the last partial deduction, so it is cleared before any row is processed.
        KES = 0
        Dim KodNo As Integer
        KodNo = 0
        With GridPuantaj
            For i = 3 To .Rows.Count - 1
                If pTCNO = .Rows(i).Cells(1).Value Then
                    KodNo = Val(.Rows(i).Cells(4).Value)
                    ' The arrays are indexed by code minus 500, so code 501 uses slot 1; rows with
                    ' no positive target are left untouched.
                    If PtjKesinti(KodNo - 500) > 0 Then
                        For Col = 6 To .ColumnCount - 4
                            Paj = Val(.Rows(i).Cells(Col).Value)
                            ' When the remaining amount exceeds the cell, the whole cell is
                            ' consumed; otherwise only the remainder is taken and the cell keeps
                            ' the rest.
                            If (PtjKesinti(KodNo - 500) - PtjKesilen(KodNo - 500)) > Paj Then
                                PtjKesilen(KodNo - 500) = PtjKesilen(KodNo - 500) + Paj
                                .Rows(i).Cells(Col).Value = 0
                            ElseIf (PtjKesinti(KodNo - 500) - PtjKesilen(KodNo - 500)) <= Paj Then
                                KES = (PtjKesinti(KodNo - 500) - PtjKesilen(KodNo - 500))
                                PtjKesilen(KodNo - 500) = PtjKesilen(KodNo - 500) + KES
                                .Rows(i).Cells(Col).Value = Val(.Rows(i).Cells(Col).Value) - KES
                            End If
                            ' Cells that reach zero are blanked; Val still reads them as 0 when
                            ' totals are built.
                            If Val(.Rows(i).Cells(Col).Value) = 0 Then .Rows(i).Cells(Col).Value = ""
                            ' Once the target is fully met, the later day columns keep their
                            ' values.
                            If PtjKesilen(KodNo - 500) = PtjKesinti(KodNo - 500) Then Exit For
                        Next
                    End If
                End If
            Next
        End With
    End Sub

    ''' <summary>
    ''' Walks the person's rows. A "500" row starts a group: its index and the next row's index are
    ''' remembered, and the group sum resets. Every other row gets its day sum in column
    ''' ColumnCount-3, may trigger the support rows, and is removed if its total is zero.
    ''' </summary>
    Sub AylıkPuantajToplamGenel()
        Dim AylıkToplam, i, satır500, satırTop, aytoplam As Integer
        aytoplam = 0
        AylıkToplam = 0
        i = 2
        With GridPuantaj
            Do While i <= .Rows.Count - 1
                If pTCNO = .Rows(i).Cells(1).Value Then
                    AylıkToplam = 0
                    .Rows(i).Selected = True
                    ' Compared as text, so the code cell must hold exactly "500".
                    If .Rows(i).Cells(4).Value = "500" Then
                        .Rows(i).DefaultCellStyle.BackColor = Color.GreenYellow
                        satır500 = i
                        satırTop = i + 1
                        aytoplam = 0
                    Else
                        For Col = 6 To .ColumnCount - 4
                            AylıkToplam = AylıkToplam + Val(.Rows(i).Cells(Col).Value)
                        Next
                        aytoplam = aytoplam + AylıkToplam
                        ' A zero sum is not written, so the test below sees an empty or zero total
                        ' and removes the row.
                        If AylıkToplam <> 0 Then .Rows(i).Cells(.ColumnCount - 3).Value = AylıkToplam
                        If AylıkToplam > 0 Then
                            If pGRV = "ÜCRETLİ ÖĞRETMEN" Or
                            pGRV = "ÜCRETLİ ÖĞRETMEN - EMEKLİ" Or
                            pGRV = "UZMAN" Or
                            pGRV = "USTA ÖĞRETİCİ" Or
                            pGRV = "USTA ÖĞRETİCİ - EMEKLİ" Then
                                If pEÖdestek = "ok" Then
                                    ' The normal routine reads the group's "500" row for its day
                                    ' values; the DYK routine gets the current row as both of its
                                    ' row arguments.
                                    If .Rows(i).Cells(4).Value = "501" Then ÜcretliEÖdestekHesaplaNORMAL(AylıkToplam, i, satır500)
                                    If .Rows(i).Cells(4).Value = "514" Or .Rows(i).Cells(4).Value = "515" Then ÜcretliEÖdestekHesaplaDYK(AylıkToplam, i, i)
                                End If
                            End If
                        End If
                        If Val(.Rows(i).Cells(.ColumnCount - 3).Value) = 0 Then
                            ' Removing shifts the next row into index i. Continue Do skips the
                            ' increment so that row is still checked, and Rows.Count is read again
                            ' by the loop test.
                            .Rows.RemoveAt(i)
                            Continue Do
                        Else
                            ' Rewritten on each kept row, so the row after "500" ends with the
                            ' group's sum up to that point.
                            .Rows(satırTop).Cells(.ColumnCount - 2).Value = aytoplam
                            ' The explanation comes from PdisiAçıklama for this code when it is
                            ' non-empty, otherwise from KESaçıklama.
                            If PdisiAçıklama(Val(.Rows(i).Cells(4).Value) - 500) <> "" Then
                                .Rows(i).Cells(.ColumnCount - 1).Value = PdisiAçıklama(Val(.Rows(i).Cells(4).Value) - 500)
                            Else
                                .Rows(i).Cells(.ColumnCount - 1).Value = KESaçıklama(Val(.Rows(i).Cells(4).Value) - 500)
                            End If
                        End If
                    End If
                End If
                i = i + 1
            Loop
        End With
        ' aytoplam is reset at each "500" row, so this is the sum since the person's last "500"
        ' row.
        PERekders = aytoplam
    End Sub

    ''' <summary>
    ''' Fills the person's "540" row. Each day that is positive on the 501 row gets the "500" row
    ''' value \ ücDestek, and a remainder carries into the next uneven day. Example with ücDestek 5
    ''' and values 7 then 8: the first day gets 1 and carries 2, the second gets (8+2)\5 = 2 and
    ''' clears the carry.
    ''' </summary>
    Sub ÜcretliEÖdestekHesaplaNORMAL(ByVal xTopGündüz As Integer, ByVal xStrNo501 As Integer, ByVal xStrNo500 As Integer)
        Dim EÖdestek As Integer
        With GridPuantaj
            For Satır = 2 To .Rows.Count - 1
                If .Rows(Satır).Cells(1).Value = pTCNO And
            .Rows(Satır).Cells(4).Value = "540" Then
                    EÖdestek = 0
                    Dim ED As Integer
                    ED = 0
                    Dim Kalan As Integer
                    Kalan = 0
                    For Col = 6 To .ColumnCount - 4
                        If Val(.Rows(xStrNo501).Cells(Col).Value) > 0 Then
                            ' An evenly divisible day leaves any pending carry untouched for a
                            ' later day.
                            If Val(.Rows(xStrNo500).Cells(Col).Value) Mod ücDestek = 0 Then
                                ED = Val(.Rows(xStrNo500).Cells(Col).Value) \ ücDestek
                            Else
                                If Kalan = 0 Then
                                    ED = Val(.Rows(xStrNo500).Cells(Col).Value) \ ücDestek
                                    Kalan = Val(.Rows(xStrNo500).Cells(Col).Value) Mod ücDestek
                                Else
                                    ED = (Val(.Rows(xStrNo500).Cells(Col).Value) + Kalan) \ ücDestek
                                    Kalan = 0
                                End If
                            End If
                            .Rows(Satır).Cells(Col).Value = ED
                            EÖdestek = EÖdestek + ED
                        End If
                        ' Checked after writing, so the cell that pushes the sum past xTopGündüz /
                        ' ücDestek (a fractional division) keeps its value. Exit Sub also stops
                        ' the row search.
                        If EÖdestek > xTopGündüz / ücDestek Then Exit Sub
                    Next
                End If
            Next
        End With
    End Sub

    ''' <summary>
    ''' Adds 1 to the person's "539" row on each day positive in either given row, repeating whole
    ''' passes over the month. The counter starts at 1, so with limit 10/5 = 2 the routine exits
    ''' after the second increment.
    ''' </summary>
    Sub ÜcretliEÖdestekHesaplaDYK(ByVal xTopDYK As Integer, ByVal xStrNo514 As Integer, ByVal xStrNo515 As Integer)
        Dim EÖdestek As Integer
        With GridPuantaj
            For Satır = 2 To .Rows.Count - 1
                If .Rows(Satır).Cells(1).Value = pTCNO And
            .Rows(Satır).Cells(4).Value = "539" Then
                    EÖdestek = 1
                    ' The Do loop ends only through Exit Sub. The caller runs this only when the
                    ' row's total is positive, so some day qualifies on every pass.
                    Do
                        For Col = 6 To .ColumnCount - 4
                            If Val(.Rows(xStrNo514).Cells(Col).Value) > 0 Or Val(.Rows(xStrNo515).Cells(Col).Value) > 0 Then
                                .Rows(Satır).Cells(Col).Value = Val(.Rows(Satır).Cells(Col).Value) + 1
                                EÖdestek = EÖdestek + 1
                            End If
                            If EÖdestek > xTopDYK / ücDestek Then Exit Sub
                        Next
                    Loop
                End If
            Next
        End With
    End Sub

    ''' <summary>
    ''' For each GridHesaplama row from index 3, writes each day value into the GridPuantaj column
    ''' whose header equals that day's row-1 text. The person's row with the same code receives it,
    ''' but only for dates from PERilkTRH to PERsonTRH inclusive.
    ''' </summary>
    Sub PuantajaAktar()
        Dim İlkFark, PtjSütun, PtjSonSütun, SonFark As Integer
        Dim SatırKodu As String
        With GridHesaplama
            PtjSütun = 6
            For Satır = 3 To .Rows.Count - 1
                SatırKodu = .Rows(Satır).Cells(0).Value
                For Col = 1 To .ColumnCount - 1
                    ' The header scan restarts from column 6 for every source column.
                    PtjSonSütun = GridPuantaj.ColumnCount - 1
                    PtjSütun = 6
                    Do While PtjSütun <= PtjSonSütun
                        If .Rows(1).Cells(Col).Value = GridPuantaj.Columns(PtjSütun).HeaderText Then
                            ' DateDiff in days from the period start to the cell date; a negative
                            ' result means the day precedes the period.
                            İlkFark = DateDiff("d", DateValue(Convert.ToDateTime(PERilkTRH)), DateValue(Convert.ToDateTime(.Rows(1).Cells(Col).Value)))
                            If İlkFark >= 0 Then
                                SonFark = DateDiff("d", DateValue(Convert.ToDateTime(.Rows(1).Cells(Col).Value)), DateValue(Convert.ToDateTime(PERsonTRH)))
                                If SonFark >= 0 Then
                                    For PtjSatır = 2 To GridPuantaj.Rows.Count - 1
                                        If GridPuantaj.Rows(PtjSatır).Cells(1).Value = pTCNO And
                                        GridPuantaj.Rows(PtjSatır).Cells(4).Value = SatırKodu Then
                                            ' A "KES" value leaves the row search without writing,
                                            ' and the header scan continues.
                                            If .Rows(Satır).Cells(Col).Value.ToString = "KES" Then Exit For
                                            GridPuantaj.Rows(PtjSatır).Cells(PtjSütun).Value = .Rows(Satır).Cells(Col).Value
                                            ' After one write, the header scan for this source
                                            ' column ends.
                                            Exit Do
                                        End If
                                    Next
                                End If
                            End If
                        End If
                        PtjSütun = PtjSütun + 1
                    Loop
                Next
            Next
        End With
    End Sub

    ''' <summary>
    ''' Loads parameter values for the task title in pGRV into class fields. The title is bound to
    ''' the "?" placeholder instead of being spliced into the SQL text.
    ''' </summary>
    Sub GörevParametreAl()
        rs1 = New ADODB.Recordset
        Dim SorguCumlesi As String
        SorguCumlesi = "Select * from GörevParametreleri where personel=?"
        Dim Komut As New ADODB.Command
        Komut.ActiveConnection = conn
        Komut.CommandText = SorguCumlesi
        Komut.Parameters.Append(Komut.CreateParameter("personel", ADODB.DataTypeEnum.adVarWChar, ADODB.ParameterDirectionEnum.adParamInput, 255, pGRV))
        rs1.Open(Komut, , ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)
        If rs1.EOF Then
        Else
            ' Only the first matching record is read; with no match the fields keep their earlier
            ' values.
            rs1.MoveFirst()
            ' Appending "" turns a null field into text, so Val yields 0 for it.
            MKar = Val(rs1("maaş").Value & "")
            ZorED = Val(rs1("zorunluekders").Value & "")
            YönPDR = Val(rs1("yönetimpdr").Value & "")
            YönPDRYT = Val(rs1("yönetimpdrYT").Value & "")
            YönPDRŞT = Val(rs1("yönetimpdrŞT").Value & "")
            YönPDRAT = Val(rs1("yönetimpdrAT").Value & "")
        End If
        rs1.Close()
        rs1 = Nothing
    End Sub

    ''' <summary>
    ''' Chooses the calculation by pGRV. ÖZEL BÜRO DESTEK is in the first management list, so it
    ''' follows that path. AylıkHesaplaNöbet runs after every branch except the paid-teacher one.
    ''' </summary>
    Sub AylıkHesapla()
        If pGRV = "ÜCRETLİ ÖĞRETMEN" Or
        pGRV = "ÜCRETLİ ÖĞRETMEN - EMEKLİ" Or
        pGRV = "UZMAN" Or
        pGRV = "USTA ÖĞRETİCİ" Or
        pGRV = "USTA ÖĞRETİCİ - EMEKLİ" Then
            AylıkHesaplaücretli()

        Else
            If pGRV = "OKUL MÜDÜRÜ" Or
            pGRV = "OKUL MÜDÜRÜ-2" Or
            pGRV = "OKUL MÜDÜRÜ-3" Or
            pGRV = "MÜDÜR BAŞYARDIMCISI" Or
            pGRV = "MÜDÜR YARDIMCISI" Or
            pGRV = "MÜDÜR YARDIMCISI-2" Or
            pGRV = "MÜDÜR YARDIMCISI-3" Or
            pGRV = "PANSİYON MÜD.YRD." Or
            pGRV = "KOMİSYON ÜYESİ-1" Or
            pGRV = "KOMİSYON ÜYESİ-2" Or
            pGRV = "ÖZEL BÜRO DESTEK" Then
                AylıkHesaplaYönetim()
                AylıkHesaplaEkders()
                If pGRV = "KOMİSYON ÜYESİ-1" Or
               pGRV = "KOMİSYON ÜYESİ-2" Then
                    ' Only the two committee titles also get HesaplaRehberlikKulüp after the
                    ' management and extra-lesson steps.
                    HesaplaRehberlikKulüp()
                End If

            ElseIf pGRV = "REHBER ÖĞRETMEN" Or
            pGRV = "ÖZEL BÜRO DESTEK" Then
                AylıkHesaplaRehberÖgrt()

            ElseIf pGRV = "MÜDÜR YETKİLİ ÖĞRETMEN" Then
                AylıkHesaplaMüdürYetkiliÖgrt()

            ElseIf pGRV = "ALAN / BÖLÜM ŞEFİ" Then
                AylıkHesaplaAlanBölümşefi()

            ElseIf pGRV = "BT FORMATÖR" Then
                AylıkHesaplaBTformatör()

            ElseIf pGRV = "ATÖLYE VE LABORATUVAR ŞEFİ" Then
                AylıkHesaplaAtölyeLabşefi()

            Else
                AylıkHesaplaDiger()
            End If
            AylıkHesaplaNöbet()
        End If
    End Sub

    ''' <summary>
    ''' Picks the target row Str000 by pHESAPLAMA and stores its code in PKod before
    ''' EkdersTürüHesaplamaDurumu runs. It then adds 3 to every weekday SD or AT column whose str500
    ''' cell holds none of the listed letters. An empty cell becomes 3; "2" becomes 5.
    ''' </summary>
    Sub AylıkHesaplaAtölyeLabşefi()
        With GridHesaplama
            If pHESAPLAMA = "%25 FAZLA" Then
                Str000 = Str531
            Else
                Str000 = Str510
            End If
            PKod = .Rows(Str000).Cells(0).Value
            EkdersTürüHesaplamaDurumu()
            For Col = 1 To .ColumnCount - 1
                If Convert.ToString(.Rows(2).Cells(Col).Value) = "SD" Or
                Convert.ToString(.Rows(2).Cells(Col).Value) = "AT" Then
                    If Convert.ToString(.Rows(0).Cells(Col).Value) = "Cmt" Or
                    Convert.ToString(.Rows(0).Cells(Col).Value) = "Paz" Then
                        ' A weekend SD/AT column gets no extra 3 hours; the other columns and the
                        ' three calls after the loop still run.
                        Continue For
                    End If
                    If Convert.ToString(.Rows(str500).Cells(Col).Value) = "X" Or
                    Convert.ToString(.Rows(str500).Cells(Col).Value) = "R" Or
                    Convert.ToString(.Rows(str500).Cells(Col).Value) = "O" Or
                    Convert.ToString(.Rows(str500).Cells(Col).Value) = "Ü" Or
                    Convert.ToString(.Rows(str500).Cells(Col).Value) = "İ" Or
                    Convert.ToString(.Rows(str500).Cells(Col).Value) = "S" Or
                    Convert.ToString(.Rows(str500).Cells(Col).Value) = "D" Then
                    Else
                        .Rows(Str000).Cells(Col).Value = Val(.Rows(Str000).Cells(Col).Value) + 3
                    End If
                End If
            Next
        End With
        ' These three calls run after the loop whatever the columns held.
        AylıkHesaplaEkders()
        HesaplaDersDışıHazırlık()
        AylıkHesaplaYönetim()
    End Sub

    ''' <summary>
    ''' Applies the same weekday SD/AT rule as AylıkHesaplaAtölyeLabşefi. Afterwards it calls
    ''' HesaplaRehberlikKulüp where that routine calls HesaplaDersDışıHazırlık.
    ''' </summary>
    Sub AylıkHesaplaBTformatör()
        With GridHesaplama
            If pHESAPLAMA = "%25 FAZLA" Then
                Str000 = Str531
            Else
                Str000 = Str510
            End If
            PKod = .Rows(Str000).Cells(0).Value
            EkdersTürüHesaplamaDurumu()
            For Col = 1 To .ColumnCount - 1
                If Convert.ToString(.Rows(2).Cells(Col).Value) = "SD" Or
                Convert.ToString(.Rows(2).Cells(Col).Value) = "AT" Then
                    If Convert.ToString(.Rows(0).Cells(Col).Value) = "Cmt" Or
                    Convert.ToString(.Rows(0).Cells(Col).Value) = "Paz" Then
                        ' A weekend SD/AT column gets no extra 3 hours; the other columns and the
                        ' three calls after the loop still run.
                        Continue For
                    End If
                    If Convert.ToString(.Rows(str500).Cells(Col).Value) = "X" Or
                    Convert.ToString(.Rows(str500).Cells(Col).Value) = "R" Or
                    Convert.ToString(.Rows(str500).Cells(Col).Value) = "O" Or
                    Convert.ToString(.Rows(str500).Cells(Col).Value) = "Ü" Or
                    Convert.ToString(.Rows(str500).Cells(Col).Value) = "İ" Or
                    Convert.ToString(.Rows(str500).Cells(Col).Value) = "S" Or
                    Convert.ToString(.Rows(str500).Cells(Col).Value) = "D" Then
                    Else
                        ' Val reads an empty cell as 0, so a day first touched here holds 3.
                        .Rows(Str000).Cells(Col).Value = Val(.Rows(Str000).Cells(Col).Value) + 3
                    End If
                End If
            Next
        End With
        AylıkHesaplaEkders()
        HesaplaRehberlikKulüp()
        AylıkHesaplaYönetim()
    End Sub

End Class
