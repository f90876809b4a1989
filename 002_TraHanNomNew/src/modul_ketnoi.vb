' Holds shared OLE DB state for Jet 4.0 databases: con_HanNom for the library file, con_Num for
' number data, and con_findComp, which OpenRecort_findComp also points at the library file. Each
' ketnoi routine disposes its connection, sets a new connection string and opens it, and the query
' routines call them only when their connection is closed. OpenRecort fills the shared dt_HanNom
' and sets RecordCount, OpenRecort_findComp rebinds a grid, and CreateTableAutocorrect checks
' CheckTable so the Autocorrect table is created only once.
Imports System.Windows.Forms
Imports System.Data.OleDb


Module modul_ketnoi


    Public Const Lib_Nom As Integer = 0
    Public Const Lib_Han As Integer = 1
    Public Const Lib_Khac As Integer = 2

    Public Path_Basic As String = ""
    Public FileNameHamNomLib As String = ""
    Public FileNamefindComp As String = ""

    Public con_HanNom As New OleDbConnection
    Public da_HanNom As New OleDbDataAdapter
    Public dt_HanNom As New DataTable

    Public con_Num As New OleDbConnection
    Public da_Num_Repl As New OleDbDataAdapter
    Public dt_Num_Repl As New DataTable
    Public da_Num_Correct As New OleDbDataAdapter
    Public dt_Num_Correct As New DataTable

    Public con_findComp As New OleDbConnection
    Public da_findComp As New OleDbDataAdapter
    Public dt_findComp As New DataTable

    Public Table_TuDien As String = "Buddhist"

    'ADO.NET is a set of objects that expose data access services for the .NET environment
    'ADO.NET provides a rich set of components for creating distributed, data-sharing applications
    Public Lib_Sel As Integer = 0
    ''' <summary>
    ''' Dispose first closes any open connection, so the same object can be pointed at FileName and
    ''' reopened; ketnoi_Num and ketnoi_findComp follow the same steps.
    ''' </summary>
    Public Sub ketnoi(ByVal FileName As String)
        con_HanNom.Dispose()
        con_HanNom.ConnectionString = "Provider=Microsoft.jet.OLEDB.4.0;data source=" & FileName
        con_HanNom.Open()
    End Sub

    ''' <summary>
    ''' Finds rows whose Viet equals StrInphut in the table named by Table_Select, which is pasted
    ''' into the SQL and must be set first. With CheckBox_Short False, only rows where Check = Yes
    ''' are kept, and results sort by Check, then Viet.
    ''' </summary>
    Public Sub OpenRecort(ByVal StrInphut As String, ByVal CheckBox_Short As Boolean)
        Dim Criteria As String
        Dim Condition_Sort As Object
        If CheckBox_Short Then
            Condition_Sort = ""
        Else
            Condition_Sort = " AND Check = Yes"
        End If
        Criteria = "Select * from " & Table_Select & " WHERE Viet = ?" & Condition_Sort & " ORDER BY Check, Viet ASC"
        If con_HanNom.State = ConnectionState.Closed Then
            Call ketnoi(FileNameHamNomLib)
        End If
        da_HanNom = New OleDb.OleDbDataAdapter(Criteria, con_HanNom)
        da_HanNom.SelectCommand.Parameters.AddWithValue("@Viet", If(StrInphut, ""))
        ' Clearing rather than replacing dt_HanNom keeps the same table for anything bound to it.
        ' Because Fill adds rows, this also stops rows from an earlier search from piling up.
        dt_HanNom.Clear()
        da_HanNom.Fill(dt_HanNom)
        RecordCount = dt_HanNom.Rows.Count
    End Sub

    Sub ketnoi_Num(ByVal FileName As String)

        con_Num.Dispose()
        con_Num.ConnectionString = "Provider=Microsoft.jet.OLEDB.4.0;data source=" & FileName
        con_Num.Open()
    End Sub
    Sub ketnoi_findComp(ByVal FileName As String)

        con_findComp.Dispose()
        con_findComp.ConnectionString = "Provider=Microsoft.jet.OLEDB.4.0;data source=" & FileName
        con_findComp.Open()
    End Sub
    ''' <summary>
    ''' Criteria is run as complete SQL text, with Viet as its one parameter. Each call builds a new
    ''' table and rebinds the grid in frmMenufindComp.
    ''' </summary>
    Sub OpenRecort_findComp(ByVal Criteria As String, ByVal Viet As String)
        Dim BindSource_findComp As BindingSource
        If con_findComp.State = ConnectionState.Closed Then
            Call ketnoi_findComp(FileNameHamNomLib)
        End If

        da_findComp = New OleDb.OleDbDataAdapter(Criteria, con_findComp)
        da_findComp.SelectCommand.Parameters.AddWithValue("@Viet", Viet)
        dt_findComp = New DataTable
        da_findComp.Fill(dt_findComp)

        BindSource_findComp = New BindingSource
        BindSource_findComp.DataSource = dt_findComp
        frmMenufindComp.DGV_findComp.DataSource = BindSource_findComp
    End Sub

    ''' <summary>
    ''' Needs conn to be open. The table is created only when CheckTable finds no user table named
    ''' Autocorrect, so calls after the first do nothing.
    ''' </summary>
    Sub CreateTableAutocorrect(ByVal conn As OleDbConnection)
        Dim TableExist As Boolean
        Dim Query_Create As String
        Dim obj_create As OleDbCommand
        TableExist = CheckTable(conn, "Autocorrect")
        If TableExist = False Then
            Query_Create = "CREATE TABLE Autocorrect ([ID] tinyint,[Source] Text(255),[Destination] Text(255))"

            obj_create = New OleDbCommand
            obj_create.Connection = conn
            obj_create.CommandType = CommandType.Text
            obj_create.CommandText = Query_Create
            obj_create.ExecuteNonQuery()
        End If
    End Sub
    ''' <summary>
    ''' Reads the connection's schema table list with no restrictions and considers only rows whose
    ''' TABLE_TYPE is "TABLE", so views and system tables never match. Names compare
    ''' case-insensitively, so "autocorrect" matches "Autocorrect", and the result is False when
    ''' nothing matches.
    ''' </summary>
    Function CheckTable(ByVal Conn As OleDbConnection, ByVal TabeName As String) As Boolean
        Dim dtTables As DataTable
        Dim i As Integer
        CheckTable = False

        dtTables = Conn.GetOleDbSchemaTable(OleDbSchemaGuid.Tables, _
                                  New Object() {Nothing, Nothing, Nothing, Nothing})
        For i = 0 To dtTables.Rows.Count - 1
            If dtTables.Rows(i)("TABLE_TYPE").ToString = "TABLE" Then
                If dtTables.Rows(i)("TABLE_NAME").ToString.ToUpper = TabeName.ToUpper Then
                    CheckTable = True
                    Exit For
                End If
            End If
        Next


    End Function
End Module
