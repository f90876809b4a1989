' Starts the program and loads shared lookup data. When the file named by FileNameHamNomLib is not
' found, Main shows a message and stops. Otherwise it sets Path_Basic, stores it and the
' executable name under the current user's QLHS_pagoda registry key, and then calls LoadNumber.
' LoadNumber reads data\Number.dbf through con_Num into the NamAmLich arrays and the Number_HanNom
' fields, calling SetNumberNom once per key; both use the shared da_Num_Repl and dt_Num_Repl. The
' CheckNull functions turn DBNull into defaults, and the WReg and RReg overloads write and read
' registry strings.
Imports System.Runtime.InteropServices
Imports Microsoft.Win32
Imports System.Data.OleDb
Module Main_s
    Public Cmd_Id As Integer
    Public Table_Select As String
    Public Arr_RT_Put(10) As RichTextBox
    Public RecordCount As Integer
    Public Page As Integer
    Public Show_Main As Boolean = False
    Public Repl_Edit As Boolean = True
    Public InsertWord As Boolean = False

    Public SetFont_Basic As String
    Public SetFont_ExtA As String
    Public SetFont_ExtB As String
    Public SetFont_Size As Integer
    Public PutFont_Word As Boolean

    Public AutoReplceDGV_TopRow As Integer = 0
    Public AutoReplceDGV_SelectRow As Integer = 0

    ' <summary>
    ' Hien thi mot form khong activate
    ' </summary>
    ' <param name="hWnd">The window handle</param>
    ' <param name="hWndInsertAfter">The Z order to insert. Use HwndBehind</param>
    ' <param name="X">Ex</param>
    ' <param name="Y">Ex</param>
    ' <param name="cx">Width</param>
    ' <param name="cy">Height</param>
    ' <param name="wFlags">Flags</param>
    Private Declare Function SetWindowPos Lib "user32" _
      (ByVal hWnd As Long, ByVal hWndInsertAfter As Long, ByVal X As Long, _
       ByVal Y As Long, ByVal cx As Long, ByVal cy As Long, _
       ByVal wFlags As Long) As Long
    ''' <summary>
    ''' Ten slots, indices 0 to 9, matching Nam_Num Mod 10 in NamAmLich; LoadNumber fills each slot
    ''' from the row whose ID equals that index.
    ''' </summary>
    Public NamAmLich_Can(9) As String
    ''' <summary>
    ''' Twelve slots, indices 0 to 11, matching Nam_Num Mod 12 in NamAmLich; LoadNumber fills them
    ''' by ID in the same way.
    ''' </summary>
    Public NamAmLich_Chi(11) As String
    Public Rigister As Boolean = False
    ''' <summary>
    ''' Returns "" for a DBNull column value; any other value is converted to String on return,
    ''' which suits nullable text columns read from a DataRow.
    ''' </summary>
    Function CheckNullStr(ByVal OBJ As Object) As String
        If IsDBNull(OBJ) Then
            Return ""
        Else
            Return OBJ
        End If
    End Function
    ''' <summary>
    ''' Returns 0 for DBNull; otherwise the value is converted on return, so the text "12" becomes
    ''' 12 but "x" raises a conversion error.
    ''' </summary>
    Function CheckNullInt(ByVal OBJ As Object) As Integer
        If IsDBNull(OBJ) Then
            Return 0
        Else
            Return OBJ
        End If
    End Function
    Function CheckNullBoo(ByVal OBJ As Object) As Boolean
        If IsDBNull(OBJ) Then
            Return False
        Else
            Return OBJ
        End If
    End Function
    Public GoHanNom_Name As String = IO.Path.GetFileName(Application.ExecutablePath)
    Sub Main()
        Dim RegGoHanNom As Microsoft.Win32.RegistryKey
        Dim ex As Exception

        Application.EnableVisualStyles()

        ' Without the library file, startup ends here with ExitMain set on frmTraHanNom, and
        ' LoadNumber never runs.
        If Dir(FileNameHamNomLib) = "" Then
            MsgBox("Không tìm thấy dữ liệu" & Chr(13) & "Sẽ đóng chương trình", MsgBoxStyle.Critical, "Thông báo")
            frmTraHanNom.ExitMain = True
            Exit Sub
        End If
       
        Try
            ' Path_Basic falls back to the startup folder only when nothing has set it yet;
            ' LoadNumber builds the Number.dbf path from it, so it must be set before that call.
            If Path_Basic = "" Then Path_Basic = System.Windows.Forms.Application.StartupPath
            ' CreateSubKey opens QLHS_pagoda under the current user, creating it if absent, and
            ' returns it writable for the SetValue calls.
            RegGoHanNom = Registry.CurrentUser.CreateSubKey("QLHS_pagoda")
            RegGoHanNom.SetValue("GoHanNom_Basic", Path_Basic, RegistryValueKind.String)
            RegGoHanNom.SetValue("GoHanNom_Name", GoHanNom_Name, RegistryValueKind.String)
            RegGoHanNom.Close()
            RegGoHanNom = Nothing
        Catch ex
        End Try

        Call LoadNumber()
    End Sub
    Public Input1 As Integer = 0
    Public Input2 As Integer = 0
    Public Input3 As Integer = 0
    ''' <summary>
    ''' The first query opens con_Num if it is closed; the later queries, including those in
    ''' SetNumberNom, reuse that connection.
    ''' </summary>
    Sub LoadNumber()
        Dim Sql As String
        Dim i As Integer = 0
        Dim Index As Integer = 0
        Dim FileNameNum As String
        Dim ex As Exception

        FileNameNum = Path_Basic & "\data\Number.dbf"
        ' Any error jumps to EndIt, which shows it and ends the load. Whatever was filled before
        ' the error stays.
        On Error GoTo EndIt

        Nien = "年"
        Nguyet = "月"
        Nhat = "日"
        Tue = "歲"
        De = "弟"
        Tuan = "旬"

        '=========================================================
        'Load  Nam am lich ===========================================
        Sql = ""
        da_Num_Repl = Nothing
        Sql = "select * from NamALich_Can ORDER BY ID ASC"
        ' SetNumberNom never calls ketnoi_Num, so it depends on this step having set up con_Num.
        If con_Num.State = ConnectionState.Closed Then
            Call modul_ketnoi.ketnoi_Num(FileNameNum)
        End If
        da_Num_Repl = New OleDb.OleDbDataAdapter(Sql, con_Num)
        dt_Num_Repl = New DataTable
        da_Num_Repl.Fill(dt_Num_Repl)

        ' The ID column, not row order, picks the slot. A DBNull ID becomes 0 and writes slot 0,
        ' and an ID above 9 raises an index error that jumps to EndIt and skips all later loading.
        For i = 0 To dt_Num_Repl.Rows.Count - 1
            Index = CheckNullInt(dt_Num_Repl.Rows(i).Item("ID"))
            NamAmLich_Can(Index) = CheckNullStr(dt_Num_Repl.Rows(i).Item("Nom"))

        Next
        dt_Num_Repl = Nothing
        da_Num_Repl = Nothing

        Sql = "select * from NamALich_Chi ORDER BY ID ASC"
        da_Num_Repl = New OleDb.OleDbDataAdapter(Sql, con_Num)
        dt_Num_Repl = New DataTable
        da_Num_Repl.Fill(dt_Num_Repl)

        For i = 0 To dt_Num_Repl.Rows.Count - 1
            Index = CheckNullInt(dt_Num_Repl.Rows(i).Item("ID"))
            NamAmLich_Chi(Index) = CheckNullStr(dt_Num_Repl.Rows(i).Item("Nom"))
        Next
        dt_Num_Repl = Nothing
        da_Num_Repl = Nothing

        'Number_HanNom =================================
        Number_HanNom.Khong = "零"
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
        Number_HanNom.Linh = "寧"
        Number_HanNom.Tram = "百"
        Number_HanNom.Nghin = "千"
        Number_HanNom.Trieu = "兆"
        Number_HanNom.Ty = "秭"

        ' Each field is replaced by the Nom text stored under its key in the Numbers table, or by
        ' "" when the key has no row. A literal above survives only if an error jumps to EndIt
        ' first.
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

