' Reports whether the zz_nakit_kodlar table holds at least one row, using the rs and conn
' variables declared outside this method.
Imports ADODB
Imports System.Drawing.Printing

Imports iTextSharp.text.pdf
Imports iTextSharp.text
Imports Microsoft.VisualBasic.FileIO
Imports Microsoft.VisualBasic.CompilerServices

Partial Public Class Frm551Bordro
    Inherits System.Windows.Forms.Form

    Public Function NakitKodKontrol() As Boolean
        Dim sSQL As String
        Dim FLAG As Boolean = False
        sSQL = "Select * from zz_nakit_kodlar"
        rs = New ADODB.Recordset
        rs.Open(sSQL, conn, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic, -1)
        ' EOF and BOF both true only for an empty result, giving False; any row gives True.
        If rs.EOF = True And rs.BOF = True Then
            FLAG = False
        Else
            FLAG = True
        End If

        ' Closing rs and setting it to Nothing leaves it empty again after each call.
        rs.Close()
        rs = Nothing
        Return FLAG
    End Function

End Class
