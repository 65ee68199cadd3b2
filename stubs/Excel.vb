' Stand-in for Microsoft.Office.Interop.Excel (Excel over COM, a host program): only the members
' the timesheet's two Excel exports call. The cell values written are kept per sheet; SaveAs writes
' them to the given path as tab-separated text, one line per row. Formatting, selection and window
' calls are accepted and do nothing.
Imports System.Collections.Generic
Imports System.Linq

Namespace Microsoft.Office.Interop.Excel

    Public Enum XlFileFormat
        xlExcel8 = 56
    End Enum

    Public Enum Constants
        xlCenter = -4108
    End Enum

    Public Enum XlLineStyle
        xlContinuous = 1
    End Enum

    Public Enum XlPrintLocation
        xlPrintNoComments = -4142
    End Enum

    Public Enum XlPageOrientation
        xlLandscape = 2
    End Enum

    Public Enum XlPaperSize
        xlPaperA4 = 9
    End Enum

    Public Enum XlPrintErrors
        xlPrintErrorsDisplayed = 0
    End Enum

    Public Enum XlWindowState
        xlMaximized = -4137
    End Enum

    Public Class Application
        Public ReadOnly Property Workbooks As New Workbooks(Me)
        Public ReadOnly Property ActiveWindow As New Window
        Public Property WindowState As XlWindowState
        Public Property Visible As Boolean
    End Class

    Public Class Window
        Public Property Zoom As Object
    End Class

    Public Class Workbooks
        Private ReadOnly Uygulama As Application
        Friend Sub New(uygulama As Application)
            Me.Uygulama = uygulama
        End Sub
        Public Function Add() As Workbook
            Return New Workbook(Uygulama)
        End Function
    End Class

    Public Class Workbook
        Public ReadOnly Property Application As Application
        Public ReadOnly Property Worksheets As New Sheets
        Friend Sub New(uygulama As Application)
            Application = uygulama
        End Sub
        ''' <summary>
        ''' FileFormat is ignored here, and only the first sheet's values are written. Excel's
        ''' SaveAs writes the workbook in the format that FileFormat names.
        ''' </summary>
        Public Sub SaveAs(Filename As Object, Optional FileFormat As Object = Nothing)
            Dim sayfa = Worksheets(1)
            Dim satırlar As New List(Of String)
            If sayfa.Değerler.Count > 0 Then
                Dim sonSatır = sayfa.Değerler.Keys.Max(Function(k) k.Item1)
                Dim sonSütun = sayfa.Değerler.Keys.Max(Function(k) k.Item2)
                For r = 1 To sonSatır
                    Dim hücreler As New List(Of String)
                    For c = 1 To sonSütun
                        Dim v As Object = Nothing
                        sayfa.Değerler.TryGetValue(Tuple.Create(r, c), v)
                        hücreler.Add(If(v Is Nothing, "", v.ToString()))
                    Next
                    satırlar.Add(String.Join(vbTab, hücreler))
                Next
            End If
            IO.File.WriteAllLines(CStr(Filename), satırlar)
        End Sub
    End Class

    Public Class Sheets
        Private ReadOnly Sayfa As New Worksheet
        ''' <summary>
        ''' Index is ignored: every index gives the same single worksheet. Excel returns the sheet
        ''' at that position or with that name, and fails for one that does not exist.
        ''' </summary>
        Default Public ReadOnly Property Item(Index As Object) As Worksheet
            Get
                Return Sayfa
            End Get
        End Property
    End Class

    Public Class Worksheet
        Friend ReadOnly Değerler As New Dictionary(Of Tuple(Of Integer, Integer), Object)
        Public ReadOnly Property PageSetup As New PageSetup
        Public ReadOnly Property Cells As Range
            Get
                Return New Range(Me, 1, 1)
            End Get
        End Property
        ''' <summary>A range given by two corner cells or by an address like "A2"; it stands for its top-left cell.</summary>
        Public Function Range(Cell1 As Object, Optional Cell2 As Object = Nothing) As Range
            If TypeOf Cell1 Is Range Then Return CType(Cell1, Range)
            Dim adres = CStr(Cell1).ToUpperInvariant()
            Dim sütun = 0, i = 0
            Do While i < adres.Length AndAlso Char.IsLetter(adres(i))
                sütun = sütun * 26 + AscW(adres(i)) - AscW("A"c) + 1
                i += 1
            Loop
            Return New Range(Me, CInt(adres.Substring(i)), sütun)
        End Function
    End Class

    Public Class Range
        Private ReadOnly Sayfa As Worksheet
        Private ReadOnly Satır, Sütun As Integer
        Friend Sub New(sayfa As Worksheet, satır As Integer, sütun As Integer)
            Me.Sayfa = sayfa
            Me.Satır = satır
            Me.Sütun = sütun
        End Sub
        ''' <summary>The cell at (RowIndex, ColumnIndex) counted from this range; setting it writes the cell's value.</summary>
        Default Public Property Item(RowIndex As Object, Optional ColumnIndex As Object = Nothing) As Object
            Get
                Return New Range(Sayfa, Satır + CInt(RowIndex) - 1, Sütun + CInt(If(ColumnIndex, 1)) - 1)
            End Get
            Set(value As Object)
                CType(Item(RowIndex, ColumnIndex), Range).Value = value
            End Set
        End Property
        Public Property Value As Object
            Get
                Dim v As Object = Nothing
                Sayfa.Değerler.TryGetValue(Tuple.Create(Satır, Sütun), v)
                Return v
            End Get
            Set(value As Object)
                Sayfa.Değerler(Tuple.Create(Satır, Sütun)) = value
            End Set
        End Property
        Public ReadOnly Property Font As New Font
        Public ReadOnly Property Borders As New Borders
        ''' <summary>
        ''' Returns this one-cell range itself, so a width or fit set through it reaches nothing
        ''' wider. In Excel it is the whole column that holds the range.
        ''' </summary>
        Public ReadOnly Property EntireColumn As Range
            Get
                Return Me
            End Get
        End Property
        Public Property WrapText As Object
        Public Property HorizontalAlignment As Object
        Public Property VerticalAlignment As Object
        Public Property Orientation As Object
        Public Property ColumnWidth As Object
        Public Property RowHeight As Object
        ''' <summary>
        ''' Merge, Select and AutoFit do nothing here. Excel merges the cells, selects the range and
        ''' resizes columns or rows to fit.
        ''' </summary>
        Public Sub Merge()
        End Sub
        Public Sub [Select]()
        End Sub
        Public Sub AutoFit()
        End Sub
    End Class

    Public Class Font
        Public Property Bold As Object
        Public Property Size As Object
    End Class

    Public Class Borders
        Public Property LineStyle As Object
    End Class

    Public Class PageSetup
        Public Property LeftHeader As String
        Public Property CenterHeader As String
        Public Property RightHeader As String
        Public Property LeftFooter As String
        Public Property CenterFooter As String
        Public Property RightFooter As String
        Public Property LeftMargin As Double
        Public Property RightMargin As Double
        Public Property TopMargin As Double
        Public Property BottomMargin As Double
        Public Property HeaderMargin As Double
        Public Property FooterMargin As Double
        Public Property PrintComments As XlPrintLocation
        Public Property Orientation As XlPageOrientation
        Public Property PaperSize As XlPaperSize
        Public Property Zoom As Object
        Public Property PrintErrors As XlPrintErrors
    End Class

End Namespace
