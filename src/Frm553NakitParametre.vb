''' <summary>
''' Loads and saves the data used for payment orders. On load, GridVeriler gets one row per field of
''' the single zz_nakit_veriler row, showing its heading and value. GridKodlar gets one row per
''' fixed label, with its other cells filled from the zz_nakit_kodlar rows whose ayrıntı matches.
''' Saving writes GridVeriler back into that one row, then clears zz_nakit_kodlar and inserts one
''' row per grid row. The shared rs field is opened and closed in turn by each step, so only one
''' recordset is live at a time.
''' </summary>
Public Class Frm553NakitParametre

    ' zz_nakit_veriler: the single row NakitBilgiAl reads, one grid row per field.
    Private ReadOnly Alanlar() As String = {"muhbirimkodu", "muhbirimadı", "krmbirimkodu", "kurumadı", "birimadı", "bütceyılı",
                                            "vergino", "şubeadı", "hesapno", "sgkno", "vergidairesi"}
    ''' <summary>
    ''' Başlıklar pairs with Alanlar by index, so both arrays must keep the same length and order:
    ''' grid row i shows Başlıklar(i) and saves into Alanlar(i).
    ''' </summary>
    Private ReadOnly Başlıklar() As String = {"Muhasebe Birim Kodu", "Muhasebe Birim Adı", "Kurum Birim Kodu", "Kurum Adı", "Birim Adı", "Bütçe Yılı",
                                              "TC/Vergi Kimlik No", "Banka Şube Adı", "Banka Hesap No", "SGK Sicil No", "Bağlı Old. Vergi Dairesi"}
    ' zz_nakit_kodlar: the labels the payment order looks up (NakitKodAl), one grid row each.
    Private ReadOnly Ayrıntılar() As String = {"Ders Ücreti Karşılığında Görevlendirilenler", "Sosyal Güvenlik Pirimi Ödemeleri - Geçici Personel",
                                               "Sağlık Pirimi Ödemeleri - Geçici Personel", "Gelir Vergisi", "Damga Vergisi",
                                               "Kısa Vadeli Sig. Kol. Primi İşveren-İşçi", "Malüllük Yaşlılık ve Emeklilik Pirimi İştirakçi-işçi",
                                               "Malüllük Yaşlılık ve Emeklilik Pirimi İşveren-işçi", "Genel Sağlık Sigorta Primi İştirakçi-işçi",
                                               "Genel Sağlık Sigorta Primi İşveren-işçi", "Sosyal Güvenlik Destek Pirimi", "PERSONEL GİDERLERİ"}

    Private Sub Frm553NakitParametre_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Icon = AnaFrm2.Icon
        rs = New ADODB.Recordset
        rs.Open("Select * from zz_nakit_veriler", conn, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)
        For i = 0 To Alanlar.Length - 1
            ' With no stored row EOF is true and every value cell starts empty; otherwise the
            ' first row is read, and a null field becomes "" through the & "" join.
            GridVeriler.Rows.Add(New String() {Başlıklar(i), If(rs.EOF, "", rs.Fields(Alanlar(i)).Value & "")})
        Next
        rs.Close()
        For Each Ayrıntı In Ayrıntılar
            GridKodlar.Rows.Add(New String() {Ayrıntı})
            Dim cmd As New ADODB.Command
            cmd.ActiveConnection = conn
            cmd.CommandText = "Select * from zz_nakit_kodlar where ayrıntı=?"
            cmd.Parameters.Append(cmd.CreateParameter("ayrinti", ADODB.DataTypeEnum.adVarWChar, ADODB.ParameterDirectionEnum.adParamInput, 255, Ayrıntı))
            rs = New ADODB.Recordset
            rs.Open(cmd, , ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)
            ' Column 0 holds the label and is skipped; later columns are matched to fields by
            ' column name. If several rows share a label, each overwrites the same grid row, so
            ' the last one wins.
            Do Until rs.EOF
                For c = 1 To GridKodlar.ColumnCount - 1
                    GridKodlar.Rows(GridKodlar.Rows.Count - 1).Cells(c).Value = rs.Fields(GridKodlar.Columns(c).Name).Value & ""
                Next
                rs.MoveNext()
            Loop
            rs.Close()
        Next
        rs = Nothing
    End Sub

    Private Sub BtnKaydet_Click(sender As Object, e As EventArgs) Handles BtnKaydet.Click
        GridVeriler.EndEdit()
        GridKodlar.EndEdit()
        rs = New ADODB.Recordset
        rs.Open("Select * from zz_nakit_veriler", conn, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)
        ' An empty table gets a new row with sıra "1"; otherwise the first row is the one changed.
        If rs.EOF And rs.BOF Then
            rs.AddNew()
            rs.Fields("sıra").Value = "1"
        Else
            rs.MoveFirst()
        End If
        For i = 0 To Alanlar.Length - 1
            ' Writing by row index needs GridVeriler to hold exactly the rows Load added, in the
            ' same order.
            rs.Fields(Alanlar(i)).Value = GridVeriler.Rows(i).Cells(1).Value & ""
        Next
        rs.Update()
        rs.Close()
        ' The codes table is rebuilt from the grid, one row per label.
        conn.Execute("delete from zz_nakit_kodlar")
        rs = New ADODB.Recordset
        rs.Open("Select * from zz_nakit_kodlar", conn, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)
        For say = 0 To GridKodlar.Rows.Count - 1
            rs.AddNew()
            rs.Fields("sıra").Value = (say + 1).ToString
            ' Unlike Load, column 0 is written too, so the label goes into the field named by that
            ' column.
            For c = 0 To GridKodlar.ColumnCount - 1
                rs.Fields(GridKodlar.Columns(c).Name).Value = GridKodlar.Rows(say).Cells(c).Value & ""
            Next
            rs.Update()
        Next
        rs.Close()
        rs = Nothing
        ' If the form was shown with ShowDialog, setting this closes it and returns OK to the
        ' caller.
        Me.DialogResult = DialogResult.OK
    End Sub
End Class
