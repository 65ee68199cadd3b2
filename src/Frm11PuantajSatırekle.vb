Public Class Frm11PuantajSatırekle
    Public EkdersKodu As String
    Public EkdersAdı As String

    ''' <summary>
    ''' Lists the pay types of ücrettürleri, code and short name, in storage order.
    ''' </summary>
    Private Sub Frm11PuantajSatırekle_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim rsT As New ADODB.Recordset
        rsT.Open("Select * from ücrettürleri", ptjModul.conn, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)
        Do While Not rsT.EOF
            GridTürler.Rows.Add(rsT.Fields("tür_kodu").Value & "", rsT.Fields("ekders_türü_kısa").Value & "")
            rsT.MoveNext()
        Loop
        rsT.Close()
    End Sub

    ''' <summary>
    ''' OK hands back the selected pay type; Cancel leaves both fields empty.
    ''' </summary>
    Private Sub BtnOK_Click(sender As Object, e As EventArgs) Handles BtnOK.Click
        If GridTürler.CurrentRow Is Nothing Then Exit Sub
        EkdersKodu = GridTürler.CurrentRow.Cells(0).Value
        EkdersAdı = GridTürler.CurrentRow.Cells(1).Value
    End Sub

End Class
