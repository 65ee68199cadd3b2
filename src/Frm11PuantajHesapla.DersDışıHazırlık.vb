' Places out-of-class preparation hours into the calculation grid of a timesheet, and loads the
' per-code payment flags and deductions those calculations use. Both placement routines share one
' preamble. They pick a target row from pHESAPLAMA, total the qualifying hours with DDHPtoplamlar,
' reload the flags for the target row's code, and turn the total into zero to three hours. The
' first routine spreads those hours over weekday columns in a fixed visiting order. The second
' walks the columns left to right and places an hour each time ten lesson hours have built up.
' Grid row 0 holds day names, row 1 text starting with day.month, row 2 day codes, and column 0
' each row's code; values pass between methods through form-level fields such as Str000, PKod,
' DDHPtoplamı and the EDödeme_ strings.
Partial Public Class Frm11PuantajHesapla
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Spreads the earned hours across weekdays, one hour per repetition, starting at column 1 or 5
    ''' and moving through a fixed column order; skipped days send control back to Tekrar for
    ''' another column.
    ''' </summary>
    Public Sub HesaplaDersDışıHazırlık1()
        With GridHesaplama
            ' StrYaz fills the Str row indices; Str000 is the row that receives the hours, chosen
            ' by the calculation mode.
            Call StrYaz()
            If pHESAPLAMA = "%25 FAZLA" Then
                Str000 = Str529
            Else
                Str000 = Str506
            End If
            ' DDHPtoplamlar sets PKod and every EDödeme_ flag while scanning the rows, so PKod is
            ' set afterwards and the flags reloaded for the target row's own code.
            Call DDHPtoplamlar()
            PKod = .Rows(Str000).Cells(0).Value
            Call EkdersTürüHesaplamaDurumu()
            ' The flags are emptied before each lookup, so an unknown code leaves ödemeyap empty
            ' and the calculation continues; only an explicit HAYIR stops it.
            If EDödeme_ödemeyap = "HAYIR" Then Exit Sub
            ' Counts passes through Tekrar; starting at 1 with the exit at 101 allows at most 99
            ' passes.
            Dim t As Integer = 1
            ' A guidance duty on a day not covered by a report adds one hour to the total before
            ' the thresholds are applied.
            If pRehberlik = "VAR" Then
                If pFiiliRehberlik = "ok" Then
                    If RehGünüRaporlu = True Then
                    Else
                        DDHPtoplamı = DDHPtoplamı + 1
                    End If
                End If
            End If
            Dim Rtekrar As Integer = 0
            ' Each full ten hours earns one placed hour, capped at three: a total of 9 gives 0, 24
            ' gives 2 and 41 gives 3. At 0 the Select Case does nothing.
            If DDHPtoplamı < 10 Then
                Rtekrar = 0
            ElseIf DDHPtoplamı < 20 Then
                Rtekrar = 1
            ElseIf DDHPtoplamı < 30 Then
                Rtekrar = 2
            ElseIf DDHPtoplamı >= 30 Then
                Rtekrar = 3
            End If
            Select Case Rtekrar
                Case Is > 0
                    Dim Fazla As Integer = 1
                    ' Equal pay starts at column 1; otherwise placement starts at column 5.
                    If ptjModul.Esitücret = "no" Then
                        Fazla = 5
                    End If
                    ' Each repetition places one hour. Column visits follow the order 1, 5, 3, 2,
                    ' 4, 6, 7 and then wrap to 1. An unsuitable day jumps back to Tekrar without
                    ' advancing c, so only t limits how often a column is retried.
                    For c As Integer = 1 To Rtekrar
Tekrar:
                        t += 1
                        ' GoTo Tekrar re-enters the loop body without touching c. This counter is the
                        ' only thing that stops endless retries when no column in the row
                        ' qualifies.
                        If t > 100 Then
                            Exit For
                        End If
                        ' The İİ branch below may have moved Str000 to another row, so the target
                        ' row is reset at every pass before the day is tested.
                        Call StrYaz()
                        If pHESAPLAMA = "%25 FAZLA" Then
                            Str000 = Str529
                        Else
                            Str000 = Str506
                        End If
                        ' A weekend in columns 1 to 5 ends this repetition at arafazla with no
                        ' hour and no column change. In columns 6 and 7 arafazla wraps back to
                        ' column 1 and retries.
                        If Convert.ToString(.Rows(0).Cells(Fazla).Value) = "Cmt" Or Convert.ToString(.Rows(0).Cells(Fazla).Value) = "Paz" Then
                            GoTo arafazla
                        End If
                        ' Codes YT, AT and ŞT use up this repetition at SütunBaşaDön without adding an
                        ' hour. The column does not advance, so the next repetition tests the same
                        ' day again.
                        If Convert.ToString(.Rows(2).Cells(Fazla).Value) = "YT" Or Convert.ToString(.Rows(2).Cells(Fazla).Value) = "AT" Or Convert.ToString(.Rows(2).Cells(Fazla).Value) = "ŞT" Then
                            GoTo SütunBaşaDön
                        Else
                            If Convert.ToString(.Rows(2).Cells(Fazla).Value) = "İİ" Then
                                If EDödeme_iiödeme = "HAYIR" Then
                                    ' The loop's Next also advances c, so an unpaid İİ day uses up
                                    ' two repetitions; if c passes Rtekrar the loop ends.
                                    c = c + 1
                                    GoTo arafazla
                                Else
                                    ' When both options are "ok", the ii110 block runs last and
                                    ' its row wins.
                                    If ptjModul.iiGündüz = "ok" Then
                                        If pHESAPLAMA = "%25 FAZLA" Then
                                            Str000 = Str523
                                        Else
                                            Str000 = Str501
                                        End If
                                    End If
                                    If ptjModul.ii110 = "ok" Then
                                        If pHESAPLAMA = "%25 FAZLA" Then
                                            Str000 = Str525
                                        Else
                                            Str000 = Str503
                                        End If
                                    End If
                                End If
                            End If
                            ' With the YG option on, a YG day is treated like a weekend: no hour,
                            ' and the column only wraps if it is 6 or 7.
                            If Convert.ToString(.Rows(2).Cells(Fazla).Value) = "YG" And ptjModul.ygddh = "ok" Then
                                GoTo arafazla
                            End If
                        End If
                        ' Days coded RT or X, or whose hour cell in row str500 is one of the
                        ' listed letters or empty, are not paid directly; every other day goes
                        ' straight to SaatEkle.
                        If Convert.ToString(.Rows(2).Cells(Fazla).Value) = "RT" Or Convert.ToString(.Rows(2).Cells(Fazla).Value) = "X" Or
                            Convert.ToString(.Rows(str500).Cells(Fazla).Value) = "R" Or
                            Convert.ToString(.Rows(str500).Cells(Fazla).Value) = "O" Or
                            Convert.ToString(.Rows(str500).Cells(Fazla).Value) = "Ü" Or
                            Convert.ToString(.Rows(str500).Cells(Fazla).Value) = "İ" Or
                            Convert.ToString(.Rows(str500).Cells(Fazla).Value) = "S" Or
                            Convert.ToString(.Rows(str500).Cells(Fazla).Value) = "D" Or
                            Convert.ToString(.Rows(str500).Cells(Fazla).Value) = "" Then
                            If Convert.ToString(.Rows(2).Cells(Fazla).Value) = "RT" Then
                                If Convert.ToString(.Rows(str500).Cells(Fazla).Value) <> "" Then
                                    ' The first five characters of row 1 are compared as
                                    ' day.month. An RT day on one of the five listed dates is paid
                                    ' or skipped by its own flag. An RT day on any other date
                                    ' falls through to the column advance below.
                                    If Mid(.Rows(1).Cells(Fazla).Value, 1, 5) = "29.10" Then
                                        If EDödeme_29ekim = "HAYIR" Then
                                            GoTo arafazla
                                        Else
                                            GoTo SaatEkle
                                        End If
                                    ElseIf Mid(.Rows(1).Cells(Fazla).Value, 1, 5) = "23.04" Then
                                        If EDödeme_23nisan = "HAYIR" Then
                                            GoTo arafazla
                                        Else
                                            GoTo SaatEkle
                                        End If
                                    ElseIf Mid(.Rows(1).Cells(Fazla).Value, 1, 5) = "19.05" Then
                                        If EDödeme_19mayıs = "HAYIR" Then
                                            GoTo arafazla
                                        Else
                                            GoTo SaatEkle
                                        End If
                                    ElseIf Mid(.Rows(1).Cells(Fazla).Value, 1, 5) = "01.01" Then
                                        If EDödeme_1ocak = "HAYIR" Then
                                            GoTo arafazla
                                        Else
                                            GoTo SaatEkle
                                        End If
                                    ElseIf Mid(.Rows(1).Cells(Fazla).Value, 1, 5) = "01.05" Then
                                        If EDödeme_1mayıs = "HAYIR" Then
                                            GoTo arafazla
                                        Else
                                            GoTo SaatEkle
                                        End If
                                    End If
                                End If
                            End If
                            ' Rtekrar is never changed in this routine, so this test always holds.
                            ' Column 7 has no branch and falls into arafazla, which wraps it to
                            ' column 1.
                            If Rtekrar > 0 Then
                                If Fazla = 1 Then
                                    Fazla = 5
                                    GoTo Tekrar
                                ElseIf Fazla = 5 Then
                                    Fazla = 3
                                    GoTo Tekrar
                                ElseIf Fazla = 3 Then
                                    Fazla = 2
                                    GoTo Tekrar
                                ElseIf Fazla = 2 Then
                                    Fazla = 4
                                    GoTo Tekrar
                                ElseIf Fazla = 4 Then
                                    Fazla = 6
                                    GoTo Tekrar
                                ElseIf Fazla = 6 Then
                                    Fazla = 7
                                    GoTo Tekrar
                                End If
                            Else
                                Exit For
                            End If
                        Else
                            GoTo SaatEkle
                        End If
arafazla:
                        ' Only columns 6 and 7 wrap here and retry. A lower column ends the
                        ' repetition through atla, so the next repetition tests the same column
                        ' again.
                        If Fazla >= 6 Then
                            Fazla = 1
                            GoTo Tekrar
                        End If
                        GoTo atla
SaatEkle:
                        ' Reached directly only from paying branches, which have already passed
                        ' the weekend test at the top; a weekend here still ends the repetition
                        ' without an hour.
                        If Convert.ToString(.Rows(0).Cells(Fazla).Value) = "Cmt" Or Convert.ToString(.Rows(0).Cells(Fazla).Value) = "Paz" Then
                            GoTo SütunBaşaDön
                        Else
                            ' Both branches add one hour to the target row and move to the next
                            ' column in visit order. Neither branch wraps from 7; SütunBaşaDön does
                            ' that.
                            If Val(.Rows(Str000).Cells(Fazla).Value) < 2 Then
                                .Rows(Str000).Cells(Fazla).Value = Val(.Rows(Str000).Cells(Fazla).Value) + 1
                                If Fazla = 1 Then
                                    Fazla = 5
                                ElseIf Fazla = 5 Then
                                    Fazla = 3
                                ElseIf Fazla = 3 Then
                                    Fazla = 2
                                ElseIf Fazla = 2 Then
                                    Fazla = 4
                                ElseIf Fazla = 4 Then
                                    Fazla = 6
                                ElseIf Fazla = 6 Then
                                    Fazla = 7
                                Else
                                End If
                            ElseIf Val(.Rows(Str000).Cells(Fazla).Value) >= 2 Then
                                .Rows(Str000).Cells(Fazla).Value = Val(.Rows(Str000).Cells(Fazla).Value) + 1
                                If Fazla = 1 Then
                                    Fazla = 5
                                ElseIf Fazla = 5 Then
                                    Fazla = 3
                                ElseIf Fazla = 3 Then
                                    Fazla = 2
                                ElseIf Fazla = 2 Then
                                    Fazla = 4
                                ElseIf Fazla = 4 Then
                                    Fazla = 6
                                ElseIf Fazla = 6 Then
                                    Fazla = 7
                                Else
                                End If
                            Else
                                If Fazla = 1 Then
                                    Fazla = 5
                                    GoTo Tekrar
                                ElseIf Fazla = 5 Then
                                    Fazla = 3
                                    GoTo Tekrar
                                ElseIf Fazla = 3 Then
                                    Fazla = 2
                                    GoTo Tekrar
                                ElseIf Fazla = 2 Then
                                    Fazla = 4
                                    GoTo Tekrar
                                ElseIf Fazla = 4 Then
                                    Fazla = 6
                                    GoTo Tekrar
                                ElseIf Fazla = 6 Then
                                    Fazla = 7
                                    GoTo Tekrar
                                ElseIf Fazla = 7 Then
                                    Fazla = 1
                                    GoTo Tekrar
                                End If
                            End If
                        End If
SütunBaşaDön:
                        ' The advance from column 4 gives 6, which is reset here, so hours placed
                        ' in order land on 1, 5, 3, 2, 4 and then 1 again. For example, Rtekrar 3
                        ' with plain weekdays fills columns 1, 5 and 3.
                        If Fazla >= 6 Then
                            Fazla = 1
                        End If
atla:
                    Next
            End Select
        End With
    End Sub
    ''' <summary>
    ''' Walks the columns left to right, adding up each weekday's lesson hours and placing one
    ''' preparation hour whenever the running sum reaches ten, until the earned hours are used up.
    ''' </summary>
    Public Sub HesaplaDersDışıHazırlık2()
        With GridHesaplama
            Call StrYaz()
            If pHESAPLAMA = "%25 FAZLA" Then
                Str000 = Str529
            Else
                Str000 = Str506
            End If
            Call DDHPtoplamlar()
            PKod = .Rows(Str000).Cells(0).Value
            Call EkdersTürüHesaplamaDurumu()
            If EDödeme_ödemeyap = "HAYIR" Then Exit Sub
            ' F already bounds the loop; t only adds a cap at 99 columns.
            Dim t As Integer = 1
            If pRehberlik = "VAR" Then
                If pFiiliRehberlik = "ok" Then
                    If RehGünüRaporlu = True Then
                    Else
                        DDHPtoplamı = DDHPtoplamı + 1
                    End If
                End If
            End If
            Dim Rtekrar As Integer = 0
            If DDHPtoplamı < 10 Then
                Rtekrar = 0
            ElseIf DDHPtoplamı < 20 Then
                Rtekrar = 1
            ElseIf DDHPtoplamı < 30 Then
                Rtekrar = 2
            ElseIf DDHPtoplamı >= 30 Then
                Rtekrar = 3
            End If
            Select Case Rtekrar
                Case Is > 0
                    ' Running sum of lesson hours; each placed hour takes ten off it, so any
                    ' remainder carries over to later columns.
                    Dim BirikenDersSaati As Integer = 0
                    For F As Integer = 1 To .ColumnCount - 1
                        t += 1
                        If t > 100 Then
                            Exit For
                        End If
                        Call StrYaz()
                        If pHESAPLAMA = "%25 FAZLA" Then
                            Str000 = Str529
                        Else
                            Str000 = Str506
                        End If
                        ' Weekends and YT, AT, ŞT days add nothing to the sum and receive no hour.
                        If Convert.ToString(.Rows(0).Cells(F).Value) = "Cmt" Or Convert.ToString(.Rows(0).Cells(F).Value) = "Paz" Then
                            GoTo atla
                        End If
                        If Convert.ToString(.Rows(2).Cells(F).Value) = "YT" Or Convert.ToString(.Rows(2).Cells(F).Value) = "AT" Or Convert.ToString(.Rows(2).Cells(F).Value) = "ŞT" Then
                            GoTo atla
                        Else
                            ' No YG check here, unlike the first routine; İİ days only redirect
                            ' the target row or are skipped.
                            If Convert.ToString(.Rows(2).Cells(F).Value) = "İİ" Then
                                If EDödeme_iiödeme = "HAYIR" Then
                                    GoTo atla
                                Else
                                    If ptjModul.iiGündüz = "ok" Then
                                        If pHESAPLAMA = "%25 FAZLA" Then
                                            Str000 = Str523
                                        Else
                                            Str000 = Str501
                                        End If
                                    End If
                                    If ptjModul.ii110 = "ok" Then
                                        If pHESAPLAMA = "%25 FAZLA" Then
                                            Str000 = Str525
                                        Else
                                            Str000 = Str503
                                        End If
                                    End If
                                End If
                            End If
                        End If
                        ' Days that match this test add nothing to the sum. An RT day on a listed
                        ' date whose flag allows payment jumps to GünüTopla and counts normally.
                        If Convert.ToString(.Rows(2).Cells(F).Value) = "RT" Or Convert.ToString(.Rows(2).Cells(F).Value) = "X" Or
                            Convert.ToString(.Rows(str500).Cells(F).Value) = "R" Or
                            Convert.ToString(.Rows(str500).Cells(F).Value) = "O" Or
                            Convert.ToString(.Rows(str500).Cells(F).Value) = "Ü" Or
                            Convert.ToString(.Rows(str500).Cells(F).Value) = "İ" Or
                            Convert.ToString(.Rows(str500).Cells(F).Value) = "S" Or
                            Convert.ToString(.Rows(str500).Cells(F).Value) = "D" Or
                            Convert.ToString(.Rows(str500).Cells(F).Value) = "" Then
                            If Convert.ToString(.Rows(2).Cells(F).Value) = "RT" Then
                                If Convert.ToString(.Rows(str500).Cells(F).Value) <> "" Then
                                    If Mid(.Rows(1).Cells(F).Value, 1, 5) = "29.10" Then
                                        If EDödeme_29ekim = "HAYIR" Then
                                            GoTo atla
                                        Else
                                            GoTo GünüTopla
                                        End If
                                    ElseIf Mid(.Rows(1).Cells(F).Value, 1, 5) = "23.04" Then
                                        If EDödeme_23nisan = "HAYIR" Then
                                            GoTo atla
                                        Else
                                            GoTo GünüTopla
                                        End If
                                    ElseIf Mid(.Rows(1).Cells(F).Value, 1, 5) = "19.05" Then
                                        If EDödeme_19mayıs = "HAYIR" Then
                                            GoTo atla
                                        Else
                                            GoTo GünüTopla
                                        End If
                                    ElseIf Mid(.Rows(1).Cells(F).Value, 1, 5) = "01.01" Then
                                        If EDödeme_1ocak = "HAYIR" Then
                                            GoTo atla
                                        Else
                                            GoTo GünüTopla
                                        End If
                                    ElseIf Mid(.Rows(1).Cells(F).Value, 1, 5) = "01.05" Then
                                        If EDödeme_1mayıs = "HAYIR" Then
                                            GoTo atla
                                        Else
                                            GoTo GünüTopla
                                        End If
                                    End If
                                End If
                            End If
                            ' Column 5 still receives an hour while hours remain, even on a
                            ' non-counting day, and this uses up one of them.
                            If F = 5 And Rtekrar > 0 Then
                                GoTo SaatEkle
                            Else
                                GoTo atla
                            End If
                        End If
GünüTopla:
                        ' Unmatched days fall through to here with the same weekend test, then add
                        ' their row str500 value through Val, so non-numeric text counts as 0.
                        If Convert.ToString(.Rows(0).Cells(F).Value) = "Cmt" Or Convert.ToString(.Rows(0).Cells(F).Value) = "Paz" Then
                            GoTo atla
                        Else
                            ' Example with Rtekrar 2 and hours 4, 3 and 5 on columns 1 to 3: the
                            ' sum is 4, then 7, then 12. Column 3 gets an hour, Rtekrar drops to 1
                            ' and the sum to 2.
                            BirikenDersSaati += Val(.Rows(str500).Cells(F).Value)
                            If BirikenDersSaati < 10 Then
                                GoTo araliste
                            End If
                        End If
SaatEkle:
                        ' One hour is placed on this column's target row, one repetition is used
                        ' up, and ten hours are taken from the sum. Reaching zero ends the walk.
                        .Rows(Str000).Cells(F).Value = Val(.Rows(Str000).Cells(F).Value) + 1
                        Rtekrar = Rtekrar - 1
                        BirikenDersSaati = BirikenDersSaati - 10
                        If Rtekrar <= 0 Then
                            Exit For
                        End If
araliste:
                        ' Column 5 gets an extra hour here whenever repetitions remain, without
                        ' reducing Rtekrar; after SaatEkle on column 5 this adds a second hour
                        ' there.
                        If F = 5 And Rtekrar > 0 Then
                            .Rows(Str000).Cells(F).Value = Val(.Rows(Str000).Cells(F).Value) + 1
                        End If
atla:
                    Next
            End Select
        End With
    End Sub
    ''--------------------------------------------------------DDHPtoplamlar
    Public Sub DDHPtoplamlar()
        ' Grid row 3 always counts toward the total. Each later row counts only if its code's
        ' record marks ddhp_dahilmi as EVET.
        DDHPtoplamı = 0
        With GridHesaplama
            For F As Integer = 1 To .ColumnCount - 1
                ' Val turns empty or non-numeric cells into 0, so blank days add nothing.
                DDHPtoplamı = DDHPtoplamı + Val(.Rows(3).Cells(F).Value)
            Next
            For I As Integer = 4 To .Rows.Count - 1
                ' Each row reloads the shared flags; after the loop, PKod and the flags belong to
                ' the last grid row, not to any row the caller cares about.
                PKod = .Rows(I).Cells(0).Value
                Call EkdersTürüHesaplamaDurumu()
                If EDödeme_ddhpdahil = "EVET" Then
                    For F As Integer = 1 To .ColumnCount - 1
                        DDHPtoplamı = DDHPtoplamı + Val(.Rows(I).Cells(F).Value)
                    Next
                End If
            Next
        End With
    End Sub
    Public Sub EkdersTürüHesaplamaDurumu()
        ' The flags are cleared first so that a code with no record leaves empty strings instead
        ' of the previous code's values.
        EDödeme_kbskodu = ""
        EDödeme_iiödeme = ""
        EDödeme_23nisan = ""
        EDödeme_19mayıs = ""
        EDödeme_29ekim = ""
        EDödeme_1ocak = ""
        EDödeme_1mayıs = ""
        EDödeme_ddhpdahil = ""
        EDödeme_ödemeyap = ""
        EDödeme_maasdahil = ""
        ' rs is a shared form field; it is opened and closed within this call and set to Nothing
        ' at the end.
        rs = New ADODB.Recordset
        Dim komut As New ADODB.Command
        komut.ActiveConnection = conn
        komut.CommandText = "Select * from ücrettürleri where tür_kodu=?" ' TABLO"
        ' The code is passed as a parameter rather than joined into the SQL text; appending ""
        ' turns Nothing into an empty string.
        komut.Parameters.Append(komut.CreateParameter("tur_kodu", ADODB.DataTypeEnum.adVarWChar, ADODB.ParameterDirectionEnum.adParamInput, 255, PKod & ""))
        rs.Open(komut, , ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic, -1)
        ' No matching record jumps straight to closing the recordset, leaving every flag empty.
        If rs.EOF Then
            GoTo atla
        End If
        rs.MoveFirst()
        ' If several rows share the code, each one overwrites the flags, so the last row read
        ' wins. Appending "" turns database nulls into empty strings.
        Do While Not rs.EOF
            EDödeme_kbskodu = rs.Fields("kbs_kodu").Value & ""
            EDödeme_iiödeme = rs.Fields("ii_ödeme").Value & ""
            EDödeme_23nisan = rs.Fields("23_nisan_ödeme").Value & ""
            EDödeme_19mayıs = rs.Fields("19_mayis_ödeme").Value & ""
            EDödeme_29ekim = rs.Fields("29_ekim_ödeme").Value & ""
            EDödeme_1ocak = rs.Fields("1_ocak_ödeme").Value & ""
            EDödeme_1mayıs = rs.Fields("1_mayıs_ödeme").Value & ""
            EDödeme_ddhpdahil = rs.Fields("ddhp_dahilmi").Value & ""
            EDödeme_ödemeyap = rs.Fields("ödeme_yap").Value & ""
            EDödeme_maasdahil = rs.Fields("maas_dahilmi").Value & ""
            rs.MoveNext()
        Loop
atla:
        rs.Close()
        rs = Nothing ' VERİ TABANI KAPATMA KOMUTU
    End Sub
    ''' <summary>
    ''' Loads the deductions stored for the current timesheet year, month and identity number into
    ''' the shared PtjKesinti and KESaçıklama arrays.
    ''' </summary>
    Public Sub EkdersKesintiAl()
        Dim komut As New ADODB.Command
        komut.ActiveConnection = conn
        komut.CommandText = "Select * from kesintiler where yıl=? and ayadı=? and tcno=?"
        ' All three filters are sent as wide-text parameters, so the year is compared as text.
        komut.Parameters.Append(komut.CreateParameter("yil", ADODB.DataTypeEnum.adVarWChar, ADODB.ParameterDirectionEnum.adParamInput, 255, PuantajYılı & ""))
        komut.Parameters.Append(komut.CreateParameter("ayadi", ADODB.DataTypeEnum.adVarWChar, ADODB.ParameterDirectionEnum.adParamInput, 255, PuantajAyı & ""))
        komut.Parameters.Append(komut.CreateParameter("tcno", ADODB.DataTypeEnum.adVarWChar, ADODB.ParameterDirectionEnum.adParamInput, 255, pTCNO & ""))
        rs0 = New ADODB.Recordset
        rs0.Open(komut, , ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic, -1)
        If rs0.EOF Then
            GoTo atla
        Else
            rs0.MoveFirst()
            Do While Not rs0.EOF
                ' Only deduction codes above 500 are stored. This method does not clear the
                ' arrays, so slots that no row writes keep whatever they held before.
                If Val(rs0.Fields("kod").Value & "") > 500 Then
                    ' The code minus 500 is the array index: code 503 fills slot 3 with the amount
                    ' and its description. Rows repeating a code overwrite earlier ones.
                    PtjKesinti(Val(rs0.Fields("kod").Value & "") - 500) = Val(rs0.Fields("kesinti").Value & "")
                    KESaçıklama(Val(rs0.Fields("kod").Value & "") - 500) = rs0.Fields("AÇIKLAMA").Value & ""
                End If
                rs0.MoveNext()
            Loop
        End If
atla:
        rs0.Close()
        rs0 = Nothing ' VERİ TABANI KAPATMA KOMUTU
    End Sub
End Class
