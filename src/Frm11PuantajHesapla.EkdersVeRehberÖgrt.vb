' Both procedures fill rows of GridHesaplama, where row 0 holds day names, row 1 dates, row 2 day
' status codes and row str500 the lessons of each day, with column 0 holding row codes and later
' columns the days. AylıkHesaplaEkders compares the month's str500 total with MKar: when short it
' moves hours into str500 from rows 3 onward, and when over it places the excess one hour at a
' time into row Str000 by a goto-driven walk over columns 1 to 7. AylıkHesaplaRehberÖgrt takes an
' hour count chosen by the duty codes of columns 1 to 5, splits it into five slots and adds each
' slot to its column in row Str000. Every payment check first sets PKod, then calls
' EkdersTürüHesaplamaDurumu and reads the EDödeme_ flags that call leaves behind, so PKod must be
' set before that call. Str000 is shared state that each procedure sets at its start and may
' switch along the way.
Partial Public Class Frm11PuantajHesapla
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' When the month's lesson total in row str500 is below MKar, hours are pulled into it from
    ''' other rows; when above, the difference becomes FazlaEkdersSür and is spread into row Str000.
    ''' A total exactly equal to MKar leaves FazlaEkdersSür at 0, so nothing is spread.
    ''' </summary>
    Sub AylıkHesaplaEkders()
        StrYaz()

        If pHESAPLAMA = "%25 FAZLA" Then Str000 = Str523 Else Str000 = Str501

        Dim EkdersSüresi, FazlaEkdersSür As Integer
        With GridHesaplama
            'TÜM SÜRE EKLENİP ÜCRET KARŞILIĞI DÜŞÜRÜLÜR
            EkdersSüresi = 0 : FazlaEkdersSür = 0
            ' Val turns empty cells and marker letters such as "R" into 0, so only numeric lesson
            ' counts add to the total.
            For S As Integer = 1 To .ColumnCount - 1
                EkdersSüresi = EkdersSüresi + Val(.Rows(str500).Cells(S).Value)
            Next
            If EkdersSüresi < MKar Then
                ' For these four roles the shortfall is left as it is; FazlaEkdersSür stays 0 and
                ' the spreading below does nothing.
                If pGRV = "OKUL MÜDÜRÜ" Or pGRV = "OKUL MÜDÜRÜ-2" Or
                   pGRV = "OKUL MÜDÜRÜ-3" Or pGRV = "MÜDÜR BAŞYARDIMCISI" Then

                Else
                    For sat As Integer = 1 To .ColumnCount - 1
                        'Hafta sonu ekdersleri YAP seçilmemişse Pazar gününe ders yaptırılmaz!
                        If ptjModul.HaftasonuEkders = "" AndAlso (Convert.ToString(.Rows(0).Cells(sat).Value) = "Cmt" Or Convert.ToString(.Rows(0).Cells(sat).Value) = "Paz") Then
                            Exit For
                        End If

                        ' FarkVar is the number of hours still missing. Example: MKar 15 and a
                        ' total of 12 give FarkVar 3.
                        Dim FarkVar As Integer = (MKar - EkdersSüresi)

                        For i As Integer = 3 To .Rows.Count - 1
                            PKod = .Rows(i).Cells(0).Value
                            ' EkdersTürüHesaplamaDurumu works from PKod, the code in the row's
                            ' first cell, so PKod must be set first; only rows whose
                            ' EDödeme_maasdahil comes back "EVET" give up hours.
                            EkdersTürüHesaplamaDurumu()
                            If EDödeme_maasdahil = "EVET" Then        'GÜNCELLEME 26 KASIM        
                                If Val(.Rows(i).Cells(sat).Value) > 0 Then
                                    ' With FarkVar 3 and a cell of 5, three hours move: the cell
                                    ' becomes 2, str500 grows by 3 and the total reaches 15. A
                                    ' cell of 2 moves whole instead: str500 grows by 2, the cell
                                    ' is emptied and FarkVar drops to 1.
                                    If Val(.Rows(i).Cells(sat).Value) > FarkVar Then
                                        EkdersSüresi = EkdersSüresi + FarkVar
                                        .Rows(i).Cells(sat).Value = Val(.Rows(i).Cells(sat).Value.ToString) - FarkVar
                                        .Rows(str500).Cells(sat).Value = Val(.Rows(str500).Cells(sat).Value.ToString) + FarkVar
                                    Else
                                        EkdersSüresi = EkdersSüresi + Val(.Rows(i).Cells(sat).Value.ToString)
                                        .Rows(str500).Cells(sat).Value = Val(.Rows(str500).Cells(sat).Value.ToString) + Val(.Rows(i).Cells(sat).Value.ToString)
                                        .Rows(i).Cells(sat).Value = ""
                                    End If
                                    FarkVar = MKar - EkdersSüresi
                                    If EkdersSüresi >= MKar Then
                                        ' Leaving both loops here keeps later rows and columns
                                        ' untouched; FazlaEkdersSür is still 0, so only the
                                        ' payment check runs below.
                                        GoTo SatirDon
                                    End If
                                End If
                            End If
                        Next
                    Next
                End If
            Else
                'EKDERS MİKTARI AY KARŞILIĞINDAN FAZLA İSE !!!!
                FazlaEkdersSür = EkdersSüresi - MKar
            End If
SatirDon:
            ' PKod is reset to "501" so the flags read below belong to that code rather than to
            ' the last row visited in the top-up loop.
            PKod = "501"
            EkdersTürüHesaplamaDurumu()
            If EDödeme_ödemeyap = "HAYIR" Then GoTo EkdersALINMA       'YÖNETİCİ ÖĞRETMEN YAPILIRKEN FAZLAEKDERS ÖDES
            If FazlaEkdersSür > 0 Then

                ' The caps apply only above 15. Example: pGRV "GENEL BİLGİ VE MESLEK DERSLERİ
                ' ÖĞRETMENİ" with 20 drops to 15; "ATÖLYE VE LABORATUVAR ÖĞRETMENİ" with 30 drops
                ' to 24, but with 20 keeps 20; other roles keep their full excess.
                If FazlaEkdersSür > 15 Then        'GÜNCELLEME 26 KASIM
                    If FazlaEkdersSür > 24 Then
                        If pGRV = "ATÖLYE VE LABORATUVAR ÖĞRETMENİ" Then FazlaEkdersSür = 24     'Atölye MAX 24 haftaly ekder olabilir.
                    End If
                    If pGRV = "GENEL BİLGİ VE MESLEK DERSLERİ ÖĞRETMENİ" Then FazlaEkdersSür = 15     'GBMD MAX 15 haftaly ekder olabilir.
                End If
                If FazlaEkdersSür > 0 Then
                    Dim Gun, Sut As Integer
                    Gun = 1
                    ' With Esitücret "no" the walk starts at column 7 and fills a column until
                    ' its excess equals its lessons before it steps back one column (7, 6, ... 1,
                    ' then 7 again). Otherwise it starts at column 1 and follows the rotations
                    ' below.
                    If ptjModul.Esitücret = "no" Then Gun = 7
                    Sut = 0

                    ' Each pass places at most one hour by adding 1 to a cell of row Str000 and
                    ' then picks the column for the next hour; a pass that does S += 1 uses up two
                    ' hours of the count while filling at most one cell.
                    For S As Integer = 1 To FazlaEkdersSür
                        Sut = 0
' GoTo GunTamamla retries the same hour S on another column without adding anything, while GoTo
' GunTamamla3 ends the hour. Only columns 1 to 7 are ever visited, so the excess lands in the
' grid's first seven day columns. Sut counts the tries of this hour: past 14 (7 columns, each with
' either row Str000 can hold) a column is tried again in a state already tried, so no column can
' take the hour and it ends as at the end of a pass.
GunTamamla:
                        Sut += 1
                        If Sut > 14 Then GoTo GunTamamla3
                        'Hafta sonu ekdersleri YAP seçilmemiş ise!!! Cmt veya Paz gün adı denk gelmişse bir sonraki güne EKLE!!
                        If ptjModul.HaftasonuEkders = "" Or ptjModul.HaftasonuEkders = "no" Then

                            ' When weekend lessons are not chosen, a Cmt or Paz column is skipped.
                            ' With Esitücret "no" the walk steps down one column, and stepping off
                            ' column 1 wraps to 7 and ends the hour unfilled; otherwise it follows
                            ' 1, 5, 3, 2, 4, going from 4 back to 1 ends the hour, and 7 and 6
                            ' lead into 5.
                            If .Rows(0).Cells(Gun).Value.ToString = "Cmt" Or .Rows(0).Cells(Gun).Value.ToString = "Paz" Then
                                If ptjModul.Esitücret = "no" Then
                                    If Gun = 7 Then Gun = 6 : GoTo GunTamamla
                                    If Gun = 6 Then Gun = 5 : GoTo GunTamamla
                                    If Gun = 5 Then Gun = 4 : GoTo GunTamamla
                                    If Gun = 4 Then Gun = 3 : GoTo GunTamamla
                                    If Gun = 3 Then Gun = 2 : GoTo GunTamamla
                                    If Gun = 2 Then Gun = 1 : GoTo GunTamamla
                                    If Gun = 1 Then Gun = 7 : GoTo GunTamamla3
                                Else
                                    If Gun = 1 Then Gun = 5 : GoTo GunTamamla
                                    If Gun = 5 Then Gun = 3 : GoTo GunTamamla
                                    If Gun = 3 Then Gun = 2 : GoTo GunTamamla
                                    If Gun = 2 Then Gun = 4 : GoTo GunTamamla
                                    If Gun = 4 Then Gun = 1 : GoTo GunTamamla3
                                    If Gun = 7 Then Gun = 6 : GoTo GunTamamla
                                    If Gun = 6 Then Gun = 5 : GoTo GunTamamla
                                End If
                            End If
                        End If

                        'Hafta içi Nöbet günüyse Nöbet gününe ekder ekle!!
                        If .Rows(2).Cells(Gun).Value.ToString = "YT" Or .Rows(2).Cells(Gun).Value.ToString = "AT" _
        Or .Rows(2).Cells(Gun).Value.ToString = "ŞT" Then
                            ' Duty days YT, AT and ŞT in row 2 never receive an hour. With
                            ' Esitücret "no" the step matches the weekend case; otherwise column 1
                            ' jumps to 7, the walk goes down from there, and leaving column 2 for
                            ' 1 ends the hour.
                            If ptjModul.Esitücret = "no" Then
                                If Gun = 7 Then Gun = 6 : GoTo GunTamamla
                                If Gun = 6 Then Gun = 5 : GoTo GunTamamla
                                If Gun = 5 Then Gun = 4 : GoTo GunTamamla
                                If Gun = 4 Then Gun = 3 : GoTo GunTamamla
                                If Gun = 3 Then Gun = 2 : GoTo GunTamamla
                                If Gun = 2 Then Gun = 1 : GoTo GunTamamla
                                If Gun = 1 Then Gun = 7 : GoTo GunTamamla3
                            Else
                                If Gun = 1 Then Gun = 7 : GoTo GunTamamla
                                If Gun = 7 Then Gun = 6 : GoTo GunTamamla
                                If Gun = 6 Then Gun = 5 : GoTo GunTamamla
                                If Gun = 5 Then Gun = 4 : GoTo GunTamamla
                                If Gun = 4 Then Gun = 3 : GoTo GunTamamla
                                If Gun = 3 Then Gun = 2 : GoTo GunTamamla
                                If Gun = 2 Then Gun = 1 : GoTo GunTamamla3
                            End If

                        End If

                        ' An İİ day with EDödeme_iiödeme "HAYIR" skips the ordinary checks and
                        ' goes straight to YazOna, with S raised by one so the loop counts an
                        ' extra hour.
                        If .Rows(2).Cells(Gun).Value.ToString = "İİ" And EDödeme_iiödeme = "HAYIR" Then S += 1 : GoTo YazOna

                        StrYaz()     'FazlaMesaiHesaplama için yap>ilan faaliyet veya yapılan dersteki varsa fazla mesai hesaplama kodları alınıyor!!
                        ' Str000 is set again for every hour, so the İİ switch below holds only
                        ' for the column being filled now.
                        If pHESAPLAMA = "%25 FAZLA" Then Str000 = Str523 Else Str000 = Str501
                        'Elbası toplantısı STRUEDERS fazla çalışma ödeme alınmıyorsa güncelleme yap,daha sonra Ü'yi düşür!
                        If .Rows(2).Cells(Gun).Value.ToString = "İİ" And ptjModul.ii110 = "ok" Then
                            If pHESAPLAMA = "%25 FAZLA" Then Str000 = Str525 Else Str000 = Str503
                        End If
                        ' A column whose row 2 is neither RT nor X and whose lesson cell is
                        ' non-empty and holds none of the listed letters goes straight to
                        ' GunTamamla2; marked or empty columns fall through to the holiday checks
                        ' and then to YazOna.
                        If Not (.Rows(2).Cells(Gun).Value.ToString = "RT" Or .Rows(2).Cells(Gun).Value.ToString = "X" Or
               .Rows(str500).Cells(Gun).Value.ToString = "R" Or .Rows(str500).Cells(Gun).Value.ToString = "O" Or
               .Rows(str500).Cells(Gun).Value.ToString = "Ü" Or .Rows(str500).Cells(Gun).Value.ToString = "İ" Or
               .Rows(str500).Cells(Gun).Value.ToString = "S" Or .Rows(str500).Cells(Gun).Value.ToString = "D" Or
               .Rows(str500).Cells(Gun).Value.ToString = "") Then GoTo GunTamamla2

                        If .Rows(2).Cells(Gun).Value.ToString = "RT" Then
                            'Resmi tatil de görevli ise 29.10 ,23nisan ,19mayıs, 1ocak ,1mayıs' tatiller ödeme yapılmıyorsa
                            If .Rows(str500).Cells(Gun).Value.ToString <> "" Then   'ödeme yap=HAYIR seçilmiş ve o günde görevli ise
                                ' Holidays are matched by comparing row 1 with day and month text
                                ' followed by PuantajYılı. An RT column with an empty lesson cell,
                                ' or with a date not among these five, reaches YazOna unchanged.
                                If .Rows(1).Cells(Gun).Value.ToString = "29.10." & ptjModul.PuantajYılı Then
                                    ' "HAYIR" sends the hour to YazOna with S raised by one; any
                                    ' other answer handles the column like an ordinary day in
                                    ' GunTamamla2.
                                    If EDödeme_29ekim = "HAYIR" Then S += 1 : GoTo YazOna Else GoTo GunTamamla2
                                ElseIf .Rows(1).Cells(Gun).Value.ToString = "23.04." & ptjModul.PuantajYılı Then
                                    If EDödeme_23nisan = "HAYIR" Then S += 1 : GoTo YazOna Else GoTo GunTamamla2
                                ElseIf .Rows(1).Cells(Gun).Value.ToString = "19.05." & ptjModul.PuantajYılı Then
                                    If EDödeme_19mayıs = "HAYIR" Then S += 1 : GoTo YazOna Else GoTo GunTamamla2
                                ElseIf .Rows(1).Cells(Gun).Value.ToString = "01.01." & ptjModul.PuantajYılı Then
                                    If EDödeme_1ocak = "HAYIR" Then S += 1 : GoTo YazOna Else GoTo GunTamamla2
                                ElseIf .Rows(1).Cells(Gun).Value.ToString = "01.05." & ptjModul.PuantajYılı Then
                                    If EDödeme_1mayıs = "HAYIR" Then S += 1 : GoTo YazOna Else GoTo GunTamamla2
                                End If
                            End If
                        End If
                        If FazlaEkdersSür <= 0 Then Exit For

YazOna:
                        If ptjModul.Esitücret = "no" Then
                            ' With Esitücret "no" a column is full once its Str000 count reaches
                            ' its lesson count. Example: lessons 3 with Str000 already 3 move the
                            ' walk to the column before it and retry; a Str000 cell of 2 takes the
                            ' hour and becomes 3.
                            If Val(.Rows(Str000).Cells(Gun).Value.ToString) >= Val(.Rows(str500).Cells(Gun).Value.ToString) Then
                                If Gun = 7 Then Gun = 6 : GoTo GunTamamla
                                If Gun = 6 Then Gun = 5 : GoTo GunTamamla
                                If Gun = 5 Then Gun = 4 : GoTo GunTamamla
                                If Gun = 4 Then Gun = 3 : GoTo GunTamamla
                                If Gun = 3 Then Gun = 2 : GoTo GunTamamla
                                If Gun = 2 Then Gun = 1 : GoTo GunTamamla
                                If Gun = 1 Then Gun = 7 : GoTo GunTamamla
                            End If
                            ' Gun is not changed after the add, so the next hour starts on this
                            ' same column until it is full.
                            .Rows(Str000).Cells(Gun).Value = Val(.Rows(Str000).Cells(Gun).Value.ToString) + 1
                        Else
                            'HAFTA SONU EKDERS YAP SEÇİLMİŞ İSE CMT-PAZ GÜNÜNDE BOŞLUK VARSA DOLDUR
                            'SON GÜNLER CMT.-PAZ. İSE AY BAŞI GÖRE EKDERS VER!!GÜNCELLEME 26 KASIM
                            If ptjModul.HaftasonuEkders = "ok" Then
                                ' With weekend lessons the rotation covers all seven columns in
                                ' the order 1, 7, 6, 5, 3, 2, 4. A column whose lesson cell is zero
                                ' or not numeric is passed over in the order 1, 7, 6, 5, 4, 3, 2.
                                If Val(.Rows(str500).Cells(Gun).Value.ToString) <= 0 Then
                                    If Gun = 1 Then Gun = 7 : GoTo GunTamamla
                                    If Gun = 7 Then Gun = 6 : GoTo GunTamamla
                                    If Gun = 6 Then Gun = 5 : GoTo GunTamamla
                                    If Gun = 5 Then Gun = 4 : GoTo GunTamamla
                                    If Gun = 4 Then Gun = 3 : GoTo GunTamamla
                                    If Gun = 3 Then Gun = 2 : GoTo GunTamamla
                                    If Gun = 2 Then Gun = 1 : GoTo GunTamamla
                                End If
                                ' Each added hour moves Gun on by the rotation, so consecutive
                                ' hours land on different columns instead of filling one.
                                .Rows(Str000).Cells(Gun).Value = Val(.Rows(Str000).Cells(Gun).Value.ToString) + 1
                                If Gun = 1 Then Gun = 7 : GoTo GunTamamla3
                                If Gun = 7 Then Gun = 6 : GoTo GunTamamla3
                                If Gun = 6 Then Gun = 5 : GoTo GunTamamla3
                                If Gun = 5 Then Gun = 3 : GoTo GunTamamla3
                                If Gun = 3 Then Gun = 2 : GoTo GunTamamla3
                                If Gun = 2 Then Gun = 4 : GoTo GunTamamla3
                                If Gun = 4 Then Gun = 1 : GoTo GunTamamla3
                            Else
                                ' Without weekend lessons both the skip and the advance follow 1,
                                ' 5, 3, 2, 4 and back to 1. Columns 6 and 7 have no skip step
                                ' here, so a zero lesson cell there still takes the hour.
                                If Val(.Rows(str500).Cells(Gun).Value.ToString) <= 0 Then
                                    If Gun = 1 Then Gun = 5 : GoTo GunTamamla
                                    If Gun = 5 Then Gun = 3 : GoTo GunTamamla
                                    If Gun = 3 Then Gun = 2 : GoTo GunTamamla
                                    If Gun = 2 Then Gun = 4 : GoTo GunTamamla
                                    If Gun = 4 Then Gun = 1 : GoTo GunTamamla
                                End If
                                .Rows(Str000).Cells(Gun).Value = Val(.Rows(Str000).Cells(Gun).Value.ToString) + 1
                                If Gun = 1 Then Gun = 5 : GoTo GunTamamla3
                                If Gun = 5 Then Gun = 3 : GoTo GunTamamla3
                                If Gun = 3 Then Gun = 2 : GoTo GunTamamla3
                                If Gun = 2 Then Gun = 4 : GoTo GunTamamla3
                                If Gun = 4 Then Gun = 1 : GoTo GunTamamla3
                            End If
                            ' Only columns 6 and 7 get here, since every other column has already
                            ' jumped above. Column 7 sends the walk back to column 1 for the same
                            ' hour, so a second cell can be filled before S moves on; column 6
                            ' just ends the hour.
                            If Gun >= 7 Then Gun = 1 : GoTo GunTamamla
                        End If
                        GoTo GunTamamla3

GunTamamla2:            'haftasonuekders yap seçilmesiyle ilgili yeni değişiklik yapıldı!
                        ' GunTamamla2 takes ordinary days and paid holidays. Its Esitücret "no"
                        ' branch matches YazOna, except that a full column 1 ends the hour instead
                        ' of wrapping to 7 and trying again.
                        If ptjModul.Esitücret = "no" Then
                            If Val(.Rows(Str000).Cells(Gun).Value.ToString) >= Val(.Rows(str500).Cells(Gun).Value.ToString) Then
                                If Gun = 7 Then Gun = 6 : GoTo GunTamamla
                                If Gun = 6 Then Gun = 5 : GoTo GunTamamla
                                If Gun = 5 Then Gun = 4 : GoTo GunTamamla
                                If Gun = 4 Then Gun = 3 : GoTo GunTamamla
                                If Gun = 3 Then Gun = 2 : GoTo GunTamamla
                                If Gun = 2 Then Gun = 1 : GoTo GunTamamla
                                If Gun = 1 Then Gun = 7 : GoTo GunTamamla3
                            End If
                            .Rows(Str000).Cells(Gun).Value = Val(.Rows(Str000).Cells(Gun).Value.ToString) + 1
                        Else
                            If ptjModul.HaftasonuEkders = "ok" Then
                                ' A column with no lessons is skipped in the order 1, 7, 6, 5, 3,
                                ' 2, 1; column 4 has no skip step, so a zero there still takes the
                                ' hour. After an add, the next hour starts one column lower, with
                                ' 1 wrapping to 7.
                                If Val(.Rows(str500).Cells(Gun).Value.ToString) <= 0 Then
                                    If Gun = 1 Then Gun = 7 : GoTo GunTamamla
                                    If Gun = 7 Then Gun = 6 : GoTo GunTamamla
                                    If Gun = 6 Then Gun = 5 : GoTo GunTamamla
                                    If Gun = 5 Then Gun = 3 : GoTo GunTamamla
                                    If Gun = 3 Then Gun = 2 : GoTo GunTamamla
                                    If Gun = 2 Then Gun = 1 : GoTo GunTamamla
                                    If Gun = 1 Then Gun = 7 : GoTo GunTamamla3
                                End If
                                .Rows(Str000).Cells(Gun).Value = Val(.Rows(Str000).Cells(Gun).Value.ToString) + 1
                                If Gun = 1 Then Gun = 7 : GoTo GunTamamla3
                                If Gun = 7 Then Gun = 6 : GoTo GunTamamla3
                                If Gun = 6 Then Gun = 5 : GoTo GunTamamla3
                                If Gun = 5 Then Gun = 4 : GoTo GunTamamla3
                                If Gun = 4 Then Gun = 3 : GoTo GunTamamla3
                                If Gun = 3 Then Gun = 2 : GoTo GunTamamla3
                                If Gun = 2 Then Gun = 1 : GoTo GunTamamla3
                            Else
                                ' Here a column with no lessons is skipped downwards from 1 to 7,
                                ' then 6 through 2, and leaving 2 ends the hour. After an add the
                                ' order is 1, 5, 3, 2, 4, and a filled column 6 or 7 leaves Gun
                                ' where it is.
                                If Val(.Rows(str500).Cells(Gun).Value.ToString) <= 0 Then
                                    If Gun = 1 Then Gun = 7 : GoTo GunTamamla
                                    If Gun = 7 Then Gun = 6 : GoTo GunTamamla
                                    If Gun = 6 Then Gun = 5 : GoTo GunTamamla
                                    If Gun = 5 Then Gun = 4 : GoTo GunTamamla
                                    If Gun = 4 Then Gun = 3 : GoTo GunTamamla
                                    If Gun = 3 Then Gun = 2 : GoTo GunTamamla
                                    If Gun = 2 Then Gun = 1 : GoTo GunTamamla3
                                End If
                                .Rows(Str000).Cells(Gun).Value = Val(.Rows(Str000).Cells(Gun).Value.ToString) + 1
                                If Gun = 1 Then Gun = 5 : GoTo GunTamamla3
                                If Gun = 5 Then Gun = 3 : GoTo GunTamamla3
                                If Gun = 3 Then Gun = 2 : GoTo GunTamamla3
                                If Gun = 2 Then Gun = 4 : GoTo GunTamamla3
                                If Gun = 4 Then Gun = 1 : GoTo GunTamamla3
                            End If
                        End If

' Every path that finishes an hour, filled or not, arrives here before S moves on.
GunTamamla3:            'GÜNCELLEME 26 KASIM
                        'İŞLEMLERİ TAMAMLA!!!
                    Next
                End If
            End If

' The jump for EDödeme_ödemeyap "HAYIR" lands here, leaving the grid as the top-up made it.
EkdersALINMA:   'YÖNETİCİ ÖĞRETMEN YAPILIRKEN FAZLAEKDERS ÖDEMESİNEVET HAYIR ALINIYOR.

        End With
    End Sub

    ''' <summary>
    ''' Takes an hour count set by the duty codes of columns 1 to 5, splits it into five slots and
    ''' adds each slot to its column in row Str000, skipping duty days, marked days and unpaid
    ''' holidays.
    ''' </summary>
    Sub AylıkHesaplaRehberÖgrt()        '22,02,2022 değişikliği yapıldı hata düzeltildi.
        ' ReDim without Preserve gives five fresh slots at their default value, indexes 0 to 4,
        ' one for each of columns 1 to 5, so nothing carries over from an earlier call.
        ReDim GünlükPuantaj(4)          'satır değerini kaçar kaçar artırma(YapılanEkdersi hesaplama)
        If pHESAPLAMA = "%25 FAZLA" Then Str000 = Str523 Else Str000 = Str503
        With GridHesaplama
            Dim EkdersSüresi As Integer = YönPDR                           ' 5 gün sonrasına kadar Ekders Süresi..
            ' Only columns 1 to 5 are read, and a later match overrides an earlier one. Example:
            ' YT in column 2 and ŞT in column 4 leave YönPDRŞT; with none of the four codes the
            ' count stays YönPDR.
            For s As Integer = 1 To 5
                If Convert.ToString(.Rows(2).Cells(s).Value) = "YT" Or Convert.ToString(.Rows(2).Cells(s).Value) = "AT" Or
                    Convert.ToString(.Rows(2).Cells(s).Value) = "ŞT" Or Convert.ToString(.Rows(2).Cells(s).Value) = "SD" Then
                    If Convert.ToString(.Rows(2).Cells(s).Value) = "YT" Then
                        EkdersSüresi = YönPDRYT                                     'YÖN.OKULDA 1 G.SONRAKİ G. EKDERS SÜRESİ
                    ElseIf Convert.ToString(.Rows(2).Cells(s).Value) = "AT" Or Convert.ToString(.Rows(2).Cells(s).Value) = "SD" Then
                        EkdersSüresi = YönPDRAT
                        ' Once an AT or SD day is seen, Str000 stays Str510 for the rest of the
                        ' method, even if a later column picks another count.
                        Str000 = Str510
                    ElseIf Convert.ToString(.Rows(2).Cells(s).Value) = "ŞT" Then
                        EkdersSüresi = YönPDRŞT
                    End If
                    'GNÖ Sabah Dönemi Sınav Yönlendiricilik günü için EkdersSüresi = 0
                    If pGRV = "MÜDÜR YETKİLİ ÖĞRETMEN" And Convert.ToString(.Rows(2).Cells(s).Value) = "SD" Then EkdersSüresi = 0
                End If
            Next
            ' The payment check uses the code in the first cell of whichever row Str000 now points
            ' to.
            PKod = .Rows(Str000).Cells(0).Value
            EkdersTürüHesaplamaDurumu()     'MTHD Ücretli ekders mi? Girdiği saat toplamı maaş karşılığından fazla yapılan ?'ye göre Ekdrs ödeme yapılacak mı şeçilecek.
            If EDödeme_ödemeyap = "HAYIR" Then       'TYHD Seçilmemiş ise yap.
                GoTo EkdersALINMA       'seçilmiş ise Yapılan Ekdersler ödemeniz yapılmasın!!
            End If

            Dim satır As Integer = 0
            ' Hours are dealt one at a time to slots 0, 4, 2, 1, 3 in turn. Example: 7 hours give
            ' slots 2, 1, 1, 1, 2, so columns 1 and 5 get two each. A count of 0 or less leaves
            ' every slot at 0.
            For s As Integer = 1 To EkdersSüresi
                GünlükPuantaj(satır) = GünlükPuantaj(satır) + 1
                If satır = 0 Then satır = 4 : GoTo SatirTamam
                If satır = 4 Then satır = 2 : GoTo SatirTamam
                If satır = 2 Then satır = 1 : GoTo SatirTamam
                If satır = 1 Then satır = 3 : GoTo SatirTamam
                If satır = 3 Then satır = 0 : GoTo SatirTamam
