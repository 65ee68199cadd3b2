' Declares a Windows Forms window built from several grouped DataGridViews, a read-only style
' total box, a status combo box and action buttons, plus a large set of private Double and String
' fields that hold figures and identifiers for the life of one form instance. The constructor
' builds the controls through InitializeComponent, and Dispose releases the component container
' before handing off to the base Form. The fields are private, so only members of this partial
' class can read or change them.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Frm551Bordro
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods of this class subscribe with Handles clauses, and reassigning one of
    ''' these fields moves those handlers to the new control. Friend exposes the controls to code in
    ''' the same assembly.
    ''' </summary>
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents GridÖgretmenler As DataGridView
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents GridEkders As DataGridView
    Friend WithEvents GroupBox3 As GroupBox
    Friend WithEvents GridHakedisler As DataGridView
    Friend WithEvents DataGridViewTextBoxColumn1 As DataGridViewTextBoxColumn
    Friend WithEvents Column4 As DataGridViewTextBoxColumn
    Friend WithEvents Column5 As DataGridViewTextBoxColumn
    Friend WithEvents Column6 As DataGridViewTextBoxColumn
    Friend WithEvents GroupBox4 As GroupBox
    Friend WithEvents GridKesintiler As DataGridView
    Friend WithEvents GroupBox5 As GroupBox
    Friend WithEvents TxtNET As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents GroupBox6 As GroupBox
    Friend WithEvents BtnYazdırBordro As Button
    Friend WithEvents BtnKapat As Button
    Friend WithEvents ImageList1 As ImageList
    Friend WithEvents GroupBox7 As GroupBox
    Friend WithEvents ComboStatü As ComboBox
    Friend WithEvents Label2 As Label
    Friend WithEvents Column1 As DataGridViewTextBoxColumn
    Friend WithEvents Column3 As DataGridViewTextBoxColumn
    Friend WithEvents Column2 As DataGridViewTextBoxColumn
    Friend WithEvents Column7 As DataGridViewTextBoxColumn
    Friend WithEvents BtnBankaList As Button
    Friend WithEvents BtnSGK As Button
    Friend WithEvents BtnNakit As Button
    Friend WithEvents BtnNakitBilgiler As Button
    Friend WithEvents DataGridViewTextBoxColumn2 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn5 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As DataGridViewTextBoxColumn

    ''' <summary>
    ''' These fields keep their values between method calls on the same form instance. Doubles start
    ''' at 0 and Strings at Nothing until something assigns them.
    ''' </summary>
    Private Görev As String
    Private GösGND, GösGEC, MaasKAT, SGK2, SGK5, SGK75, SGK9, SGK11, SGKi1, SGKi2, SGK245, SGKmatrah As Double
    Private SGK2tutar, SGK5tutar, SGK75tutar, SGK9tutar, SGK11tutar, SGKi1tutar, SGKi2tutar, SGK245tutar As Double
    Private DamgaVO, BürütAÜ, NetAÜ, Yevmiye, EkdersGND, EkdersGEC, EkdersDYKhi, EkdersDYKhs As Double
    Private pGündüzSaat, pGeceSaat, pDYKhiSaat, pDYKhsSaat As Double
    Private pGündüzTutar, pGeceTutar, pDYKhiTutar, pDYKhsTutar As Double
    Private ToplamTUTAR, PirimGünSayısı, AylıkMatrah, KümülatifMatrah, ToplamHAK As Double
    Private istVM, istGV, istDV, GVmatrah, KesGV, KesDV As Double
    ''' <summary>
    ''' An Integer starts at 0, which is also the index of a grid's first row, so an unset value
    ''' cannot be told apart from row zero.
    ''' </summary>
    Private RowindÖgrt As Integer
    Private pTCNO, pADSOYAD, pGÖREV As String
    Private MuhBirimKodu, MuhBirimAdı, KurumKodu, KurumAdı, BirimAdı As String
    Private Bütceyılı, VergiNo, ŞubeAdı, HesapNo, SGKsicilNo, VergiDairesi As String
    Private NktHesapNo, NktK1, NktK2, NktK3, NktK4, NktK5, NktF1, NktF2, NktF3, NktF4, NktFN As String
    Private NktE1, NktE2, NktE3, NktE4, NktBORC, NktALACAK As String
    Private DersÜcretiToplam, SosyalGüvenlikToplam As Double
    Private SağlıkSigortaToplam, GelirVergisiToplam, DamgaVergisiToplam, kısavadeliToplam, MalüllükİşçiToplam As Double
    Private MalüllükİşverenToplam, GenSağlıkİşçiToplam, GenSağlıkİşverenToplam, DestekPirimi, PersonelGideriToplam As Double
    Private BorcToplam, AlacakToplam As Double

    ''' <summary>
    ''' InitializeComponent must run first, because the WithEvents control fields stay Nothing until
    ''' it creates them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes the base Form's Dispose run even if disposing the component
        ' container throws.
        Try
            ' When disposing is False, the call comes from finalization, and managed objects are
            ' left alone. The components field is Nothing if no container was ever created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
