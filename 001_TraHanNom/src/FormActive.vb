Module FormActive
    Public OBJTittle As String = ""
    Public OBJhWnd As Int32
    Public MsWordhWnd As Int32
    Public QLHShWnd As Int32
    Private Function GetActiveWindowTitle(ByVal ReturnParent As Boolean) As String
        Dim strReturn As String
        Dim lngReturn As Long
        Dim lngPrevhWnd As Long
        '. Get the handle of the active window
        lngReturn = WinAPI.GetForegroundWindow
        ' Walk up GetParent until it returns 0. The last non-zero handle is the top-level window.
        ' With no foreground window the result is 0.
        If ReturnParent Then
            '. Now we need to check if the window
            '. has a parent
            Do While Not lngReturn = 0
                '. Keep a reference to the hWnd
                lngPrevhWnd = lngReturn
                '. Try to find the parent of the current window
                lngReturn = WinAPI.GetParent(lngReturn)
            Loop
            '. Restore the last hWnd
            '  (actually, the first one).
            lngReturn = lngPrevhWnd
        End If
        '. Get the caption from the window.
        strReturn = GetWindowTitle(lngReturn)
        OBJhWnd = lngReturn
        '. Return the Window Title (caption)
        GetActiveWindowTitle = strReturn
    End Function
    Public Function GetActiveWindowHandle(ByVal ReturnParent As Boolean) As Int32
        Dim lngReturn As Long
        Dim lngPrevhWnd As Long
        ' Get the handle of the active window
        lngReturn = WinAPI.GetForegroundWindow
        If ReturnParent Then
            ' Now we need to check if the window
            ' has a parent
            Do While Not lngReturn = 0
                ' Keep a reference to the hWnd
                lngPrevhWnd = lngReturn
                ' Try to find the parent of the current window
                lngReturn = WinAPI.GetParent(lngReturn)
            Loop
            ' Restore the last hWnd
            '  (actually, the first one).
            lngReturn = lngPrevhWnd
        End If
        GetActiveWindowHandle = lngReturn
    End Function
    ''' <summary>
    ''' The buffer holds one extra character for the terminating null GetWindowText writes. The
    ''' result is cut back to the reported length.
    ''' </summary>
    Private Function GetWindowTitle(ByVal hWnd As Long) As String
        Dim strTitle As String
        Dim lngLength As Long
        ' Get the length of the window title
        lngLength = WinAPI.GetWindowTextLength(hWnd)
        ' Initialise the string
        strTitle = Space(lngLength + 1)
        ' Get the title
        Call WinAPI.GetWindowText(hWnd, strTitle, lngLength + 1)
        ' Return the title
        GetWindowTitle = Left(strTitle, lngLength)
    End Function

    Public Function ExePath(ByVal hWnd As Int32, ByVal FullPath As String) As String
        Dim uProcessHwnd As Int32
        Dim uProcessId As Int32
        Dim uProcessHandle As Int32
        Dim uReturn As Int32
        Dim uModulesNrNeeded As Int32
        Dim lpModules(1023) As Int32
        Dim lpModuleName As String
        Dim lpcbNeeded As Int32

        'Get Pid too
        uProcessId = WinAPI.GetWindowThreadProcessId(hWnd, uProcessHwnd)

        'begin code
        lpcbNeeded = 260
        ' GetWindowThreadProcessId returns the thread id. The process id comes back in the second
        ' argument, so that value replaces it.
        uProcessId = CInt(uProcessHwnd)
        'Get a Valid ProcessHandle:
        uProcessHandle = WinAPI.OpenProcess(&H400 Or &H10, CInt(0), uProcessId)

        ' The first module EnumProcessModules lists is the executable itself, so only lpModules(0)
        ' is used.
        uReturn = WinAPI.EnumProcessModules(uProcessHandle, lpModules(0), 1024, uModulesNrNeeded)

        lpModuleName = StrDup(lpcbNeeded, vbNullChar)
        ' The call returns the number of characters copied, and that count trims the 260-character
        ' buffer below. On failure it returns 0 and the name is empty.
        uReturn = WinAPI.GetModuleFileNameExA(uProcessHandle, lpModules(0), lpModuleName, lpcbNeeded)

        lpModuleName = Left(lpModuleName, uReturn)
        FullPath = lpModuleName

        'close processhandle
        uReturn = WinAPI.CloseHandle(uProcessHandle)

        'set methood return value
        ExePath = lpModuleName
        ' Dir keeps only the file name, which is what CheckedActive compares against.
        Return Dir(ExePath)
    End Function
    Public Sub CheckedActive()
        Dim strclsnTitle As String
        Dim strclsnModuleName As String
        Dim hWnd As String
        Dim ReturnParent As Integer

        ' ReturnParent is never assigned, so it stays 0 and passes as False. The foreground window
        ' is used without walking up to its top-level parent.
        hWnd = CStr(GetActiveWindowHandle(ReturnParent))
        strclsnTitle = Trim(GetWindowTitle(CLng(hWnd)))

        ' UCase makes the title match ignore case.
        Select Case UCase(strclsnTitle)
            Case "EDIT AUTO"
                Word.Active_SetFunction = "ActiveEditAuto"
            Case Else
                strclsnModuleName = UCase(ExePath(CType(hWnd, Integer), ""))
                Select Case strclsnModuleName
                    Case "TRAHANNOM.EXE"
                        Word.Active_SetFunction = "ActiveTraHannom"
                    ' This also matches the name the program runs under when hosted by Visual
                    ' Studio.
                    Case "QLHS CHUA VELVIZO.EXE", UCase("QLHS Chua VelviZo.vshost.exe")
                        QLHShWnd = CType(hWnd, Integer)
                        Word.Active_SetFunction = "ActiveQLHS"
                    Case "WINWORD.EXE"
                        Word.Active_SetFunction = "ActiveMSWord"
                        ' The running Word instance is fetched again only when a different Word
                        ' window comes to the front.
                        If Not hWnd = MsWordhWnd Then
                            MsWordhWnd = CType(hWnd, Integer)
                            Word.MSWord = GetObject(, "Word.Application")
                        End If
                    Case Else
                        Word.Active_SetFunction = "ActiveOther"
                        ' OBJhWnd is updated while the title is read, so the same window's title
                        ' is not read twice in a row.
                        If Not hWnd = OBJhWnd Then
                            OBJTittle = ""
                            OBJTittle = GetActiveWindowTitle(ReturnParent)
                        End If
                End Select
        End Select
    End Sub
End Module
