''' <summary>
''' Resets its controls on load and, on closing, copies them into public fields that the caller
''' reads after the form closes.
''' </summary>
Public Class Frm44NöbetDefteriSeçenekleri
    Public SayfaNo As Integer
    Public HaftaSonuYok As Boolean
    Public NBTGöster As Boolean
    Private Sub Frm44NöbetDefteriSeçenekleri_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        TxtSayfaNo.Text = ""
        CBoxHS.Checked = True
        CBoxNbtÖgrt.Checked = True
    End Sub

    Private Sub Frm44NöbetDefteriSeçenekleri_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ' Val reads only leading digits and returns 0 for blank or non-numeric text, so "12a"
        ' gives 12 and an empty box gives 0.
        SayfaNo = CInt(Val(TxtSayfaNo.Text))
        HaftaSonuYok = False
        NBTGöster = False
        If CBoxHS.Checked = True Then HaftaSonuYok = True
        If CBoxNbtÖgrt.Checked = True Then NBTGöster = True
    End Sub

End Class