' Reached after normal completion, when Err.Number is 0 and nothing is shown, and after any error,
' which is shown once as a message.
EndIt:
        If Err.Number <> 0 Then MsgBox(Err.Description, MsgBoxStyle.Critical, "Thông báo")
    End Sub
    ''' <summary>
    ''' Returns the Nom column of the first row matching the key, or "" when there is no match or
    ''' Nom is DBNull. It replaces and then clears the shared da_Num_Repl and dt_Num_Repl, so
    ''' callers must not keep data in them across a call.
    ''' </summary>
    Public Function SetNumberNom(ByVal Number_Text As String) As String
        Dim Sql As String
        Dim Nom_Text As String = ""
        Sql = "select * from Numbers where Number = ?"
        da_Num_Repl = New OleDb.OleDbDataAdapter(Sql, con_Num)
        ' OLE DB binds parameters by position to the ?, so the @Number name has no effect; a
        ' Nothing key is sent as "".
        da_Num_Repl.SelectCommand.Parameters.AddWithValue("@Number", If(Number_Text, ""))
        dt_Num_Repl = New DataTable
        da_Num_Repl.Fill(dt_Num_Repl)
        If dt_Num_Repl.Rows.Count > 0 Then
            Nom_Text = CheckNullStr(dt_Num_Repl.Rows(0).Item("Nom"))
        End If
        dt_Num_Repl = Nothing
        da_Num_Repl = Nothing
        Return Nom_Text
    End Function


    ''' <summary>
    ''' Writes a string value under the current user's QLHS_pagoda key, creating the key if it is
    ''' missing and replacing any value with the same name. Errors are swallowed, so a failed write
    ''' is silent.
    ''' </summary>
    Sub WReg(ByVal RegName As String, ByVal RegVal As String)
        Dim ex As Exception
        Dim RegGoNom As Microsoft.Win32.RegistryKey
        Try
            RegGoNom = Registry.CurrentUser.CreateSubKey("QLHS_pagoda")

            RegGoNom.SetValue(RegName, RegVal, RegistryValueKind.String)
            RegGoNom.Close()
            RegGoNom = Nothing
        Catch ex
        End Try
    End Sub
    'RegistryValueKind:
    'Specifies the data types to use when storing values in the registry, or identifies the data type of a value in the registry.
    '   Dword: A 32-bit number.
    '   ExpandString: A null-terminated string that contains unexpanded references to environment variables for the computer
    '   String: A null-terminated string.
    '   Unknown: An unsupported registry data type. For example, REG_RESOURCE_LIST is an unsupported data type.
  
    Sub WReg(ByVal SubkeyName As String, _
                ByVal RegName As String, _
                ByVal RegVal As String, _
                ByVal valKind As RegistryValueKind)
        Dim RegGoNom As Microsoft.Win32.RegistryKey
        Dim ex As Exception
        ' Works like the two-argument WReg, but SubkeyName gives the path under the current user
        ' and valKind sets the stored kind; any failure is swallowed.
        Try
            RegGoNom = Registry.CurrentUser.CreateSubKey(SubkeyName)
            RegGoNom.SetValue(RegName, RegVal, valKind)
            RegGoNom.Close()
            RegGoNom = Nothing
        Catch ex
        End Try
    End Sub

    ''' <summary>
    ''' Reads from QLHS_pagoda and creates the key if it is missing. An absent value name gives
    ''' Nothing from GetValue, while an exception leaves the initial "" as the result.
    ''' </summary>
    Function RReg(ByVal RegName As String) As String
        Dim RegGoNom As Microsoft.Win32.RegistryKey
        Dim RegStr As String = ""
        Dim ex As Exception
        Try
            RegGoNom = Registry.CurrentUser.CreateSubKey("QLHS_pagoda")
            RegStr = RegGoNom.GetValue(RegName)
            RegGoNom.Close()
            RegGoNom = Nothing
        Catch ex
        End Try
        Return RegStr
    End Function

    Function RReg(ByVal SubkeyName As String, ByVal RegName As String) As String
        Dim RegStr As String = ""
        Dim RegGoNom As Microsoft.Win32.RegistryKey
        Dim ex As Exception
        Try
            RegGoNom = Registry.CurrentUser.CreateSubKey(SubkeyName)
            RegStr = RegGoNom.GetValue(RegName)
            RegGoNom.Close()
            RegGoNom = Nothing
        Catch ex
        End Try
        Return RegStr
    End Function


End Module
