''' <summary>
''' Works out which program owns the foreground window and stores a matching mode string in
''' WordInput.Active_SetFunction. CheckedActive takes the foreground handle from
''' GetActiveWindowHandle and first checks the window title through GetWindowTitle. If the title
''' does not match, it checks the executable name found by ExePath. Shared handles remember the last
''' Word window, QLHS window and other window, so the Word object and the stored title are refreshed
''' only when the handle changes.
''' </summary>
Module FormActive
    Public OBJTittle As String = ""
    Public OBJhWnd As Integer
    Public MsWordhWnd As Integer
    Public QLHShWnd As Integer
    Private Function GetActiveWindowTitle(ByVal ReturnParent As Boolean) As String
        Dim ThisWnd As Long 'Window Handle
        Dim tmpWnd As Long 'Temporary Handle
        ThisWnd = GetForegroundWindow 'Get the handle
        'Lets find the parent (root owner window)
        If ReturnParent Then
            ' Each pass moves up one level; tmpWnd keeps the last non-zero handle, which is the
            ' top-level window.
            Do Until ThisWnd = 0 'Do this loop until no parent
                tmpWnd = ThisWnd 'Store what is currently the last handle
                'Retrieves the window handle to the specified window's parent
                ThisWnd = GetParent(CInt(ThisWnd))
            Loop 'Continue until no parent and therefore the last valid handle
            ' If there is no foreground window, tmpWnd stays 0 and the result is 0.
            ThisWnd = tmpWnd 'Reset to what is the parent
        End If
        'Lets get the actual window title of the parent
        GetActiveWindowTitle = GetWindowTitle(ThisWnd)
        ' This sets OBJhWnd, so CheckedActive re-reads the title only after the foreground handle
        ' changes.
        OBJhWnd = CInt(ThisWnd)
    End Function
    Public Function GetActiveWindowHandle(ByVal ReturnParent As Boolean) As Integer
        Dim ThisWnd As Long, tmpWnd As Long
        ThisWnd = GetForegroundWindow
        If ReturnParent Then
            Do Until ThisWnd = 0
                tmpWnd = ThisWnd
                ThisWnd = GetParent(CInt(ThisWnd))
            Loop
            ThisWnd = tmpWnd
        End If
        GetActiveWindowHandle = CInt(ThisWnd)
    End Function
    Private Function GetWindowTitle(ByVal hWnd As Long) As String
        Dim lLen As Long
        Dim strTmp As String
        'Window title length
        lLen = GetWindowTextLength(CInt(hWnd))
        ' The buffer holds one extra character for the terminating null. For a seven-character
        ' title the buffer is 8 characters and Mid keeps the first 7; a window with no title gives
        ' an empty string.
        strTmp = Space(CInt(lLen + 1))
        GetWindowText(CInt(hWnd), strTmp, CInt(lLen + 1))
        GetWindowTitle = Mid(strTmp, 1, CInt(lLen))
    End Function
    Public Function ExePath(ByVal hWnd As Integer, ByVal FullPath As String) As String
        Dim cbNeeded As Integer
        Dim Modules(1023) As Integer
        Dim cbNeeded2 As Integer
        Dim hProcess As Integer
        Dim ModuleName As String
        Dim nSize As Integer
        Dim retval As Integer
        Dim pid As Integer
        retval = GetWindowThreadProcessId(hWnd, pid)
        nSize = 260
        retval = pid
        hProcess = OpenProcess(PROCESS_QUERY_INFORMATION + PROCESS_VM_READ, 0, retval)
        ' EnumProcessModules puts the process's own executable first, so Modules(0) names the
        ' program file.
        cbNeeded = EnumProcessModules(hProcess, Modules(0), 1024, cbNeeded2)
        ModuleName = StrDup(nSize, vbNullChar)
        cbNeeded = GetModuleFileNameExA(hProcess, Modules(0), ModuleName, nSize)
        ' GetModuleFileNameExA returns the number of characters copied, which cuts off the unused
        ' null padding.
        ModuleName = Mid(ModuleName, 1, cbNeeded)
        FullPath = ModuleName
        cbNeeded = CloseHandle(hProcess)
        Return System.IO.Path.GetFileName(ModuleName)
    End Function
    Public Sub CheckedActive()
        Dim ThisWnd As String
        Dim ActiveTittle As String
        Dim FileExeName As String
        Dim ReturnParent As Integer
        ' ReturnParent is never assigned, so it converts to False and the foreground window itself
        ' is checked.
        ThisWnd = GetActiveWindowHandle(ReturnParent)
        ActiveTittle = Trim(GetWindowTitle(CLng(ThisWnd)))
        If "EDIT AUTO" = UCase(ActiveTittle) Then
            WordInput.Active_SetFunction = "ActiveEditAuto"
        Else
            FileExeName = UCase(System.IO.Path.GetFileNameWithoutExtension(ExePath(CInt(ThisWnd), "")))
            ' Only the start of the name is compared, so "TraHanNomNew2.exe" also matches.
            If Mid(FileExeName, 1, 12) = "TRAHANNOMNEW" Then
                WordInput.Active_SetFunction = "ActiveTraHannom"
            ElseIf Mid(FileExeName, 1, 18) = "QLHSCHUAVELVIZONEW" Then
                QLHShWnd = CInt(ThisWnd)
                WordInput.Active_SetFunction = "ActiveQLHS"
            ElseIf Mid(FileExeName, 1, 7) = "WINWORD" Then
                WordInput.Active_SetFunction = "ActiveMSWord"
                ' GetObject is called again only when the Word window handle differs from the last
                ' one seen.
                If Not ThisWnd = MsWordhWnd Then
                    MsWordhWnd = CInt(ThisWnd)
                    WordInput.MSWord = GetObject(, "Word.Application")
                End If
            Else
                WordInput.Active_SetFunction = "ActiveOther"
                ' GetActiveWindowTitle updates OBJhWnd, so repeated checks on the same window keep
                ' the cached title.
                If Not ThisWnd = OBJhWnd Then
                    OBJTittle = ""
                    OBJTittle = GetActiveWindowTitle(ReturnParent)
                End If
            End If
        End If
    End Sub
End Module
