' Stand-in for System.Data.OleDb and the Jet engine behind music.mdb, which Mono does not provide:
' the classes below take the Jet connection string as it is and hand on to Mono.Data.Sqlite, where
' music.mdb is an SQLite file. They translate only what the program's Jet SQL needs (TOP n and
' ALTER COLUMN), and open the file only while a connection is open.
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Public NotInheritable Class OleDbSchemaGuid
        Public Shared ReadOnly Columns As New Guid("c8b52214-5cf3-11ce-ade5-00aa0044773d")
    End Class

    Public Class OleDbConnection
        Implements IDisposable
        Friend ReadOnly Inner As New SqliteConnection
        Private jetString As String

        Public Sub New(Optional ByVal connectionString As String = "")
            If connectionString <> "" Then Me.ConnectionString = connectionString
        End Sub

        Public Property ConnectionString() As String
            Get
                Return jetString
            End Get
            Set(ByVal value As String)
                jetString = value
                Inner.ConnectionString = "Data Source=" & DataSource() & ";Version=3;FailIfMissing=True;Pooling=False"
            End Set
        End Property

        ''' <summary>The Data Source of the Jet string, |DataDirectory| being the program's folder.</summary>
        Friend Function DataSource() As String
            Dim source As String = ConnectionString.Split(";"c).Select(Function(p) p.Trim()).First(Function(p) p.StartsWith("Data Source=", StringComparison.OrdinalIgnoreCase)).Substring(12)
            Dim folder As String = If(TryCast(AppDomain.CurrentDomain.GetData("DataDirectory"), String), AppDomain.CurrentDomain.BaseDirectory)
            Return IO.Path.Combine(folder, source.Replace("|DataDirectory|", "").TrimStart("\"c, "/"c))
        End Function

        Public Sub Open()
            ' Calling Open on a connection that is already open does nothing here, unlike
            ' OleDbConnection, which throws InvalidOperationException.
            If Inner.State <> ConnectionState.Open Then Inner.Open()
        End Sub

        Public Sub Close()
            Inner.Close()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Inner.Dispose()
        End Sub

        ''' <summary>The Columns rowset: column 13 is CHARACTER_MAXIMUM_LENGTH, the n of a declared
        ''' varchar(n) or Jet's memo length for memo and text.</summary>
        Public Function GetOleDbSchemaTable(ByVal schema As Guid, ByVal restrictions As Object()) As DataTable
            Dim result As New DataTable("Columns")
            For Each name As String In {"TABLE_CATALOG", "TABLE_SCHEMA", "TABLE_NAME", "COLUMN_NAME", "COLUMN_GUID", "COLUMN_PROPID", "ORDINAL_POSITION", "COLUMN_HASDEFAULT", "COLUMN_DEFAULT", "COLUMN_FLAGS", "IS_NULLABLE", "DATA_TYPE", "TYPE_GUID", "CHARACTER_MAXIMUM_LENGTH"}
                result.Columns.Add(name, If(name = "CHARACTER_MAXIMUM_LENGTH" OrElse name = "ORDINAL_POSITION", GetType(Long), GetType(Object)))
            Next
            ' Whatever schema Guid is passed, the Columns rowset for restrictions(2) is returned,
            ' and restrictions must name a table. DATA_TYPE holds the declared SQLite type name as
            ' text, not the integer OLE DB type code that OleDbConnection gives.
            Dim table As String = CStr(restrictions(2))
            Using command As New SqliteCommand("PRAGMA table_info(""" & table.Replace("""", """""") & """)", Inner), reader As SqliteDataReader = command.ExecuteReader()
                While reader.Read()
                    Dim column As String = reader.GetString(1)
                    If restrictions.Length > 3 AndAlso restrictions(3) IsNot Nothing AndAlso Not String.Equals(column, CStr(restrictions(3)), StringComparison.OrdinalIgnoreCase) Then Continue While
                    Dim type As String = reader.GetString(2)
                    Dim width As Match = Regex.Match(type, "\((\d+)\)")
                    Dim length As Object = If(width.Success, CLng(width.Groups(1).Value), If(Regex.IsMatch(type, "memo|text|char", RegexOptions.IgnoreCase), CObj(536870910L), DBNull.Value))
                    result.Rows.Add(Nothing, Nothing, table, column, Nothing, Nothing, reader.GetInt64(0) + 1, Nothing, Nothing, Nothing, reader.GetInt64(3) = 0, type, Nothing, length)
                End While
            End Using
            Return result
        End Function
    End Class

    Public Class OleDbCommand
        Friend ReadOnly Inner As SqliteCommand
        Private ReadOnly connection As OleDbConnection

        Public Sub New(ByVal commandText As String, ByVal connection As OleDbConnection)
            Me.connection = connection
            Inner = New SqliteCommand(Translate(commandText), connection.Inner)
        End Sub

        ''' <summary>Jet's TOP n becomes LIMIT n.</summary>
        Friend Shared Function Translate(ByVal sql As String) As String
            Dim top As Match = Regex.Match(sql, "^\s*select\s+top\s+(\d+)\s+(.*)$", RegexOptions.IgnoreCase Or RegexOptions.Singleline)
            Return If(top.Success, "SELECT " & top.Groups(2).Value & " LIMIT " & top.Groups(1).Value, sql)
        End Function

        ''' <summary>SQLite has no ALTER COLUMN: the column's declared type is changed in the
        ''' stored table definition, which keeps the data as it is.</summary>
        Public Function ExecuteNonQuery() As Integer
            Dim alter As Match = Regex.Match(Inner.CommandText, "^\s*alter\s+table\s+(\w+)\s+alter\s+column\s+(\w+)\s+(\w+)\s*$", RegexOptions.IgnoreCase)
            If Not alter.Success Then Return Inner.ExecuteNonQuery()
            Dim db As SqliteConnection = connection.Inner
            Using read As New SqliteCommand("SELECT sql FROM sqlite_master WHERE type = 'table' AND name = @name COLLATE NOCASE", db)
                read.Parameters.AddWithValue("@name", alter.Groups(1).Value)
                Dim definition As String = CStr(read.ExecuteScalar())
                Dim changed As String = Regex.Replace(definition, "([(,]\s*""?" & alter.Groups(2).Value & """?\s+)\w+(\s*\(\s*\d+\s*\))?", "${1}" & alter.Groups(3).Value, RegexOptions.IgnoreCase)
                Using version As New SqliteCommand("PRAGMA schema_version", db)
                    Dim schemaVersion As Long = CLng(version.ExecuteScalar())
                    Using write As New SqliteCommand("PRAGMA writable_schema = ON; UPDATE sqlite_master SET sql = @sql WHERE type = 'table' AND name = @name COLLATE NOCASE; PRAGMA schema_version = " & (schemaVersion + 1) & "; PRAGMA writable_schema = OFF;", db)
                        write.Parameters.AddWithValue("@sql", changed)
                        write.Parameters.AddWithValue("@name", alter.Groups(1).Value)
                        write.ExecuteNonQuery()
                    End Using
                End Using
            End Using
            Return 0
        End Function
    End Class

    Public Class OleDbDataAdapter
        Implements IDisposable
        Friend ReadOnly Inner As SqliteDataAdapter

        Public Sub New(ByVal selectCommandText As String, ByVal selectConnection As OleDbConnection)
            Inner = New SqliteDataAdapter(New OleDbCommand(selectCommandText, selectConnection).Inner)
            AddHandler Inner.RowUpdated, AddressOf KeepNewKey
        End Sub

        Public Function Fill(ByVal dataTable As DataTable) As Integer
            Return Inner.Fill(dataTable)
        End Function

        Public Function Update(ByVal dataTable As DataTable) As Integer
            Return Inner.Update(dataTable)
        End Function

        ''' <summary>An inserted row takes the autoincrement key the file gave it.</summary>
        Private Sub KeepNewKey(ByVal sender As Object, ByVal e As Common.RowUpdatedEventArgs)
            ' This handler writes the new autoincrement key back into the inserted row. The real
            ' adapter over Jet leaves that key unset unless the caller handles RowUpdated and asks
            ' for the identity itself.
            If e.StatementType <> StatementType.Insert OrElse e.Status <> UpdateStatus.Continue Then Exit Sub
            Dim key As DataColumn = e.Row.Table.PrimaryKey.FirstOrDefault(Function(c) c.AutoIncrement)
            If key Is Nothing Then Exit Sub
            Using identity As New SqliteCommand("SELECT last_insert_rowid()", DirectCast(e.Command.Connection, SqliteConnection))
                e.Row(key) = identity.ExecuteScalar()
            End Using
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Inner.Dispose()
        End Sub
    End Class

    ''' <summary>Builds the adapter's parameterised INSERT, UPDATE and DELETE from its SELECT.</summary>
    Public Class OleDbCommandBuilder
        Private ReadOnly Inner As SqliteCommandBuilder

        Public Sub New(ByVal adapter As OleDbDataAdapter)
            Inner = New SqliteCommandBuilder(adapter.Inner)
        End Sub
    End Class

End Namespace