SatirTamam:
            Next


            Dim gn As Integer = 1
            ' The walk covers columns 1 to 5 only: any step onto column 6 ends it at SatirEkle3,
            ' and a Paz column ends it at once.
            Do While gn <= .ColumnCount - 1   'her gün teg et.
                If Convert.ToString(.Rows(0).Cells(gn).Value) = "Paz" Then
                    Exit Do            'PAZARTESİ GÜNÜNDEN İTİBAREN HESAPLA! CMT VE PAZ GÜNLERİ HESAPLANMAZ.
                End If

                GünDurumu = .Rows(2).Cells(gn).Value

                ' YT and ŞT days get no hours; the walk just moves on to the next column.
                If GünDurumu = "YT" Or GünDurumu = "ŞT" Then GoTo SatirEkle2

                If Convert.ToString(.Rows(2).Cells(gn).Value) = "RT" Or Convert.ToString(.Rows(2).Cells(gn).Value) = "X" Or
                   Convert.ToString(.Rows(str500).Cells(gn).Value) = "R" Or Convert.ToString(.Rows(str500).Cells(gn).Value) = "O" Or
                    Convert.ToString(.Rows(str500).Cells(gn).Value) = "Ü" Or Convert.ToString(.Rows(str500).Cells(gn).Value) = "İ" Or
                    Convert.ToString(.Rows(str500).Cells(gn).Value) = "S" Or Convert.ToString(.Rows(str500).Cells(gn).Value) = "D" Then

                    'Resmi tatil de görevli ise 29.10 ,23nisan ,19mayıs, 1ocak ,1mayıs' tatiller ödeme yapılmıyorsa
                    If Convert.ToString(.Rows(2).Cells(gn).Value) = "RT" Then
                        If Convert.ToString(.Rows(1).Cells(gn).Value) = "29.10." & ptjModul.PuantajYılı Then
                            ' Unpaid holidays are skipped; a paid holiday goes to EkdersEkle and
                            ' gets its slot like an ordinary day.
                            If EDödeme_29ekim = "HAYIR" Then GoTo SatirEkle Else GoTo EkdersEkle
                        ElseIf Convert.ToString(.Rows(1).Cells(gn).Value) = "23.04." & ptjModul.PuantajYılı Then
                            If EDödeme_23nisan = "HAYIR" Then GoTo SatirEkle Else GoTo EkdersEkle
                        ElseIf Convert.ToString(.Rows(1).Cells(gn).Value) = "19.05." & ptjModul.PuantajYılı Then
                            If EDödeme_19mayıs = "HAYIR" Then GoTo SatirEkle Else GoTo EkdersEkle
                        ElseIf Convert.ToString(.Rows(1).Cells(gn).Value) = "01.01." & ptjModul.PuantajYılı Then
                            If EDödeme_1ocak = "HAYIR" Then GoTo SatirEkle Else GoTo EkdersEkle
                        ElseIf Convert.ToString(.Rows(1).Cells(gn).Value) = "01.05." & ptjModul.PuantajYılı Then
                            If EDödeme_1mayıs = "HAYIR" Then GoTo SatirEkle Else GoTo EkdersEkle
                        Else
                            ' An RT day with any other date lowers the count by one. The slots are
                            ' already fixed, so this only feeds the exit test below; marked days
                            ' that are not RT are skipped without changing the count.
                            EkdersSüresi = EkdersSüresi - 1
                        End If
                    End If

                    If EkdersSüresi <= 0 Then Exit Do
