''' <summary>
''' Shows the options of a single-table duty printout, starting at row height 25, font size 8 and
''' weekend left out, and on closing copies them into the public fields for the caller.
''' </summary>
Public Class Frm44NöbetTektabloSeçenekleri
    Public SatırYüksekligi As Integer
    Public FontSize As Integer
    Public HaftaSonuYok As Boolean
    Private Sub Frm44NöbetTektabloSeçenekleri_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        NumSatırYüksekligi.Value = 25
        NumFontSize.Value = 8
        CBoxHS.Checked = True
    End Sub

    ''' <summary>
    ''' The DialogResult is not checked, so the fields get the controls' values however the form is
    ''' closed.
    ''' </summary>
    Private Sub Frm44NöbetTektabloSeçenekleri_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        SatırYüksekligi = CInt(NumSatırYüksekligi.Value)
        FontSize = CInt(NumFontSize.Value)
        HaftaSonuYok = CBoxHS.Checked
    End Sub

End Class
