' Stand-in for Jet OLE DB (System.Data.OleDb), which Mono does not implement. The library files are
' SQLite files; the work is handed on to Mono.Data.Sqlite. Parameters bind by position as in Jet,
' and Jet's Yes/No and the bare column name Check are read as Jet means them. As in Jet, True is
' stored as -1, so chosen rows sort first.
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Public Enum OleDbType
        [Boolean] = 11
        Numeric = 131
        VarChar = 200
    End Enum

    Public NotInheritable Class OleDbSchemaGuid
        Public Shared ReadOnly Tables As Guid = New Guid("c8b52229-5cf3-11ce-ade5-00aa0044773d")
    End Class

    Public Class OleDbConnection
        Implements IDisposable

        Public ConnectionString As String = ""
        Friend Inner As SqliteConnection

        Public Sub Open()
            Dim Source As String = Regex.Match(ConnectionString, "data source=([^;]*)", RegexOptions.IgnoreCase).Groups(1).Value
            Inner = New SqliteConnection("Data Source=" & Source.Replace("\", "/") & ";Version=3;FailIfMissing=True")
            Inner.Open()
        End Sub

        Public ReadOnly Property State As ConnectionState
            Get
                Return If(Inner Is Nothing, ConnectionState.Closed, Inner.State)
            End Get
        End Property

        Public Sub Close()
            If Inner IsNot Nothing Then Inner.Close()
            Inner = Nothing
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Close()
        End Sub

        ''' <summary>
        ''' This stub ignores the schema and restrictions arguments and always lists every table in
        ''' the file, with only TABLE_NAME and TABLE_TYPE columns, unlike OleDb, which returns the
        ''' schema asked for, filtered by the restrictions.
        ''' </summary>
        Public Function GetOleDbSchemaTable(ByVal schema As Guid, ByVal restrictions As Object()) As DataTable
            Dim dt As New DataTable
            Using da As New SqliteDataAdapter("SELECT name AS TABLE_NAME, 'TABLE' AS TABLE_TYPE FROM sqlite_master WHERE type = 'table'", Inner)
                da.Fill(dt)
            End Using
            Return dt
        End Function
    End Class

    Public Class OleDbParameter
        Public ParameterName As String
        Public OleDbType As OleDbType
        Public SourceColumn As String
        Public SourceVersion As DataRowVersion = DataRowVersion.Current
        Public Value As Object
    End Class

    Public Class OleDbParameterCollection
        Inherits List(Of OleDbParameter)

        ''' <summary>
        ''' The size argument is dropped in this stub, unlike OleDb, which sets it as the
        ''' parameter's Size.
        ''' </summary>
        Public Overloads Function Add(ByVal name As String, ByVal type As OleDbType, ByVal size As Integer, ByVal sourceColumn As String) As OleDbParameter
            Dim p As New OleDbParameter With {.ParameterName = name, .OleDbType = type, .SourceColumn = sourceColumn}
            Add(p)
            Return p
        End Function

        Public Function AddWithValue(ByVal name As String, ByVal value As Object) As OleDbParameter
            Dim p As New OleDbParameter With {.ParameterName = name, .Value = value}
            Add(p)
            Return p
        End Function
    End Class

    Public Class OleDbCommand
        Public Connection As OleDbConnection
        Public CommandText As String
        ''' <summary>
        ''' CommandType is never read in this stub, so the text always runs as plain SQL, unlike
        ''' OleDb, which honours StoredProcedure and TableDirect.
        ''' </summary>
        Public CommandType As CommandType = CommandType.Text
        Public ReadOnly Parameters As New OleDbParameterCollection

        Public Sub New()
        End Sub

        Public Sub New(ByVal sql As String, ByVal conn As OleDbConnection)
            CommandText = sql
            Connection = conn
        End Sub

        ''' <summary>
        ''' Jet's text as SQLite reads it: placeholders (? or @name) become positional ?, negated
        ''' for a Boolean parameter (SQLite binds True as 1), Yes/No become -1/0 and the bare column
        ''' Check is bracketed.
        ''' </summary>
        Friend Function ToSqlite() As SqliteCommand
            Dim Index As Integer = -1
            Dim sql As String = Regex.Replace(CommandText, "@\w+|\?", Function(m)
                                                                          Index += 1
                                                                          Return If(Index < Parameters.Count AndAlso Parameters(Index).OleDbType = OleDbType.Boolean, "-?", "?")
                                                                      End Function)
            sql = Regex.Replace(sql, "(?<!\[)\bCheck\b(?!\])", "[Check]", RegexOptions.IgnoreCase)
            sql = Regex.Replace(sql, "\bYes\b", "-1", RegexOptions.IgnoreCase)
            sql = Regex.Replace(sql, "\bNo\b", "0", RegexOptions.IgnoreCase)
            Dim cmd As New SqliteCommand(sql, Connection.Inner)
            For Each p As OleDbParameter In Parameters
                Dim sp As New SqliteParameter()
                sp.SourceColumn = p.SourceColumn
                sp.SourceVersion = p.SourceVersion
                sp.Value = p.Value
                Select Case p.OleDbType
                    Case OleDbType.Boolean : sp.DbType = DbType.Boolean
                    Case OleDbType.Numeric : sp.DbType = DbType.Decimal
                End Select
                cmd.Parameters.Add(sp)
            Next
            Return cmd
        End Function

        Public Function ExecuteNonQuery() As Integer
            Using cmd As SqliteCommand = ToSqlite()
                Return cmd.ExecuteNonQuery()
            End Using
        End Function
    End Class

    Public Class OleDbDataAdapter
        Implements IDisposable

        Public SelectCommand As OleDbCommand
        Public InsertCommand As OleDbCommand
        Public UpdateCommand As OleDbCommand
        Public DeleteCommand As OleDbCommand

        Public Sub New()
        End Sub

        Public Sub New(ByVal sql As String, ByVal conn As OleDbConnection)
            SelectCommand = New OleDbCommand(sql, conn)
        End Sub

        Public Function Fill(ByVal table As DataTable) As Integer
            Using da As New SqliteDataAdapter(SelectCommand.ToSqlite())
                Return da.Fill(table)
            End Using
        End Function

        Public Function Update(ByVal table As DataTable) As Integer
            Using da As New SqliteDataAdapter()
                If InsertCommand IsNot Nothing Then da.InsertCommand = InsertCommand.ToSqlite()
                If UpdateCommand IsNot Nothing Then da.UpdateCommand = UpdateCommand.ToSqlite()
                If DeleteCommand IsNot Nothing Then da.DeleteCommand = DeleteCommand.ToSqlite()
                Return da.Update(table)
            End Using
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class
End Namespace
