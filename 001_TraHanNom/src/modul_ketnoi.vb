' Keeps three OleDb connection, adapter and table sets: one for the Han Nom library, one for
' number data and one for the component search. The file paths and table names they use are shared
' with callers. Each ketnoi routine disposes its connection, sets a Jet 4.0 connection string for
' the given file and opens it; the OpenRecort routines open their connection on demand before
' querying. OpenRecort fills dt_HanNom from Table_Select and stores the row count in RecordCount.
' OpenRecort_findComp runs a caller-supplied statement and binds the result to the grid on
' frmMenufindComp.
Imports System.Data.OleDb
Imports VB = Microsoft.VisualBasic
Imports System.Reflection
Imports System.Resources

Module modul_ketnoi

    Public Path_Basic As String = ""
    Public FileNameHamNomLib As String = ""
    Public FileNamefindComp As String = ""
    Public Table_TuDien As String = "Buddhist"

    Public con_HanNom As New OleDb.OleDbConnection
    Public da_HanNom As New OleDb.OleDbDataAdapter
    Public dt_HanNom As New DataTable

    Public con_Num As New OleDb.OleDbConnection
    Public da_Num_Repl As New OleDb.OleDbDataAdapter
    Public dt_Num_Repl As New DataTable

    Public con_findComp As New OleDb.OleDbConnection
    Public da_findComp As New OleDb.OleDbDataAdapter
    Public dt_findComp As New DataTable

    Public Sub ketnoi(ByVal FileName As String)
        ' Dispose closes any open connection before its connection string is replaced on the same
        ' object.
        con_HanNom.Dispose()
        con_HanNom.ConnectionString = "Provider=Microsoft.jet.OLEDB.4.0;data source=" & FileName
        con_HanNom.Open()

    End Sub

    Public Sub OpenRecort(ByVal StrInphut As String, ByVal CheckBox_Short As Boolean)
        Dim StrLoad As String
        Dim Cri As Object
        ' True adds no filter; False keeps only rows whose Check column is Yes.
        Select Case CheckBox_Short
            Case True
                Cri = ""
            Case Else
                Cri = " AND Check = Yes"
        End Select
        ' Table_Select is concatenated into the SQL and must name an existing table; only the Viet
        ' value is a parameter. With Table_Select "Buddhist" and False this gives "Select * from
        ' Buddhist WHERE Viet = ? AND Check = Yes ORDER BY UniHex ASC".
        StrLoad = "Select * from " & Table_Select & " WHERE Viet = ?" & Cri & " ORDER BY UniHex ASC"
        ' State 0 is ConnectionState.Closed.
        If con_HanNom.State = 0 Then
            ketnoi(FileNameHamNomLib)
        End If
        da_HanNom = New OleDbDataAdapter(StrLoad, con_HanNom)
        ' OleDb parameters are positional, so the value fills the single ? and the name is not
        ' matched.
        da_HanNom.SelectCommand.Parameters.AddWithValue("@Viet", If(StrInphut, ""))
        ' Clear empties the same DataTable object rather than replacing it, so anything already
        ' bound to dt_HanNom shows the new rows.
        dt_HanNom.Clear()
        da_HanNom.Fill(dt_HanNom)
        RecordCount = dt_HanNom.Rows.Count
    End Sub

    Public Sub ketnoi_Num(ByVal FileName As String)
        con_Num.Dispose()
        con_Num.ConnectionString = "Provider=Microsoft.jet.OLEDB.4.0;data source=" & FileName
        con_Num.Open()

    End Sub

    Public Sub ketnoi_findComp(ByVal FileName As String)
        con_findComp.Dispose()
        con_findComp.ConnectionString = "Provider=Microsoft.jet.OLEDB.4.0;data source=" & FileName
        con_findComp.Open()
    End Sub

    ''' <summary>
    ''' Criteria is a complete SQL statement, not a WHERE clause, and Viet is the value of its one
    ''' parameter. FileNameHamNomLib must already be set, as Main does.
    ''' </summary>
    Public Sub OpenRecort_findComp(ByVal Criteria As String, ByVal Viet As String)
        Dim BindSource_findComp As BindingSource
        If con_findComp.State = 0 Then
            ketnoi_findComp(FileNameHamNomLib)
        End If
        da_findComp = New OleDbDataAdapter(Criteria, con_findComp)
        da_findComp.SelectCommand.Parameters.AddWithValue("@Viet", Viet)
        ' Unlike dt_HanNom, a fresh table and BindingSource are made on each call, and the grid is
        ' rebound to them.
        dt_findComp = New DataTable
        da_findComp.Fill(dt_findComp)
        BindSource_findComp = New BindingSource
        BindSource_findComp.DataSource = dt_findComp
        frmMenufindComp.DGV_findComp.DataSource = BindSource_findComp
    End Sub

End Module