SatirEkle:
                    gn = gn + 1
                    If gn >= 6 Then gn = 1 : GoTo SatirEkle3
                    Continue Do
                End If

EkdersEkle:
                ' Cmt and Paz columns get nothing and the walk moves on.
                If Convert.ToString(.Rows(0).Cells(gn).Value) = "Cmt" _
                  Or Convert.ToString(.Rows(0).Cells(gn).Value) = "Paz" Then GoTo SatirEkle2

                'Günlük puantajı .Rows(Str000).Cells(gn).Value satırına ekle
                If gn >= 6 Then gn = 1 : GoTo SatirEkle3

                ' Column gn takes slot gn - 1, so with the 7-hour example column 1 gains 2 and
                ' column 2 gains 1.
                .Rows(Str000).Cells(gn).Value = Val(.Rows(Str000).Cells(gn).Value) + GünlükPuantaj(gn - 1)

                'ilk değere " " boşluk eklemek için
                If .Rows(Str000).Cells(gn).Value = "0" Then .Rows(Str000).Cells(gn).Value = ""

' Reached by duty days, weekend columns and right after an add; it moves to the next column and
' ends the walk on reaching column 6.
SatirEkle2:     ' rehber öğretmenlere haftada günlük 1 saat olarak saat ekleniyor.
                gn = gn + 1
                If gn >= 6 Then gn = 1 : GoTo SatirEkle3
            Loop
SatirEkle3:
        End With
EkdersALINMA:
    End Sub

End Class
