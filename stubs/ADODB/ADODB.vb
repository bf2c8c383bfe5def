' Stand-in for Microsoft's ADODB COM library over the Jet engine, written for this program:
' the same names, done over SQLite through Mono.Data.Sqlite. Only what the program calls.
Imports System.Collections.Generic
Imports System.IO
Imports System.Text
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace ADODB

    Public Enum CursorTypeEnum
        adOpenUnspecified = -1
        adOpenForwardOnly = 0
        adOpenKeyset = 1
        adOpenDynamic = 2
        adOpenStatic = 3
    End Enum

    Public Enum LockTypeEnum
        adLockUnspecified = -1
        adLockReadOnly = 1
        adLockPessimistic = 2
        adLockOptimistic = 3
        adLockBatchOptimistic = 4
    End Enum

    Public Enum CursorLocationEnum
        adUseServer = 2
        adUseClient = 3
    End Enum

    Public Enum DataTypeEnum
        adEmpty = 0
        adInteger = 3
        adDouble = 5
        adCurrency = 6
        adBoolean = 11
        adBigInt = 20
        adWChar = 130
        adVarChar = 200
        adVarWChar = 202
    End Enum

    Public Enum ParameterDirectionEnum
        adParamInput = 1
    End Enum

    Public Class Connection
        Public Property ConnectionString As String = ""
        ''' <summary>
        ''' Stored only: nothing in this stub reads it, and every recordset is read wholly into
        ''' memory whatever the location.
        ''' </summary>
        Public Property CursorLocation As CursorLocationEnum = CursorLocationEnum.adUseServer
        Friend Db As SqliteConnection

        ' Opens the SQLite file named by "Data Source=" of the Jet connection string (the rest is ignored).
        Public Sub Open(Optional ConnectionString As String = "")
            If ConnectionString <> "" Then Me.ConnectionString = ConnectionString
            Dim m = Regex.Match(Me.ConnectionString, "Data Source\s*=\s*([^;]*)", RegexOptions.IgnoreCase)
            Dim dbPath = m.Groups(1).Value.Trim()
            If Path.DirectorySeparatorChar = "/"c Then dbPath = dbPath.Replace("\", "/")
            If Not File.Exists(dbPath) Then Throw New FileNotFoundException("Could not find file '" & dbPath & "'.", dbPath)
            Db = New SqliteConnection("Data Source=" & dbPath)
            Db.Open()
        End Sub

        Public Sub Close()
            If Db IsNot Nothing Then Db.Close() : Db = Nothing
        End Sub

        ' Runs a statement; a SELECT gives back an opened read-only Recordset, anything else Nothing.
        Public Function Execute(CommandText As String, Optional ByRef RecordsAffected As Object = Nothing, Optional Options As Integer = -1) As Recordset
            ' Options is ignored, and a statement counts as row-returning only when it starts with
            ' SELECT. ADO follows Options and returns a closed Recordset, not Nothing, for a
            ' statement that returns no rows. RecordsAffected is never set for a SELECT.
            If Regex.IsMatch(CommandText, "^\s*SELECT\s", RegexOptions.IgnoreCase) Then
                Dim rs As New Recordset
                rs.Open(CommandText, Me)
                Return rs
            End If
            Using c = NewCommand(CommandText, Nothing)
                RecordsAffected = c.ExecuteNonQuery()
            End Using
            Return Nothing
        End Function

        ' Jet's dialect to SQLite's, "?" placeholders to @p0, @p1... bound to the values given.
        Friend Function NewCommand(sql As String, values As IList(Of Object)) As SqliteCommand
            If Db Is Nothing Then Throw New InvalidOperationException("The connection is closed.")
            sql = Regex.Replace(sql, "^\s*DELETE\s+(\[?\w+\]?\.)?\*\s+FROM\b", "DELETE FROM", RegexOptions.IgnoreCase)
            If Regex.IsMatch(sql, "^\s*(CREATE|ALTER)\s", RegexOptions.IgnoreCase) Then
                ' Every COUNTER column becomes the table's SQLite primary key, whether or not
                ' PRIMARY KEY follows it; in Jet a COUNTER is an autonumber that is a key only
                ' when it is declared as one.
                sql = Regex.Replace(sql, "\bCOUNTER\b(\s+PRIMARY\s+KEY)?", "INTEGER PRIMARY KEY AUTOINCREMENT", RegexOptions.IgnoreCase)
            End If
            Dim sb As New StringBuilder, quote As Char = Nothing, k = 0
            For Each ch In sql
                If quote <> Nothing Then
                    If ch = quote Then quote = Nothing
                ElseIf ch = "'"c OrElse ch = """"c Then
                    quote = ch
                ElseIf ch = "["c Then
                    quote = "]"c
                ElseIf ch = "?"c Then
                    sb.Append("@p" & k) : k += 1 : Continue For
                End If
                sb.Append(ch)
            Next
            Dim c = Db.CreateCommand()
            c.CommandText = sb.ToString()
            If values IsNot Nothing Then
                For i = 0 To values.Count - 1
                    Dim v = values(i)
                    If v Is Nothing Then v = DBNull.Value
                    If TypeOf v Is Boolean Then v = If(CBool(v), 1L, 0L)
                    c.Parameters.Add(New SqliteParameter("@p" & i, v))
                Next
            End If
            Return c
        End Function
    End Class

    Public Class Parameter
        Public Property Name As String
        Public Property Type As DataTypeEnum
        Public Property Direction As ParameterDirectionEnum
        Public Property Size As Integer
        Public Property Value As Object
    End Class

    Public Class Parameters
        Inherits List(Of Parameter)
        Public Sub Append(p As Parameter)
            Add(p)
        End Sub
    End Class

    Public Class Command
        Public Property ActiveConnection As Connection
        Public Property CommandText As String = ""
        Public ReadOnly Property Parameters As New Parameters

        Public Function CreateParameter(Optional Name As String = "", Optional Type As DataTypeEnum = DataTypeEnum.adEmpty,
                                        Optional Direction As ParameterDirectionEnum = ParameterDirectionEnum.adParamInput,
                                        Optional Size As Integer = 0, Optional Value As Object = Nothing) As Parameter
            Return New Parameter With {.Name = Name, .Type = Type, .Direction = Direction, .Size = Size, .Value = Value}
        End Function

        Friend Function Values() As List(Of Object)
            ' Only each parameter's Value is bound, by position. Type, Size and Direction are
            ' stored but unused, whereas ADO converts and checks the value by them.
            Return Parameters.ConvertAll(Function(p) p.Value)
        End Function
    End Class

    Public Class Field
        Private ReadOnly rs As Recordset
        Private ReadOnly index As Integer
        Public ReadOnly Property Name As String
        ' Not in ADO: the .NET type of the column, for the OleDbDataAdapter stand-in.
        Public ReadOnly Property NetType As Type

        Friend Sub New(rs As Recordset, index As Integer, name As String, type As Type)
            Me.rs = rs : Me.index = index : Me.Name = name : NetType = type
        End Sub

        Public Property Value As Object
            Get
                Return rs.CurrentRow()(index)
            End Get
            Set(v As Object)
                If v Is Nothing OrElse IsDBNull(v) Then
                    v = DBNull.Value
                ElseIf NetType IsNot GetType(Object) AndAlso v.GetType() IsNot NetType Then
                    v = CTypeDynamic(v, NetType)
                End If
                rs.CurrentRow()(index) = v
                rs.Changed.Add(index)
            End Set
        End Property
    End Class

    Public Class Fields
        Inherits List(Of Field)
        Private ReadOnly byName As New Dictionary(Of String, Integer)(StringComparer.OrdinalIgnoreCase)

        Friend Sub AddField(f As Field)
            If Not byName.ContainsKey(f.Name) Then byName.Add(f.Name, Count)
            Add(f)
        End Sub

        Friend Function IndexOfName(name As String) As Integer
            Dim i As Integer
            Return If(byName.TryGetValue(name, i), i, -1)
        End Function

        ' By position or by name (any case; with duplicate names, the first).
        Default Public Overloads ReadOnly Property Item(Index As Object) As Field
            Get
                If TypeOf Index Is String Then
                    Dim i = IndexOfName(CStr(Index))
                    If i >= 0 Then Return MyBase.Item(i)
                    Throw New IndexOutOfRangeException("Item cannot be found in the collection corresponding to the requested name or ordinal: " & CStr(Index))
                End If
                Return MyBase.Item(CInt(Index))
            End Get
        End Property
    End Class

    ' The whole result is read into memory on Open. A recordset opened with a lock other than
    ' read-only on a single table also reads each row's rowid, so Update can find the row again.
    Public Class Recordset
        Private conn As Connection
        Private table As String
        Private rows As New List(Of Object())
        Private pos As Integer
        Private adding As Boolean
        Friend Changed As New HashSet(Of Integer)
        Public ReadOnly Property Fields As Fields = New Fields

        Default Public ReadOnly Property Item(Index As Object) As Field
            Get
                Return Fields(Index)
            End Get
        End Property

        Public Sub Open(Optional Source As Object = Nothing, Optional ActiveConnection As Object = Nothing,
                        Optional CursorType As CursorTypeEnum = CursorTypeEnum.adOpenUnspecified,
                        Optional LockType As LockTypeEnum = LockTypeEnum.adLockUnspecified, Optional Options As Integer = -1)
            Dim sql As String, values As List(Of Object) = Nothing
            If TypeOf Source Is Command Then
                Dim cmd = CType(Source, Command)
                conn = cmd.ActiveConnection : sql = cmd.CommandText : values = cmd.Values()
            Else
                conn = CType(ActiveConnection, Connection) : sql = CStr(Source)
            End If
            rows.Clear() : _Fields = New Fields : Changed.Clear() : pos = 0 : adding = False : table = Nothing
            Dim m = Regex.Match(sql, "\bFROM\s+\[?(\w+)\]?", RegexOptions.IgnoreCase)
            If m.Success Then table = m.Groups(1).Value
            ' CursorType is ignored. Rowids are read, so that existing rows can be updated, only
            ' with a lock above read-only on one plain table: no join, grouping, DISTINCT, UNION
            ' or list of tables. AddNew still inserts on a read-only recordset, where ADO refuses
            ' it.
            Dim keyed = LockType > LockTypeEnum.adLockReadOnly AndAlso table IsNot Nothing AndAlso
                        Not Regex.IsMatch(sql, "\b(JOIN|GROUP\s+BY|DISTINCT|UNION)\b|\bFROM\s+\[?\w+\]?\s*,", RegexOptions.IgnoreCase)
            If keyed Then sql = Regex.Replace(sql, "^\s*SELECT\s", "SELECT rowid AS [__rowid], ", RegexOptions.IgnoreCase)
            Dim first = If(keyed, 1, 0)
            Using c = conn.NewCommand(sql, values), r = c.ExecuteReader()
                For i = first To r.FieldCount - 1
                    Fields.AddField(New Field(Me, i - first, r.GetName(i), r.GetFieldType(i)))
                Next
                Do While r.Read()
                    Dim row(Fields.Count) As Object ' last slot: the rowid, when keyed
                    For i = first To r.FieldCount - 1
                        row(i - first) = r.GetValue(i)
                    Next
                    If keyed Then row(Fields.Count) = r.GetValue(0)
                    rows.Add(row)
                Loop
            End Using
        End Sub

        Public ReadOnly Property EOF As Boolean
            Get
                Return pos >= rows.Count
            End Get
        End Property

        Public Sub MoveNext()
            If Changed.Count > 0 OrElse adding Then Update()
            pos += 1
        End Sub

        Friend Function CurrentRow() As Object()
            If EOF Then Throw New InvalidOperationException("Either BOF or EOF is True, or the current record has been deleted.")
            Return rows(pos)
        End Function

        Public Sub AddNew()
            If Changed.Count > 0 OrElse adding Then Update()
            Dim row(Fields.Count) As Object
            For i = 0 To Fields.Count - 1
                row(i) = DBNull.Value
            Next
            rows.Add(row)
            pos = rows.Count - 1
            adding = True
        End Sub

        ' Inserts the new row (only the fields given a value) or updates the current one by its
        ' rowid, then reads the row back, so an autonumber ID and the stored types show.
        Public Sub Update()
            Dim row = CurrentRow()
            If Not adding AndAlso Changed.Count = 0 Then Return
            Dim cols As New List(Of String), values As New List(Of Object)
            For Each i In Changed
                cols.Add("[" & Fields(i).Name & "]")
                values.Add(row(i))
            Next
            Dim rowid As Object = row(Fields.Count)
            If adding Then
                Dim sql = If(cols.Count = 0, "INSERT INTO [" & table & "] DEFAULT VALUES",
                    "INSERT INTO [" & table & "] (" & String.Join(", ", cols) & ") VALUES (" & String.Join(", ", cols.ConvertAll(Function(x) "?")) & ")")
                Using c = conn.NewCommand(sql, values)
                    c.ExecuteNonQuery()
                End Using
                Using c = conn.NewCommand("SELECT last_insert_rowid()", Nothing)
                    rowid = c.ExecuteScalar()
                End Using
            Else
                If rowid Is Nothing Then Throw New InvalidOperationException("The recordset is read-only.")
                values.Add(rowid)
                Using c = conn.NewCommand("UPDATE [" & table & "] SET " & String.Join(", ", cols.ConvertAll(Function(x) x & " = ?")) & " WHERE rowid = ?", values)
                    c.ExecuteNonQuery()
                End Using
            End If
            Using c = conn.NewCommand("SELECT * FROM [" & table & "] WHERE rowid = ?", New Object() {rowid}), r = c.ExecuteReader()
                If r.Read() Then
                    For i = 0 To r.FieldCount - 1
                        Dim k = Fields.IndexOfName(r.GetName(i))
                        If k >= 0 Then row(k) = r.GetValue(i)
                    Next
                End If
            End Using
            row(Fields.Count) = rowid
            Changed.Clear()
            adding = False
        End Sub

        ' Edits not yet saved with Update are dropped.
        Public Sub Close()
            ' ADO raises an error instead when Close is called while an edit is still in progress.
            rows.Clear() : _Fields = New Fields : Changed.Clear() : pos = 0 : adding = False : conn = Nothing
        End Sub
    End Class

End Namespace
