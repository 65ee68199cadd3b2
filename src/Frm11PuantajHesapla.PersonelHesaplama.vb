' Runs the timesheet calculation for the personnel rows ticked in column 1 of GridPersonel. The
' select-all box and SeçimKontrol keep the ticked count in pSay and enable the calculate button
' only when that count is above zero. The click handler runs the shared setup calls and then
' PersonelAlHesaplama, which copies each ticked row into shared fields before running the
' per-person calculation. Afterwards it unlocks the output buttons and shortens the day headers of
' GridPuantaj. KurumDisiVeriAl fills KurumDisi for the current pTCNO and PKod.
Imports ADODB
Partial Public Class Frm11PuantajHesapla
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Sets column 1 on every row to the box's state, then recounts so pSay and the button match.
    ''' </summary>
    Private Sub CBoxTümü_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles CBoxTümü.CheckedChanged
        With GridPersonel
            If CBoxTümü.Checked = True Then
                Dim n As Integer = .Rows.Count - 1
                For h As Integer = 0 To n
                    .Rows(h).Cells(1).Value = True
                Next
            Else
                Dim n As Integer = .Rows.Count - 1
                For h As Integer = 0 To n
                    .Rows(h).Cells(1).Value = False
                Next
            End If
        End With
        SeçimKontrol()
    End Sub
    Public Sub SeçimKontrol()
        ' pSay is rebuilt from zero on each call, so it always equals the ticked rows;
        ' PersonelAlHesaplama uses it as the progress bar maximum.
        pSay = 0
        With GridPersonel
            BtnHesapla.Enabled = False
            Dim n As Integer = .Rows.Count - 1
            For h As Integer = 0 To n
                If .Rows(h).Cells(1).Value = True Then pSay += 1
            Next
        End With
        If pSay > 0 Then BtnHesapla.Enabled = True
        LBLPersonelSeçilen.Text = "Seçilen: " & pSay
    End Sub
    Private Sub BtnHesapla_Click(sender As System.Object, e As System.EventArgs) Handles BtnHesapla.Click
        ' Output buttons are turned off first, so they stay off when the result has too few rows.
        BtnYazdirPuantaj.Enabled = False
        BtnYazdirİcmal.Enabled = False
        BtnKBSaktar.Enabled = False
        BtnPuantajKaydet.Enabled = False
        BtnPDFögretmen.Enabled = False
        ÜcretliArtıkNOR = 0
        ÜcretliArtıkDYK = 0
        ' The per-person loop runs last, after the shared setup calls.
        SabitlerBilgiAl()
        PuantajHazırla()
        TatilAl()
        PersonelAlHesaplama()

        MsgBox(".....PUANTAJ HESAPLANDI.....", MsgBoxStyle.Information, "BİLGİ")
        TabControl1.SelectedIndex = 1
        With GridPuantaj
            If GridPuantaj.Rows.Count > 3 Then
                BtnYazdirPuantaj.Enabled = True
                BtnYazdirİcmal.Enabled = True
                BtnKBSaktar.Enabled = True
                BtnPuantajKaydet.Enabled = True
                BtnPDFögretmen.Enabled = True
            End If
            '*******************************************************
            Dim N As Integer = .ColumnCount - 4
            ' Columns 6 to ColumnCount-4 are taken as day columns; a header such as "05.03" keeps
            ' characters 1-2 and 4-5 and becomes "0503".
            For v As Integer = 6 To N
                Dim Gün As String = Mid(.Columns(v).HeaderText, 1, 2)
                Dim Ay As String = Mid(.Columns(v).HeaderText, 4, 2)
                GridPuantaj.Columns(v).HeaderText = Gün & Ay
            Next
            '*******************************************************
            For kk As Integer = 0 To .ColumnCount - 1
                ' With sorting off, the row order built by the calculation stays fixed.
                .Columns(kk).SortMode = DataGridViewColumnSortMode.NotSortable
            Next
        End With
    End Sub

    Public Sub PersonelAlHesaplama()
        DurDur = False
        With GridPersonel
            For SS As Integer = 0 To .Rows.Count - 1
                ' Column 8 is cleared first because the loop below writes it back from PERekders;
                ' otherwise values from an earlier run would be read in again.
                .Rows(SS).Cells(8).Value = "" 'eklenen ekders sıfrlanıyor
            Next
            '''''''''''''''''''''''''''''''''''''''''''''''
            BarHesapla.Maximum = pSay
            BarHesapla.Minimum = 0
            BarHesapla.Value = 0
            Dim y As Integer = .Rows.Count - 1
            For satır As Integer = 0 To y
                If .Rows(satır).Cells(1).Value = True Then
                    BarHesapla.Value += 1
                    .Rows(satır).Selected = True
                    ' Making the row current sets Rowind, which DTgöster reads.
                    .CurrentCell = .Rows(satır).Cells(2)
                    Rowind = .CurrentCell.RowIndex 'gridpersonelde seçili satırın numarası
                    DTgöster() 'kırp,ktk,görev seçilen personel bilgisini aldı.
                    Application.DoEvents()
                    ' Per-person arrays and counters are reset so nothing carries over from the
                    ' previous person.
                    ReDim PdisiAçıklama(40)
                    ReDim KESaçıklama(40)
                    ReDim PtjKesinti(40)
                    ReDim PtjKesilen(40)
                    Paj = 0
                    Kalan = 0
                    kStr = 0

                    pSıraNo = .Rows(satır).Cells(0).Value 'Personel Sıra No
                    pTCNO = .Rows(satır).Cells(2).Value 'Personel TC NO
                    pAD = .Rows(satır).Cells(3).Value 'Personel Ad Soyad
                    pGRV = .Rows(satır).Cells(4).Value
                    PERilkTRH = .Rows(satır).Cells(5).Value
                    PERsonTRH = .Rows(satır).Cells(6).Value
                    PERhesaplama = .Rows(satır).Cells(7).Value
                    PERekders = Val(.Rows(satır).Cells(8).Value)
                    Kadro = .Rows(satır).Cells(9).Value
                    pHESAPLAMA = .Rows(satır).Cells(10).Value
                    TRH = PuantajBaşTarih

                    EkdersKesintiAl()
                    ProgramBilgisiAl()

                    AylıkPuantajHesaplama()
                    ' Column 8 was cleared, so it ends up holding PERekders as it stands after the
                    ' calculation.
                    .Rows(satır).Cells(8).Value = Val(.Rows(satır).Cells(8).Value) + Val(PERekders)

                    ' DurDur is reset at the start and, once set during a person's calculation,
                    ' leaves all later ticked rows unprocessed.
                    If DurDur = True Then Exit For
                End If
            Next
        End With
        ' This enables BtnPuantajKaydet at more than two rows, a lower limit than the click handler uses
        ' for its buttons.
        If GridPuantaj.Rows.Count > 2 Then BtnPuantajKaydet.Enabled = True
    End Sub
    Public Sub AylıkPuantajHesaplama()
        Cursor = Cursors.WaitCursor
        ' TRH is set to the start date again before the month's dates are loaded.
        TRH = PuantajBaşTarih
        AylıkTarihYükle()

        AylıkProgramBilgisiAl()
        Cursor = Cursors.Default
    End Sub
    Public Sub KurumDisiVeriAl()
        ' ReDim clears every element, so with no matching record elements 1-7 (Monday to Sunday)
        ' stay Nothing.
        ReDim KurumDisi(8)
        rs0 = New ADODB.Recordset
        ' Quotes are doubled so a value containing ' cannot end the SQL literal, and & "" turns
        ' Nothing into an empty string.
        Dim str As String = "Select * from KurumDisi where tcno='" & Replace(pTCNO & "", "'", "''") & "' and kod='" & Replace(PKod & "", "'", "''") & "'"
        rs0.Open(str, conn, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)
        If rs0.EOF Then
        Else
            rs0.MoveFirst()
            ' When several records match, each one overwrites the array, so the last one read
            ' wins.
            Do Until rs0.EOF = True
                KurumDisi(1) = rs0.Fields("pzt").Value & ""
                KurumDisi(2) = rs0.Fields("sal").Value & "" 'weekday sunucu tarafında her yerde pazartesi ile başlamalı
                KurumDisi(3) = rs0.Fields("çrş").Value & ""
                KurumDisi(4) = rs0.Fields("prş").Value & ""
                KurumDisi(5) = rs0.Fields("cum").Value & ""
                KurumDisi(6) = rs0.Fields("cmt").Value & ""
                KurumDisi(7) = rs0.Fields("paz").Value & ""

                rs0.MoveNext()
            Loop
        End If
        rs0.Close()
        rs0 = Nothing
    End Sub
End Class
