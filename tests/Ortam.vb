Imports System.IO
Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Test set-up: starts the program the way its start command does, on a new database file, with
''' the Windows fonts the reports name served from Debian's fonts.
''' </summary>
Public Module Ortam
    Private ReadOnly Klasör As String = Path.Combine(Path.GetTempPath(), "ekders-tests")

    Sub New()
        iTextSharp.text.pdf.PdfResourceFileCache.Set("C:\windows\fonts\tahoma.ttf", File.ReadAllBytes("/usr/share/fonts/truetype/dejavu/DejaVuSans.ttf"))
        iTextSharp.text.pdf.PdfResourceFileCache.Set("C:\windows\fonts\arial.ttf", File.ReadAllBytes("/usr/share/fonts/truetype/liberation/LiberationSans-Regular.ttf"))
        Directory.CreateDirectory(Klasör)
    End Sub

    ''' <summary>A path for a database file that does not exist yet.</summary>
    Public Function YeniDosya(ad As String) As String
        Return Path.Combine(Klasör, ad & "-" & Guid.NewGuid().ToString("N") & ".db")
    End Function

    ''' <summary>Starts the main form on the given database file, as the program's start does.</summary>
    Public Function Başlat(veritabanı As String) As AnaFrm2
        ptjModul.AccYolu = veritabanı
        Dim f = EKDERS_PUANTAJ.My.MyProject.Forms.AnaFrm2
        f.Show()
        Application.DoEvents()
        Return f
    End Function

    ''' <summary>Closes the main form, which closes the database.</summary>
    Public Sub Kapat()
        EKDERS_PUANTAJ.My.MyProject.Forms.AnaFrm2.Close()
        Application.DoEvents()
        ptjModul.AccYolu = ""
    End Sub

    ''' <summary>Adds a row to a table of the open database: field name, value, field name, value...</summary>
    Public Sub Ekle(tablo As String, ParamArray alanDeğer() As Object)
        Dim r As New ADODB.Recordset
        r.Open("Select * from " & tablo, ptjModul.conn, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)
        r.AddNew()
        For i = 0 To alanDeğer.Length - 1 Step 2
            r.Fields(alanDeğer(i)).Value = alanDeğer(i + 1)
        Next
        r.Update()
        r.Close()
    End Sub

    ''' <summary>The values of one field of a table, in storage order.</summary>
    Public Function Değerler(tablo As String, alan As String, Optional bağlantı As ADODB.Connection = Nothing) As List(Of String)
        Dim r As New ADODB.Recordset, liste As New List(Of String)
        r.Open("Select * from " & tablo, If(bağlantı, ptjModul.conn), ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)
        Do While Not r.EOF
            liste.Add(r.Fields(alan).Value & "")
            r.MoveNext()
        Loop
        r.Close()
        Return liste
    End Function

    ' Raises a grid event the way the grid does on a mouse action (protected On... method).
    Public Sub Olay(grid As DataGridView, ad As String, e As EventArgs)
        GetType(DataGridView).GetMethod(ad, BindingFlags.NonPublic Or BindingFlags.Instance, Nothing, {e.GetType()}, Nothing).Invoke(grid, {e})
        Application.DoEvents()
    End Sub

    ' A left click makes the cell current and raises CellClick.
    Public Sub Tıkla(grid As DataGridView, satır As Integer, sütun As Integer)
        grid.CurrentCell = grid.Rows(satır).Cells(sütun)
        Olay(grid, "OnCellClick", New DataGridViewCellEventArgs(sütun, satır))
    End Sub

    Public Sub ÇiftTıkla(grid As DataGridView, satır As Integer, sütun As Integer)
        Tıkla(grid, satır, sütun)
        Olay(grid, "OnCellDoubleClick", New DataGridViewCellEventArgs(sütun, satır))
    End Sub

    ' A right click does not move the current cell; the handler is given the clicked cell.
    Public Sub SağTıkla(grid As DataGridView, satır As Integer, sütun As Integer)
        Olay(grid, "OnCellMouseClick", New DataGridViewCellMouseEventArgs(sütun, satır, 5, 5, New MouseEventArgs(MouseButtons.Right, 1, 5, 5, 0)))
    End Sub

    ' Runs the action while a timer closes every message box it opens; returns their captions.
    Public Function Uyarılar(iş As Action) As List(Of String)
        Dim başlıklar As New List(Of String)
        Dim t As New Timer With {.Interval = 300}
        AddHandler t.Tick, Sub()
                               For Each m In Application.OpenForms.Cast(Of Form).Where(Function(x) x.Modal).ToList()
                                   başlıklar.Add(m.Text)
                                   m.Close()
                               Next
                           End Sub
        t.Start()
        Try
            iş()
        Finally
            t.Stop()
            t.Dispose()
        End Try
        Return başlıklar
    End Function

    Public Function Satır(grid As DataGridView, hücre As Integer, değer As String) As Integer
        Return grid.Rows.Cast(Of DataGridViewRow).First(Function(r) r.Cells(hücre).Value & "" = değer).Index
    End Function

    Public Function Sütun(grid As DataGridView, başlık As String) As Integer
        Return grid.Columns.Cast(Of DataGridViewColumn).First(Function(c) c.HeaderText = başlık).Index
    End Function
End Module
