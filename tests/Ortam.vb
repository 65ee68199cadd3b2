Imports System.IO
Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Test set-up: starts the program the way its start command does, on a new database file, with
''' the Windows fonts the reports name served from Debian's fonts.
''' </summary>
Public Module Ortam
    Private ReadOnly Klasör As String = Path.Combine(Path.GetTempPath(), "ekders-tests")

    ''' <summary>The stamped copy each report is written to while the program runs as DEMO.</summary>
    Public ReadOnly DemoRaporu As String = Path.Combine(Application.StartupPath, "puantajdemorapor.pdf")

    Sub New()
        iTextSharp.text.pdf.PdfResourceFileCache.Set("C:\windows\fonts\tahoma.ttf", File.ReadAllBytes("/usr/share/fonts/truetype/dejavu/DejaVuSans.ttf"))
        iTextSharp.text.pdf.PdfResourceFileCache.Set("C:\windows\fonts\arial.ttf", File.ReadAllBytes("/usr/share/fonts/truetype/liberation/LiberationSans-Regular.ttf"))
        If Directory.Exists(Klasör) Then Directory.Delete(Klasör, True)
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

    ''' <summary>Clicks a button and returns the screen it opens.</summary>
    Public Function EkranıAç(Of T As Form)(düğme As Button) As T
        düğme.PerformClick()
        Application.DoEvents()
        Return Application.OpenForms.OfType(Of T)().First()
    End Function

    ''' <summary>Closes every open screen, then the main form, which closes the database.</summary>
    Public Sub Kapat()
        For Each f In Application.OpenForms.Cast(Of Form).Where(Function(x) Not TypeOf x Is AnaFrm2).ToList()
            If Not f.IsDisposed Then f.Close()
        Next
        Application.DoEvents()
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
        Return Kayıtlar(If(bağlantı, ptjModul.conn), "Select * from " & tablo, alan)
    End Function

    ''' <summary>Rows of a query on the open database, fields joined with "|".</summary>
    Public Function Kayıtlar(sorgu As String, ParamArray alanlar() As String) As List(Of String)
        Return Kayıtlar(ptjModul.conn, sorgu, alanlar)
    End Function

    ''' <summary>Rows of a query on the given connection, fields joined with "|".</summary>
    Public Function Kayıtlar(bağlantı As ADODB.Connection, sorgu As String, ParamArray alanlar() As String) As List(Of String)
        Dim r As New ADODB.Recordset, liste As New List(Of String)
        r.Open(sorgu, bağlantı, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)
        Do While Not r.EOF
            liste.Add(String.Join("|", alanlar.Select(Function(a) r.Fields(a).Value & "")))
            r.MoveNext()
        Loop
        r.Close()
        Return liste
    End Function

    ''' <summary>Writes a period file's staff list (aktifpersonel): each person's sıra, tcno, name and role.</summary>
    Public Sub DönemPersoneliYaz(dönemDosyası As String, personel As IEnumerable(Of String()))
        Dim dönem As New ADODB.Connection
        dönem.Open("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & dönemDosyası)
        dönem.Execute("Create TABLE aktifpersonel (sıra Text, personeltcno Text, personelad Text, personelgörev Text)")
        For Each p In personel
            dönem.Execute("insert into aktifpersonel values ('" & p(0) & "','" & p(1) & "','" & p(2) & "','" & p(3) & "')")
        Next
        dönem.Close()
    End Sub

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

    ''' <summary>Types a value into a cell the way the user does: edit, text, leave the cell.</summary>
    Public Sub HücreyeYaz(grid As DataGridView, satır As Integer, sütun As Integer, değer As String)
        grid.CurrentCell = grid.Rows(satır).Cells(sütun)
        grid.BeginEdit(True)
        grid.EditingControl.Text = değer
        grid.EndEdit()
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Runs the action while a timer closes every message box it opens; returns their captions. Given a
    ''' folder, a folder dialog (the form whose owner is Mono's FolderBrowserDialog) is answered with it.
    ''' </summary>
    Public Function Uyarılar(iş As Action, Optional klasör As String = Nothing) As List(Of String)
        Dim başlıklar As New List(Of String)
        Dim t As New Timer With {.Interval = 300}
        AddHandler t.Tick, Sub()
                               For Each m In Application.OpenForms.Cast(Of Form).Where(Function(x) x.Modal).ToList()
                                   Dim sahibi = m.GetType().GetField("owner", BindingFlags.Instance Or BindingFlags.NonPublic)
                                   If klasör IsNot Nothing AndAlso sahibi IsNot Nothing AndAlso TypeOf sahibi.GetValue(m) Is FolderBrowserDialog Then
                                       CType(sahibi.GetValue(m), FolderBrowserDialog).SelectedPath = klasör
                                       m.DialogResult = DialogResult.OK
                                   Else
                                       başlıklar.Add(m.Text)
                                       m.Close()
                                   End If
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

    ''' <summary>
    ''' Runs the action while a timer waits for the first modal window of the given type that it opens
    ''' (a message box or a dialog) and hands that window to yanıt; returns the window's caption.
    ''' </summary>
    Public Function Pencerede(Of T As Form)(iş As Action, yanıt As Action(Of T)) As String
        Dim başlık As String = Nothing
        Dim zamanlayıcı As New Timer With {.Interval = 100}
        AddHandler zamanlayıcı.Tick, Sub()
                                         Dim pencere = Application.OpenForms.OfType(Of T).FirstOrDefault(Function(x) x.Modal)
                                         If pencere Is Nothing Then Exit Sub
                                         zamanlayıcı.Stop()
                                         başlık = pencere.Text
                                         yanıt(pencere)
                                     End Sub
        zamanlayıcı.Start()
        Try
            iş()
        Finally
            zamanlayıcı.Stop()
            zamanlayıcı.Dispose()
        End Try
        Return başlık
    End Function

    ''' <summary>Runs the action and answers the message box it opens with the given result; returns the box's caption.</summary>
    Public Function Yanıtla(iş As Action, Optional sonuç As DialogResult = DialogResult.OK) As String
        Return Pencerede(Of Form)(iş, Sub(kutu) kutu.DialogResult = sonuç)
    End Function

    ''' <summary>Clicks a button; the platform cannot open the written document, which ends the click.</summary>
    Public Sub DüğmeyeBas(düğme As Button)
        Try
            düğme.PerformClick()
        Catch ex As System.ComponentModel.Win32Exception
            ' Mono cannot hand the written document to a viewer (README).
        End Try
        Application.DoEvents()
    End Sub

    ''' <summary>The text of a PDF file as pdftotext gives it in the given mode.</summary>
    Public Function PdfMetni(yol As String, Optional kip As String = "-layout") As String
        Dim p = Process.Start(New ProcessStartInfo("pdftotext", kip & " """ & yol & """ -") With {
                              .UseShellExecute = False, .RedirectStandardOutput = True, .StandardOutputEncoding = System.Text.Encoding.UTF8})
        Dim metin = p.StandardOutput.ReadToEnd()
        p.WaitForExit()
        Return metin
    End Function

    ''' <summary>
    ''' Clicks a report button with the demo copy emptied first, in place, as the next report meets it (so a
    ''' handle that a report left open fails here); returns the text of the copy it writes, or Nothing.
    ''' </summary>
    Public Function DemoRaporuYazdır(düğme As Button, Optional kip As String = "-layout") As String
        File.WriteAllBytes(DemoRaporu, {})
        DüğmeyeBas(düğme)
        If New FileInfo(DemoRaporu).Length = 0 Then Return Nothing
        Return PdfMetni(DemoRaporu, kip)
    End Function

    Public Function Satır(grid As DataGridView, hücre As Integer, değer As String) As Integer
        Return grid.Rows.Cast(Of DataGridViewRow).First(Function(r) r.Cells(hücre).Value & "" = değer).Index
    End Function

    Public Function Sütun(grid As DataGridView, başlık As String) As Integer
        Return grid.Columns.Cast(Of DataGridViewColumn).First(Function(c) c.HeaderText = başlık).Index
    End Function

    ''' <summary>The timesheet row of one person's pay code.</summary>
    Public Function PuantajSatırı(f As Frm11PuantajHesapla, tcno As String, kod As String) As DataGridViewRow
        Return f.GridPuantaj.Rows.Cast(Of DataGridViewRow).First(Function(r) r.Cells(1).Value & "" = tcno And r.Cells(4).Value & "" = kod)
    End Function
End Module
