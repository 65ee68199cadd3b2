' Stand-in for ADODB (Microsoft ActiveX Data Objects, COM over Access/Jet): the Connection,
' Recordset, Command and enum members that the program calls, backed by SQLite through
' Mono.Data.Sqlite. The database is the file named after "Data Source=" in the Jet connection
' string (provider and password are ignored; a missing file is created). A recordset reads its
' whole result at Open. For a plain "select * from T [where/order ...]" the rowid is read too
' (hidden from Fields), so AddNew/Update can insert into T and Update can change the current row.
' The SQL is run as written, except that bare names starting with a digit (2024_MART, 29ekim,
' 1) are put in [ ] where SQLite would reject them.
Imports System.Collections.Generic
Imports System.Linq
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace ADODB

    Public Enum CursorTypeEnum
        adOpenDynamic = 2
    End Enum

    Public Enum LockTypeEnum
        adLockOptimistic = 3
    End Enum

    Public Enum DataTypeEnum
        adVarWChar = 202
    End Enum

    Public Enum ParameterDirectionEnum
        adParamInput = 1
    End Enum

    Public Enum SchemaEnum
        adSchemaTables = 20
    End Enum

    Public Class Connection
        Friend Db As SqliteConnection

        Public Sub Open(ConnectionString As String)
            Dim m = Regex.Match(ConnectionString, "Data Source\s*=\s*([^;]*)", RegexOptions.IgnoreCase)
            If Not m.Success Then Throw New ArgumentException("No Data Source in connection string.")
            Db = New SqliteConnection("Data Source=" & m.Groups(1).Value.Trim() & ";Version=3")
            Db.Open()
        End Sub

        Public Sub Close()
            Db.Close()
            Db = Nothing
        End Sub

        Public Sub Execute(CommandText As String)
            Using c = NewCommand(Db, CommandText, Nothing)
                c.ExecuteNonQuery()
            End Using
        End Sub

        ' A transaction over the connection's later work: CommitTrans keeps it, RollbackTrans undoes it.
        Public Function BeginTrans() As Integer
            Execute("begin")
            Return 1
        End Function

        Public Sub CommitTrans()
            Execute("commit")
        End Sub

        Public Sub RollbackTrans()
            Execute("rollback")
        End Sub

        ' Only adSchemaTables is used: one row per table, its name in TABLE_NAME.
        Public Function OpenSchema(Schema As SchemaEnum) As Recordset
            Dim rs As New Recordset
            rs.Load(Db, "select name as TABLE_NAME from sqlite_master where type='table' and name not like 'sqlite!_%' escape '!' order by name", Nothing)
            Return rs
        End Function

        ' Quotes a bare name that starts with a digit after FROM/TABLE/INTO/UPDATE/JOIN/ADD [COLUMN],
        ' and in the column list of CREATE; text inside '...' is left alone.
        Private Shared ReadOnly Bare As New Regex("'(?:[^']|'')*'|\b((?:from|table|into|update|join|add(?:\s+column)?)\s+)(\d\w*)", RegexOptions.IgnoreCase)

        Friend Shared Function FixSql(sql As String) As String
            sql = Bare.Replace(sql, Function(m) If(m.Groups(2).Success, m.Groups(1).Value & "[" & m.Groups(2).Value & "]", m.Value))
            If Regex.IsMatch(sql, "^\s*create\s", RegexOptions.IgnoreCase) Then sql = Regex.Replace(sql, "([(,]\s*)(\d\w*)(?=\s)", "$1[$2]")
            Return sql
        End Function

        Friend Shared Function NewCommand(db As SqliteConnection, sql As String, values As IEnumerable(Of Object)) As SqliteCommand
            Dim c As New SqliteCommand(FixSql(sql), db)
            If values IsNot Nothing Then
                For Each v In values
                    c.Parameters.Add(New SqliteParameter With {.Value = v})
                Next
            End If
            Return c
        End Function

        ' Columns are Text, so values go in as strings; Nothing and DBNull become NULL.
        Friend Shared Function ToDb(v As Object) As Object
            If v Is Nothing OrElse TypeOf v Is DBNull Then Return DBNull.Value
            Return CStr(v)
        End Function
    End Class

    Public Class Parameter
        Public Property Value As Object
    End Class

    Public Class Parameters
        Friend ReadOnly Items As New List(Of Parameter)

        Public Sub Append(Obj As Parameter)
            Items.Add(Obj)
        End Sub
    End Class

    ' CommandText uses positional ? marks, filled in the order the parameters were appended.
    Public Class Command
        Public Property ActiveConnection As Connection
        Public Property CommandText As String
        Public ReadOnly Property Parameters As New Parameters

        Public Function CreateParameter(Name As String, Type As DataTypeEnum, Direction As ParameterDirectionEnum, Size As Integer, Value As Object) As Parameter
            Return New Parameter With {.Value = Value}
        End Function
    End Class

    Public Class Field
        Private ReadOnly rs As Recordset
        Friend ReadOnly Index As Integer
        Friend Changed As Boolean
        Friend NewValue As Object

        Friend Sub New(owner As Recordset, i As Integer)
            rs = owner
            Index = i
        End Sub

        Public ReadOnly Property Name As String
            Get
                Return rs.Names(Index)
            End Get
        End Property

        Public Property Value As Object
            Get
                If Changed Then Return NewValue
                If rs.Adding Then Return DBNull.Value
                Return rs.CurrentRow()(Index)
            End Get
            Set(v As Object)
                If Not rs.Adding Then rs.CurrentRow()
                NewValue = v
                Changed = True
            End Set
        End Property
    End Class

    Public Class Fields
        Friend ReadOnly List As New List(Of Field)

        Public ReadOnly Property Count As Integer
            Get
                Return List.Count
            End Get
        End Property

        ' A String is a field name, even "7"; a number is a position. Names match ignoring case as
        ' Jet does, Turkish letters included (I, ı, İ and i are taken as one letter).
        Default Public ReadOnly Property Item(Index As Object) As Field
            Get
                If TypeOf Index Is String Then
                    Dim s = CStr(Index)
                    Dim f = List.FirstOrDefault(Function(x) x.Name = s)
                    If f Is Nothing Then f = List.FirstOrDefault(Function(x) Fold(x.Name) = Fold(s))
                    If f IsNot Nothing Then Return f
                ElseIf IsNumeric(Index) Then
                    Dim i = CInt(Index)
                    If i >= 0 AndAlso i < List.Count Then Return List(i)
                End If
                Throw New IndexOutOfRangeException("Item cannot be found in the collection corresponding to the requested name or ordinal: " & CStr(Index))
            End Get
        End Property

        Private Shared Function Fold(s As String) As String
            Return s.Replace("İ", "i").Replace("I", "i").Replace("ı", "i").ToLowerInvariant()
        End Function
    End Class

    Public Class Recordset
        Friend Names As List(Of String)
        Private rows As List(Of Object())
        Private rowIds As List(Of Long)
        Private pos As Integer
        Friend Adding As Boolean
        Private table As String
        Private db As SqliteConnection
        Private flds As Fields

        ' Source is SQL text or a Command (its connection and parameters are then used). SQL that
        ' returns no rows (UPDATE, DELETE, ...) is run and leaves an empty recordset.
        Public Sub Open(Source As Object, Optional ActiveConnection As Object = Nothing, Optional CursorType As CursorTypeEnum = -1, Optional LockType As LockTypeEnum = -1, Optional Options As Integer = -1)
            If TypeOf Source Is Command Then
                Dim cmd = DirectCast(Source, Command)
                Load(cmd.ActiveConnection.Db, cmd.CommandText, cmd.Parameters.Items.Select(Function(p) Connection.ToDb(p.Value)))
            Else
                Load(DirectCast(ActiveConnection, Connection).Db, CStr(Source), Nothing)
            End If
        End Sub

        Friend Sub Load(conn As SqliteConnection, sql As String, values As IEnumerable(Of Object))
            db = conn
            Names = New List(Of String)
            rows = New List(Of Object())
            rowIds = New List(Of Long)
            pos = 0
            Adding = False
            table = Nothing
            Dim m = Regex.Match(Connection.FixSql(sql), "^\s*select\s+\*\s+from\s+(\[[^\]]+\]|[^\s;\[]+)\s*(;|where\b|order\b|$)", RegexOptions.IgnoreCase)
            Dim first = 0
            If m.Success Then
                table = m.Groups(1).Value.Trim("["c, "]"c)
                sql = Regex.Replace(sql, "^\s*select\s+\*", "select rowid as __rid, *", RegexOptions.IgnoreCase)
                first = 1
            End If
            Using c = Connection.NewCommand(db, sql, values), r = c.ExecuteReader()
                For i = first To r.FieldCount - 1
                    Names.Add(r.GetName(i))
                Next
                While r.Read()
                    Dim row(Names.Count - 1) As Object
                    For i = 0 To Names.Count - 1
                        row(i) = r.GetValue(i + first)
                    Next
                    rows.Add(row)
                    If first = 1 Then rowIds.Add(Convert.ToInt64(r.GetValue(0)))
                End While
            End Using
            flds = New Fields
            For i = 0 To Names.Count - 1
                flds.List.Add(New Field(Me, i))
            Next
        End Sub

        Public Sub Close()
            rows = Nothing
            flds = Nothing
            Adding = False
        End Sub

        Public ReadOnly Property EOF As Boolean
            Get
                Return Not Adding AndAlso pos >= rows.Count
            End Get
        End Property

        Public ReadOnly Property BOF As Boolean
            Get
                Return Not Adding AndAlso rows.Count = 0
            End Get
        End Property

        Public ReadOnly Property Fields As Fields
            Get
                Return flds
            End Get
        End Property

        Default Public ReadOnly Property Item(Index As Object) As Field
            Get
                Return flds(Index)
            End Get
        End Property

        Friend Function CurrentRow() As Object()
            If pos >= rows.Count Then Throw New InvalidOperationException("Either BOF or EOF is True, or the current record has been deleted. Requested operation requires a current record.")
            Return rows(pos)
        End Function

        ' As in ADO, moving first saves a pending edit.
        Public Sub MoveFirst()
            Update()
            If rows.Count = 0 Then CurrentRow()
            pos = 0
        End Sub

        Public Sub MoveNext()
            Update()
            CurrentRow()
            pos += 1
        End Sub

        Public Sub AddNew()
            Update()
            Adding = True
        End Sub

        ' Writes the changed fields: a new row after AddNew, else the current row (by its rowid).
        ' With nothing changed it does nothing.
        Public Sub Update()
            Dim ch = flds.List.Where(Function(f) f.Changed).ToList()
            If ch.Count > 0 Then
                If table Is Nothing Then Throw New NotSupportedException("Update needs a recordset opened with ""select * from <table>"".")
                Dim values = ch.Select(Function(f) Connection.ToDb(f.NewValue)).ToList()
                Dim sql As String
                If Adding Then
                    sql = "insert into [" & table & "] (" & String.Join(", ", ch.Select(Function(f) "[" & f.Name & "]")) & ") values (" & String.Join(", ", ch.Select(Function(f) "?")) & ")"
                Else
                    sql = "update [" & table & "] set " & String.Join(", ", ch.Select(Function(f) "[" & f.Name & "]=?")) & " where rowid=?"
                    values.Add(rowIds(pos))
                End If
                Using c = Connection.NewCommand(db, sql, values)
                    c.ExecuteNonQuery()
                End Using
                If Adding Then
                    Dim row(Names.Count - 1) As Object
                    For i = 0 To row.Length - 1
                        row(i) = DBNull.Value
                    Next
                    rows.Add(row)
                    Using c As New SqliteCommand("select last_insert_rowid()", db)
                        rowIds.Add(Convert.ToInt64(c.ExecuteScalar()))
                    End Using
                    pos = rows.Count - 1
                End If
                For i = 0 To ch.Count - 1
                    rows(pos)(ch(i).Index) = values(i)
                    ch(i).Changed = False
                    ch(i).NewValue = Nothing
                Next
            End If
            Adding = False
        End Sub
    End Class

End Namespace
