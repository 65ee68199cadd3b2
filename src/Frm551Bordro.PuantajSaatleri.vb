' Totals one teacher's timesheet hours for the selected month from an Access database opened
' through ADO, leaving three hour sums in form fields for later use. The form can also be closed,
' and the teacher list is reloaded whenever the status combo changes.
Imports iTextSharp.text
Imports iTextSharp.text.pdf

Partial Public Class Frm551Bordro
    Inherits System.Windows.Forms.Form

    Sub ÖgretmenVeriAl(ByVal xTCNO As String)

        Dim AyTablosu As String
        ' The three totals are reset so that each call starts from zero rather than adding to the
        ' previous teacher's hours.
        pGündüzSaat = 0
        pDYKhiSaat = 0
        pDYKhsSaat = 0
        ' Each period has its own table, named as year, underscore, month.
        AyTablosu = PuantajYılı & "_" & PuantajAyı

        connA = New ADODB.Connection
        Dim Pwrd As String = ""
        connA.Open("Provider=Microsoft.Jet.OLEDB.4.0;Jet OLEDB:Database Password= " & Pwrd & " ;Data Source=" & Puantajyolu)
        rs = New ADODB.Recordset
        Dim sql As String
        ' Doubling single quotes keeps a quote in the number from ending the SQL string literal
        ' early.
        sql = "Select * from " & AyTablosu & " where tcno='" & Replace(pTCNO & "", "'", "''") & "'"

        Try
            rs.Open(sql, connA, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)
        Catch
            ' No month table (say): the period file is released before the error goes on.
            connA.Close()
            Throw
        End Try

        Dim ss As String

        ' When no rows match, all three totals stay at zero.
        If rs.EOF Then
        Else
            rs.MoveFirst()
            ss = ""
            Do While rs.EOF = False
                ' The codes are exclusive, so a row adds to at most one total: 501/540 go to
                ' daytime, 514/539 to pDYKhi and 515 to pDYKhs. Any other code is ignored.
                If rs.Fields("kod").Value = "501" Or rs.Fields("kod").Value = "540" Then
                    ' Every column from index 7 onward is summed as hours. Appending "" turns Null
                    ' into an empty string, and Val gives 0 for that, so "3" plus an empty cell
                    ' adds 3.
                    For Sütun = 7 To rs.Fields.Count - 1
                        ss = rs.Fields(Sütun).Value & ""
                        pGündüzSaat = pGündüzSaat + Val(ss)
                    Next
                End If
                If rs.Fields("kod").Value = "514" Or rs.Fields("kod").Value = "539" Then
                    For Sütun = 7 To rs.Fields.Count - 1
                        ss = rs.Fields(Sütun).Value & ""
                        pDYKhiSaat = pDYKhiSaat + Val(ss)
                    Next
                End If
                If rs.Fields("kod").Value = "515" Then
                    For Sütun = 7 To rs.Fields.Count - 1
                        ss = rs.Fields(Sütun).Value & ""
                        pDYKhsSaat = pDYKhsSaat + Val(ss)
                    Next
                End If
                rs.MoveNext()
            Loop
        End If
        ' The recordset is closed before the connection it depends on.
        rs.Close()
        rs = Nothing
        connA.Close()
        connA = Nothing
        ' The cursor is reset only on this normal path, because the rethrow above exits before
        ' reaching it.
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub BtnKapat_Click(sender As Object, e As EventArgs) Handles BtnKapat.Click
        Close()
    End Sub

    Private Sub ComboStatü_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboStatü.SelectedIndexChanged

        With ComboStatü
            ' The chosen status text is stored in Görev before it drives the reload.
            Görev = .Text
            ÖgretmenYükle(Görev)
        End With
    End Sub
End Class
