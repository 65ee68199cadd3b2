' Declares a Windows Forms form class, split across partial definitions, that holds a grid, a
' progress bar, a text box, a button and a large set of form-level state fields, along with Excel
' interop handles and iTextSharp PDF objects. The Excel interop namespace is imported under the
' alias excel, so its types are written as excel.Application and the like. Dispose releases the
' designer's component container before handing off to the base form. The constructor builds the
' controls through InitializeComponent.
Imports excel = Microsoft.Office.Interop.Excel
Imports iTextSharp
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports iTextSharp.text.html

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Frm11PuantajHesapla
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes the base Dispose run even if disposing the container throws.
        Try
            ' The container is disposed only on an explicit Dispose, where disposing is True, and
            ' only if it was ever created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' The base call must always run so the form's own resources are released.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Column11 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column12 As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' WithEvents lets handlers attach to these controls with Handles clauses, and Friend opens
    ''' them to code in the same assembly.
    ''' </summary>
    Friend WithEvents GridKodlar As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewTextBoxColumn6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents BarKayıtlıPuantaj As System.Windows.Forms.ProgressBar
    Friend WithEvents TxtStrYük As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents BtnPDFögretmen As System.Windows.Forms.Button

#Region "Private Değişkenler"
    ''' <summary>
    ''' Declared without a size, this array stays Nothing until it is assigned or ReDim'd, and the
    ''' same holds for the arrays further down.
    ''' </summary>
    Dim KurumDisi() As String
    Dim pSay As Integer
    Dim pTCNO As String
    Dim pAD As String
    Dim pGRV As String
    Dim pHESAPLAMA As String
    Dim pKADRO As String
    Dim pBASTARİH As String
    Dim PKod As String
    Dim pTürü As String
    Dim pRehberlik As String
    Dim pKulüp As String
    Dim pFiiliRehberlik As String
    Dim pEÖdestek As String

    Dim AyDegisiklik As Boolean
    Dim TBL As String
    Dim RehGünü, KlpGünü As String
    Dim DurDur As Boolean

    Dim KesKod As String
    Dim Rowind As Integer
    Dim AyAdı As String
    Dim GünNo, AyNo As Integer
    Dim GünAdı, ilkGün, GünDurumu As String
    Dim pSıraNo As Integer
    Dim Görevi As String
    Dim GünNoz As Integer
    Dim MKar As Integer
    Dim ZorED As Integer
    Dim YönPDR As Integer
    Dim YönPDRYT As Integer
    Dim YönPDRŞT As Integer
    Dim YönPDRAT As Integer
    Dim Str000 As Integer
    Dim Str501 As Integer
    Dim Str502 As Integer
    Dim Str503 As Integer
    Dim Str504 As Integer
    Dim Str505 As Integer
    Dim Str506 As Integer
    Dim Str507 As Integer
    Dim Str508 As Integer
    Dim Str509 As Integer
    Dim Str510 As Integer
    Dim Str511 As Integer
    Dim Str512 As Integer
    Dim Str513 As Integer
    Dim Str514 As Integer
    Dim Str515 As Integer
    Dim Str516 As Integer
    Dim Str517 As Integer
    Dim Str518 As Integer
    Dim Str519 As Integer
    ''' <summary>
    ''' In VB.NET one As clause types every name in the list, so all twenty-one of these are Integer
    ''' and start at 0.
    ''' </summary>
    Dim Str520, Str521, Str522, Str523, Str524, Str525, Str526, Str527, Str528, Str529, Str530, Str531, Str532, Str533, Str534, Str535, Str536, Str537, Str538, Str539, Str540 As Integer
    Dim EDödeme_kbskodu As String
    Dim EDödeme_iiödeme As String
    Dim EDödeme_23nisan As String
    Dim EDödeme_19mayıs As String
    Dim EDödeme_29ekim As String
    Dim EDödeme_1ocak As String
    Dim EDödeme_1mayıs As String
    Dim EDödeme_ddhpdahil As String
    Dim EDödeme_maasdahil As String
    Dim EDödeme_ödemeyap As String
    ''' <summary>
    ''' All three are Integer, as are both names on the next line.
    ''' </summary>
    Dim DDHPtoplamı, DDHPtoplamıNORMAL, DDHPtoplamıDYK As Integer
    Dim ÜcretliArtıkNOR, ÜcretliArtıkDYK As Integer
    ''' <summary>
    ''' Boolean fields like this one start as False for each new form instance.
    ''' </summary>
    Dim TarihBitti As Boolean
    Dim izinliDersSaati As Integer
    Dim izinliTarih, izinliNöbetDurumu As String
    Dim izinliDYKDurumu, izinliEgzersizDurumu As String
    Dim GünlükDers(), GünlükPuantaj() As Integer
    Dim PdisiAçıklama() As String
    Dim KESaçıklama() As String
    Dim PtjKesinti(), PtjKesilen() As Integer
    Dim Paj, Kalan, kStr As Integer
    Dim NbtNo, PERekders As Integer
    Dim PERilkTRH, PERsonTRH, PERhesaplama As String
    Dim Kadro As String
    '**************
    ' Excel’in satır ve kolon sayıları
    Dim myLastRow As Long
    Dim myLastColumn As Long
    ' Excel nesneleri
    Private xlApp As excel.Application
    Private xlBook As excel.Workbook
    Private xlSheet As excel.Worksheet
    '**************
    ' Arşiv kodlar tablo adı 
    Dim ArsivTabloAdı As String
    Dim VeriYok As Boolean
    ''' <summary>
    ''' Color is a structure, so these three hold a value rather than Nothing before assignment.
    ''' </summary>
    Dim RNK, Renk1, Renk2 As Color
    Dim KES As Integer
    Dim GündüzKes As String
    Dim DersGirdi As String
    ''' <summary>
    ''' Until assigned, this holds DateTime.MinValue.
    ''' </summary>
    Dim TRH As DateTime
    Dim RehGünüRaporlu As Boolean
#End Region

#Region "Form Değişkenleri"
    Dim AktifTabloAdı As String
    Dim GrvDersSaati As String
    Dim EkDersKBSkodu As String
    Dim dTCNO As String
    Dim dADSOYAD As String
    Dim dGÖREV As String
    Dim pBaskaKrm As String
    Dim dGÜNAdi As String
    Dim Defücretli As String
    Dim DefHafDRSsaati As String
    Dim DefRowind As Integer
    Dim RowindPTJ As Integer
#End Region

#Region "PDF Değişkenleri"
    Dim Yazi As String
    ''' <summary>
    ''' Document and PdfWriter work as a pair, with the writer emitting whatever the document
    ''' receives.
    ''' </summary>
    Dim pdfDoc As iTextSharp.text.Document
    Dim pdfyazar As iTextSharp.text.pdf.PdfWriter
    ''' <summary>
    ''' The base font is the source for the Font fields below.
    ''' </summary>
    Dim arial As iTextSharp.text.pdf.BaseFont
    Dim font0 As iTextSharp.text.Font
    Dim font1 As iTextSharp.text.Font
    Dim font2 As iTextSharp.text.Font
    Dim font3 As iTextSharp.text.Font
    Dim font4 As iTextSharp.text.Font
    Dim cb As iTextSharp.text.pdf.PdfContentByte
    Dim txt As iTextSharp.text.Phrase
#End Region

    ''' <summary>
    ''' InitializeComponent must run first, since any code placed after it in New relies on the
    ''' controls it creates.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
