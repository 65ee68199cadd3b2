' Spreads support credits for paid staff over the day columns of GridHesaplama, and copies and
' totals grid rows for that work. AylıkHesaplaücretli copies row str500 into row Str501, passing
' over columns whose codes mark them as excluded. DDHPtoplamlarÜcretli sums the grid into the
' NORMAL and DYK totals. Each Destek method calls it, divides its total plus a carried leftover by
' ücDestek to get a credit count, and writes those credits one at a time into row Str540 or
' Str539. The leftovers ÜcretliArtıkNOR and ÜcretliArtıkDYK persist between calls, so how many
' times the methods run changes the credits given.
Partial Public Class Frm11PuantajHesapla
    Inherits System.Windows.Forms.Form

#Region "AYLIK Hesaplamaları"
    ''' <summary>
    ''' Walks columns 1 to ColumnCount-1, so column 0 is never copied. A column is passed over when
    ''' row 2 holds YT, AT, ŞT, RT, SD or X, or row str500 holds R, O, Ü, İ, S, D or nothing; any
    ''' other value in row str500 is copied as is into row Str501. Convert.ToString turns a null
    ''' cell into an empty string, so empty cells are passed over rather than copied.
    ''' </summary>
    Public Sub AylıkHesaplaücretli()
        With GridHesaplama
            For Col As Integer = 1 To .ColumnCount - 1
                If Convert.ToString(.Rows(2).Cells(Col).Value) = "YT" Or Convert.ToString(.Rows(2).Cells(Col).Value) = "AT" Or
                    Convert.ToString(.Rows(2).Cells(Col).Value) = "ŞT" Or Convert.ToString(.Rows(2).Cells(Col).Value) = "RT" Or
                    Convert.ToString(.Rows(2).Cells(Col).Value) = "SD" Or Convert.ToString(.Rows(2).Cells(Col).Value) = "X" Or
                    Convert.ToString(.Rows(str500).Cells(Col).Value) = "R" Or
                    Convert.ToString(.Rows(str500).Cells(Col).Value) = "O" Or
                    Convert.ToString(.Rows(str500).Cells(Col).Value) = "Ü" Or
                    Convert.ToString(.Rows(str500).Cells(Col).Value) = "İ" Or
                    Convert.ToString(.Rows(str500).Cells(Col).Value) = "S" Or
                    Convert.ToString(.Rows(str500).Cells(Col).Value) = "D" Or
                    Convert.ToString(.Rows(str500).Cells(Col).Value) = "" Then
                Else
                    .Rows(Str501).Cells(Col).Value = .Rows(str500).Cells(Col).Value
                End If
            Next
        End With
    End Sub
#End Region

    ''' <summary>
    ''' Both totals are reset first, so repeated calls don't add up. NORMAL sums row 4 and DYK sums
    ''' rows 17 and 18 over columns 1 to ColumnCount-1. Val reads only a leading number, so a cell
    ''' that does not start with one adds 0: row 4 holding 2, 3 and "x" gives a NORMAL total of 5.
    ''' </summary>
    Public Sub DDHPtoplamlarÜcretli()
        DDHPtoplamıNORMAL = 0
        DDHPtoplamıDYK = 0
        With GridHesaplama
            For i As Integer = 1 To .ColumnCount - 1
                DDHPtoplamıNORMAL = DDHPtoplamıNORMAL + Val(.Rows(4).Cells(i).Value)
                DDHPtoplamıDYK = DDHPtoplamıDYK + Val(.Rows(17).Cells(i).Value) + Val(.Rows(18).Cells(i).Value)
            Next
        End With
    End Sub
    ''' <summary>
    ''' Adds the NORMAL credits one at a time to row Str540, visiting day columns in the cycle 1, 5,
    ''' 3, 2, 4 and back to 1. Columns 6 and 7 are reached only when column 4 is passed over. A
    ''' column passed over by its codes jumps back to Tekrar and costs no credit.
    ''' </summary>
    Public Sub HesaplaÜcretliEgitimÖgretimeDestekNORMAL()
        With Me.GridHesaplama
            StrYaz()
            ' Str000 selects the row that receives the credits; the DYK method uses Str539
            ' instead.
            Str000 = Str540
            DDHPtoplamlarÜcretli()
            PKod = .Rows(Str000).Cells(0).Value
            ' sutun_sıra counts every pass through Tekrar, including retries that use no credit,
            ' so it bounds the loop even when every column is passed over.
            Dim sutun_sıra As Integer = 1
            Dim sayaç As Integer = 0
            ' ücDestek must not be zero. The carried leftover joins the total.
            ' Example with ücDestek 5: a total of 12 plus 3 carried gives 15, so 3 credits and 0
            ' left. A total of 10 plus 3 carried gives 2 credits and 3 left.
            sayaç = Int((DDHPtoplamıNORMAL + ÜcretliArtıkNOR) / Int(ücDestek))
            ÜcretliArtıkNOR = (DDHPtoplamıNORMAL + ÜcretliArtıkNOR) Mod ücDestek
            ' The leftover has already been stored, so a total below ücDestek is carried into the
            ' next call instead of being lost.
            If sayaç <= 0 Then Exit Sub

            Dim GünSütunu As Integer = 1
            ' With Esitücret "no" the first credit goes to column 5 instead of column 1; later
            ' credits follow the same cycle.
            If Esitücret = "no" Then GünSütunu = 5
            For kredi = 1 To sayaç
