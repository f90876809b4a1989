''' <summary>
''' Holds program-wide state and the startup sequence: Main records the startup folder, passes it to
''' Regedit.WriteReg, sets the path of the Han Nom library database, then calls LoadNumber.
''' LoadNumber opens the numbers database through con_Num and fills NamAmLich_Can and NamAmLich_Chi
''' from two tables. It then replaces each hard-coded Number_HanNom character with the value
''' SetNumberNom looks up. The CheckNull helpers turn database nulls into "", 0 or False so the
''' loops can read columns directly. da_Num_Repl and dt_Num_Repl are module-level objects that each
''' query here replaces and then sets to Nothing.
''' </summary>
Module Main_s

    Public RecordCount, Page As Integer
    Public Show_Main As Boolean = False
    Public Repl_Edit As Boolean = True
    Public InsertWord As Boolean = False

    Public AutoReplceDGV_TopRow As Integer = 0
    Public AutoReplceDGV_SelectRow As Integer = 0
    Public hHook As Object
    Public Table_Select As String
    ''' <summary>
    ''' NamAmLich_Can holds indexes 0 to 9 and NamAmLich_Chi 0 to 11; LoadNumber writes each row at
    ''' its ID, so an ID outside these ranges raises an error that jumps to Err1.
    ''' </summary>
    Public NamAmLich_Can(9), NamAmLich_Chi(11) As String

    Private Const HWND_TOPMOST As Integer = -1
    Private Const SWP_NOMOVE As Integer = 2
    Private Const SWP_NOSIZE As Integer = 1
    Private Const SWP_SHOWWINDOW As Integer = 64
    Private Const HWND_NOTOPMOST As Integer = -2

    Private Declare Function SetWindowPos Lib "user32" (ByVal hWnd As Long, ByVal hWndInsertAfter As Long, ByVal X As Long, ByVal Y As Long, ByVal cx As Long, ByVal cy As Long, ByVal wFlags As Long) As Long


    ''' <summary>
    ''' DBNull becomes ""; any other value is converted implicitly to String.
    ''' </summary>
    Public Function CheckNullStr(ByVal OBJ As Object) As String
        If IsDBNull(OBJ) Then
            Return ""
        Else
            Return OBJ
        End If
    End Function

    ''' <summary>
    ''' DBNull becomes 0; other values convert implicitly, so a Double 2.5 becomes 2 under VB's
    ''' round-half-to-even conversion.
    ''' </summary>
    Public Function CheckNullInt(ByVal OBJ As Object) As Integer
        If IsDBNull(OBJ) Then
            Return 0
        Else
            Return OBJ
        End If
    End Function

    Public Function CheckNullBoo(ByVal OBJ As Object) As Boolean
        If IsDBNull(OBJ) Then
            Return False
        Else
            Return OBJ
        End If
    End Function


    Sub Main()
        ' Path_Basic must be set first, since both FileNameHamNomLib and LoadNumber's Number.dbf
        ' path are built from it.
        Path_Basic = Application.StartupPath
        Regedit.WriteReg(Path_Basic)
        FileNameHamNomLib = Path_Basic & "\data\HanNomLib.dbf"
        LoadNumber()

    End Sub

    Sub LoadNumber()
        Dim strLoad As String
        Dim Fn As String = Path_Basic & "\data\Number.dbf"
        Dim i, id As Integer
        ' Any error skips every remaining step and lands at Err1, so later arrays or Number_HanNom
        ' fields keep whatever values they had before.
        On Error GoTo Err1
        Nam_Hannom.Tue = "歲"
        Nam_Hannom.Nien = "年"
        Nam_Hannom.Nhat = "日"
        Nam_Hannom.Nguyet = "月"
        Nam_Hannom.De = "弟"
        Nam_Hannom.Tuan = "旬"
        strLoad = ""
        da_Num_Repl = Nothing


        strLoad = "select * from NamALich_Can ORDER BY ID ASC"
        ' ketnoi_Num disposes and reopens con_Num, so it is only called when the connection is
        ' closed.
        If con_Num.State = ConnectionState.Closed Then
            ketnoi_Num(Fn)
        End If
        da_Num_Repl = New OleDb.OleDbDataAdapter(strLoad, con_Num)
        dt_Num_Repl = New DataTable
        da_Num_Repl.Fill(dt_Num_Repl)
        For i = 0 To dt_Num_Repl.Rows.Count - 1
            id = CheckNullInt(dt_Num_Repl.Rows(i)("ID"))
            ' A row with ID 3 writes its Nom into NamAmLich_Can(3); a null ID becomes 0 and
            ' overwrites index 0.
            NamAmLich_Can(id) = CheckNullStr(dt_Num_Repl.Rows(i)("Nom"))
        Next
        dt_Num_Repl = Nothing
        da_Num_Repl = Nothing

        strLoad = "select * from NamALich_Chi ORDER BY ID ASC"
        da_Num_Repl = New OleDb.OleDbDataAdapter(strLoad, con_Num)
        dt_Num_Repl = New DataTable
        da_Num_Repl.Fill(dt_Num_Repl)
        For i = 0 To dt_Num_Repl.Rows.Count - 1
            id = CheckNullInt(dt_Num_Repl.Rows(i)("ID"))
            NamAmLich_Chi(id) = CheckNullStr(dt_Num_Repl.Rows(i)("Nom"))
        Next
        dt_Num_Repl = Nothing
        da_Num_Repl = Nothing

        ' These literals are overwritten just below by SetNumberNom; a word with no row in Numbers
        ' yields "" rather than keeping the literal.
        Number_HanNom.Khong = "0"
        Number_HanNom.Mot = "一"
        Number_HanNom.Hai = "二"
        Number_HanNom.Ba = "三"
        Number_HanNom.Bon = "四"
        Number_HanNom.Nam = "五"
        Number_HanNom.Sau = "六"
        Number_HanNom.Bay = "七"
        Number_HanNom.Tam = "八"
        Number_HanNom.Chin = "九"
        Number_HanNom.Muoi = "十"
        Number_HanNom.Linh = "寜"
        Number_HanNom.Tram = "百"
        Number_HanNom.Nghin = "千"
        Number_HanNom.Trieu = "兆"
        Number_HanNom.Ty = "秭"

        Number_HanNom.Khong = SetNumberNom("khong")
        Number_HanNom.Mot = SetNumberNom("mot")
        Number_HanNom.Hai = SetNumberNom("hai")
        Number_HanNom.Ba = SetNumberNom("ba")
        Number_HanNom.Bon = SetNumberNom("bon")
        Number_HanNom.Nam = SetNumberNom("nam")
        Number_HanNom.Sau = SetNumberNom("sau")
        Number_HanNom.Bay = SetNumberNom("bay")
        Number_HanNom.Tam = SetNumberNom("tam")
        Number_HanNom.Chin = SetNumberNom("chin")
        Number_HanNom.Muoi = SetNumberNom("muoi")
        Number_HanNom.Linh = SetNumberNom("linh")
        Number_HanNom.Tram = SetNumberNom("tram")
        Number_HanNom.Nghin = SetNumberNom("nghin")
        Number_HanNom.Trieu = SetNumberNom("trieu")
        Number_HanNom.Ty = SetNumberNom("ty")

' Success also falls through to this label, but Err.Number is then 0, so no message is shown.
Err1:
        If Err.Number <> 0 Then MsgBox(Err.Description, MsgBoxStyle.Critical, "Thông báo")
    End Sub
    ''' <summary>
    ''' Queries Numbers with one positional parameter on the Number column and returns the Nom of
    ''' the first matching row, or "" when none match; a Nothing argument is sent as "".
    ''' </summary>
    Public Function SetNumberNom(ByVal Number_Text As String) As String
        Dim strLoad As String
        Dim Text_Nom As String = ""
        strLoad = "select * from Numbers where Number = ?"
        da_Num_Repl = New OleDb.OleDbDataAdapter(strLoad, con_Num)
        da_Num_Repl.SelectCommand.Parameters.AddWithValue("@Number", If(Number_Text, ""))
        dt_Num_Repl = New DataTable
        da_Num_Repl.Fill(dt_Num_Repl)
        If dt_Num_Repl.Rows.Count > 0 Then Text_Nom = CheckNullStr(dt_Num_Repl.Rows(0)("Nom"))
        dt_Num_Repl = Nothing
        da_Num_Repl = Nothing
        Return Text_Nom
    End Function

End Module