' Jumping back here moves to another column without advancing kredi, while reaching Next uses up
' one credit.
Tekrar:
                sutun_sıra = sutun_sıra + 1
                ' Starting from 1, the counter passes 100 on the hundredth pass, which ends the
                ' loop even if credits remain.
                If sutun_sıra > 100 Then
                    Exit For
                End If
                StrYaz()
                ' A column labelled Cmt or Paz in row 0 gets nothing. Unless it is column 6 or 7,
                ' control reaches Next at the same column, so that credit is used without being
                ' written.
                If Convert.ToString(.Rows(0).Cells(GünSütunu).Value) = "Cmt" Or
    Convert.ToString(.Rows(0).Cells(GünSütunu).Value) = "Paz" Then
                ElseIf Convert.ToString(.Rows(2).Cells(GünSütunu).Value) = "RT" Or
                    Convert.ToString(.Rows(2).Cells(GünSütunu).Value) = "X" Or
                   Convert.ToString(.Rows(str500).Cells(GünSütunu).Value) = "R" Or
    Convert.ToString(.Rows(str500).Cells(GünSütunu).Value) = "O" Or
    Convert.ToString(.Rows(str500).Cells(GünSütunu).Value) = "Ü" Or
    Convert.ToString(.Rows(str500).Cells(GünSütunu).Value) = "İ" Or
    Convert.ToString(.Rows(str500).Cells(GünSütunu).Value) = "S" Or
    Convert.ToString(.Rows(str500).Cells(GünSütunu).Value) = "D" Or
    Convert.ToString(.Rows(str500).Cells(GünSütunu).Value) = "" Then
                    ' sayaç is above zero here because zero returned earlier, so the column cycle
                    ' runs. Column 7 matches no branch and falls to the reset at the end of the
                    ' pass.
                    If sayaç <= 0 Then
                        Exit For
                    ElseIf GünSütunu = 1 Then
                        GünSütunu = 5
                        GoTo Tekrar
                    ElseIf GünSütunu = 5 Then
                        GünSütunu = 3
                        GoTo Tekrar
                    ElseIf GünSütunu = 3 Then
                        GünSütunu = 2
                        GoTo Tekrar
                    ElseIf GünSütunu = 2 Then
                        GünSütunu = 4
                        GoTo Tekrar
                    ElseIf GünSütunu = 4 Then
                        GünSütunu = 6
                        GoTo Tekrar
                    ElseIf GünSütunu = 6 Then
                        GünSütunu = 7
                        GoTo Tekrar
                    End If
                Else
                    ' Val returns a number, and the tests below for under 2 and for 2 or more
                    ' together cover every number. So each usable column gets exactly one more
                    ' credit whatever it already holds.
                    If Convert.ToString(.Rows(0).Cells(GünSütunu).Value) = "Cmt" Or
    Convert.ToString(.Rows(0).Cells(GünSütunu).Value) = "Paz" Then
                    ElseIf Val(.Rows(Str000).Cells(GünSütunu).Value) < 2 Then
                        ' Example: a cell holding 1 at column 1 becomes 2, and the next credit
                        ' goes to column 5.
                        .Rows(Str000).Cells(GünSütunu).Value = Val(.Rows(Str000).Cells(GünSütunu).Value) + 1
                        'Aynı işlemleri yapan kod satırlarının teker teker yazılmasına tercih ettik.
                        If GünSütunu = 1 Then
                            GünSütunu = 5
                        ElseIf GünSütunu = 5 Then
                            GünSütunu = 3
                        ElseIf GünSütunu = 3 Then
                            GünSütunu = 2
                        ElseIf GünSütunu = 2 Then
                            GünSütunu = 4
                        ElseIf GünSütunu = 4 Then
                            GünSütunu = 6
                        ElseIf GünSütunu = 6 Then
                            GünSütunu = 7
                        End If
                    ElseIf Val(.Rows(Str000).Cells(GünSütunu).Value) >= 2 Then
                        .Rows(Str000).Cells(GünSütunu).Value = Val(.Rows(Str000).Cells(GünSütunu).Value) + 1
                        'Aynı işlemleri yapan kod satırlarının teker teker yazılmasına tercih ettik.
                        If GünSütunu = 1 Then
                            GünSütunu = 5
                        ElseIf GünSütunu = 5 Then
                            GünSütunu = 3
                        ElseIf GünSütunu = 3 Then
                            GünSütunu = 2
                        ElseIf GünSütunu = 2 Then
                            GünSütunu = 4
                        ElseIf GünSütunu = 4 Then
                            GünSütunu = 6
                        ElseIf GünSütunu = 6 Then
                            GünSütunu = 7
                        End If
                    Else
                        If GünSütunu = 1 Then
                            GünSütunu = 5
                            GoTo Tekrar
                        ElseIf GünSütunu = 5 Then
                            GünSütunu = 3
                            GoTo Tekrar
                        ElseIf GünSütunu = 3 Then
                            GünSütunu = 2
                            GoTo Tekrar
                        ElseIf GünSütunu = 2 Then
                            GünSütunu = 4
                            GoTo Tekrar
                        ElseIf GünSütunu = 4 Then
                            GünSütunu = 6
                            GoTo Tekrar
                        ElseIf GünSütunu = 6 Then
                            GünSütunu = 7
                            GoTo Tekrar
                        ElseIf GünSütunu = 7 Then
                            GünSütunu = 1
                            GoTo Tekrar
                        End If
                    End If
                    ' After a credit lands on column 4 the next column would be 6, and this reset
                    ' sends the next credit to column 1. Example: seven credits on usable days
                    ' land on columns 1, 5, 3, 2, 4, 1, 5, so columns 1 and 5 each get two.
                    If GünSütunu >= 6 Then
                        GünSütunu = 1
                    End If
                End If
                ' This branch is reached with 6 or 7 only after a passed-over or weekend column.
                ' It retries from column 1 without using a credit.
                If GünSütunu >= 6 Then
                    GünSütunu = 1
                    GoTo Tekrar
                End If
            Next
        End With
    End Sub
    ''' <summary>
    ''' Places credits the same way as the NORMAL method, but from the DYK total of rows 17 and 18.
    ''' It uses its own leftover, ÜcretliArtıkDYK, and target row Str539, so the two kinds never
    ''' share a remainder.
    ''' </summary>
    Public Sub HesaplaÜcretliEgitimÖgretimeDestekDYK()
        With Me.GridHesaplama
            StrYaz()
            Str000 = Str539
            DDHPtoplamlarÜcretli()
            PKod = .Rows(Str000).Cells(0).Value
            Dim sutun_sıra As Integer = 1
            Dim sayaç As Integer = 0
            ' ücDestek must not be zero. The carried DYK leftover joins the total.
            sayaç = Int((DDHPtoplamıDYK + ÜcretliArtıkDYK) / Int(ücDestek))
            ÜcretliArtıkDYK = (DDHPtoplamıDYK + ÜcretliArtıkDYK) Mod ücDestek
            ' As with NORMAL, a total below ücDestek stays in ÜcretliArtıkDYK for the next call.
            If sayaç <= 0 Then Exit Sub

            Dim GünSütunu As Integer = 1
            If Esitücret = "no" Then GünSütunu = 5
            ' The column cycle, the pass cap and the rules for passing over columns match the
            ' NORMAL method line for line. A change to one leaves the two out of step unless it is
            ' made to both.
            For kredi = 1 To sayaç
Tekrar:
                sutun_sıra = sutun_sıra + 1
                If sutun_sıra > 100 Then
                    Exit For
                End If
                StrYaz()
                If Convert.ToString(.Rows(0).Cells(GünSütunu).Value) = "Cmt" Or
    Convert.ToString(.Rows(0).Cells(GünSütunu).Value) = "Paz" Then
                ElseIf Convert.ToString(.Rows(2).Cells(GünSütunu).Value) = "RT" Or
                    Convert.ToString(.Rows(2).Cells(GünSütunu).Value) = "X" Or
                Convert.ToString(.Rows(str500).Cells(GünSütunu).Value) = "R" Or
    Convert.ToString(.Rows(str500).Cells(GünSütunu).Value) = "O" Or
    Convert.ToString(.Rows(str500).Cells(GünSütunu).Value) = "Ü" Or
    Convert.ToString(.Rows(str500).Cells(GünSütunu).Value) = "İ" Or
    Convert.ToString(.Rows(str500).Cells(GünSütunu).Value) = "S" Or
    Convert.ToString(.Rows(str500).Cells(GünSütunu).Value) = "D" Or
    Convert.ToString(.Rows(str500).Cells(GünSütunu).Value) = "" Then
                    If sayaç <= 0 Then
                        Exit For
                    ElseIf GünSütunu = 1 Then
                        GünSütunu = 5
                        GoTo Tekrar
                    ElseIf GünSütunu = 5 Then
                        GünSütunu = 3
                        GoTo Tekrar
                    ElseIf GünSütunu = 3 Then
                        GünSütunu = 2
                        GoTo Tekrar
                    ElseIf GünSütunu = 2 Then
                        GünSütunu = 4
                        GoTo Tekrar
                    ElseIf GünSütunu = 4 Then
                        GünSütunu = 6
                        GoTo Tekrar
                    ElseIf GünSütunu = 6 Then
                        GünSütunu = 7
                        GoTo Tekrar
                    End If
                Else
                    If Convert.ToString(.Rows(0).Cells(GünSütunu).Value) = "Cmt" Or
    Convert.ToString(.Rows(0).Cells(GünSütunu).Value) = "Paz" Then
                    ElseIf Val(.Rows(Str000).Cells(GünSütunu).Value) < 2 Then
                        ' Example: a cell holding 0 at column 5 becomes 1, and the next credit
                        ' goes to column 3.
                        .Rows(Str000).Cells(GünSütunu).Value = Val(.Rows(Str000).Cells(GünSütunu).Value) + 1
                        'Aynı işlemleri yapan kod satırlarının teker teker yazılmasına tercih ettik.
                        If GünSütunu = 1 Then
                            GünSütunu = 5
                        ElseIf GünSütunu = 5 Then
                            GünSütunu = 3
                        ElseIf GünSütunu = 3 Then
                            GünSütunu = 2
                        ElseIf GünSütunu = 2 Then
                            GünSütunu = 4
                        ElseIf GünSütunu = 4 Then
                            GünSütunu = 6
                        ElseIf GünSütunu = 6 Then
                            GünSütunu = 7
                        End If
                    ElseIf Val(.Rows(Str000).Cells(GünSütunu).Value) >= 2 Then
                        .Rows(Str000).Cells(GünSütunu).Value = Val(.Rows(Str000).Cells(GünSütunu).Value) + 1
                        'Aynı işlemleri yapan kod satırlarının teker teker yazılmasına tercih ettik.
                        If GünSütunu = 1 Then
                            GünSütunu = 5
                        ElseIf GünSütunu = 5 Then
                            GünSütunu = 3
                        ElseIf GünSütunu = 3 Then
                            GünSütunu = 2
                        ElseIf GünSütunu = 2 Then
                            GünSütunu = 4
                        ElseIf GünSütunu = 4 Then
                            GünSütunu = 6
                        ElseIf GünSütunu = 6 Then
                            GünSütunu = 7
                        End If
                    Else
                        If GünSütunu = 1 Then
                            GünSütunu = 5
                            GoTo Tekrar
                        ElseIf GünSütunu = 5 Then
                            GünSütunu = 3
                            GoTo Tekrar
                        ElseIf GünSütunu = 3 Then
                            GünSütunu = 2
                            GoTo Tekrar
                        ElseIf GünSütunu = 2 Then
                            GünSütunu = 4
                            GoTo Tekrar
                        ElseIf GünSütunu = 4 Then
                            GünSütunu = 6
                            GoTo Tekrar
                        ElseIf GünSütunu = 6 Then
                            GünSütunu = 7
                            GoTo Tekrar
                        ElseIf GünSütunu = 7 Then
                            GünSütunu = 1
                            GoTo Tekrar
                        End If
                    End If
                    ' After column 4 this sends the next credit to column 1, so columns 6 and 7
                    ' are used only after column 4 is passed over.
                    If GünSütunu >= 6 Then
                        GünSütunu = 1
                    End If
                End If
                If GünSütunu >= 6 Then
                    GünSütunu = 1
                    GoTo Tekrar
                End If
            Next
        End With
    End Sub
End Class
