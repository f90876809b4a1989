' Stand-in for the Windows API (user32, kernel32, psapi) that FormActive, Main_s and BuildString call.
' It sees only this program's own windows: their titles, the active form, this process and its .exe.
' PostMessage reaches an own window's WndProc through Mono's XplatUI.
Imports System.Reflection

Module WinAPI
    Public Const PROCESS_QUERY_INFORMATION As Integer = &H400
    Public Const PROCESS_VM_READ As Integer = &H10

    Private Function OwnWindow(ByVal hWnd As Integer) As Control
        Return Control.FromHandle(New IntPtr(hWnd))
    End Function

    ''' <summary>
    ''' Looks through every window handle this process has made (Mono's Hwnd table), so a form is
    ''' found from the moment its handle exists, as on Windows.
    ''' </summary>
    Public Function FindWindow(ByVal lpClassName As String, ByVal lpWindowName As String) As IntPtr
        Dim hwnds As Type = GetType(Control).Assembly.GetType("System.Windows.Forms.Hwnd")
        Dim windows As Hashtable = hwnds.GetField("windows", BindingFlags.Static Or BindingFlags.NonPublic).GetValue(Nothing)
        For Each h As IntPtr In New ArrayList(windows.Keys)
            Dim f As Form = TryCast(Control.FromHandle(h), Form)
            If f IsNot Nothing AndAlso f.Text = lpWindowName Then Return f.Handle
        Next
        Return IntPtr.Zero
    End Function

    Public Function GetForegroundWindow() As Integer
        Dim f As Form = Form.ActiveForm
        Return If(f Is Nothing, 0, f.Handle.ToInt32)
    End Function

    Public Function GetParent(ByVal hWnd As Integer) As Integer
        Dim c As Control = OwnWindow(hWnd)
        If c Is Nothing OrElse c.Parent Is Nothing Then Return 0
        Return c.Parent.Handle.ToInt32
    End Function

    Public Function GetWindowTextLength(ByVal hWnd As Integer) As Integer
        Dim c As Control = OwnWindow(hWnd)
        Return If(c Is Nothing, 0, c.Text.Length)
    End Function

    Public Function GetWindowText(ByVal hWnd As Integer, ByRef lpString As String, ByVal cch As Integer) As Integer
        Dim c As Control = OwnWindow(hWnd)
        If c Is Nothing Then Return 0
        lpString = Left(c.Text, cch - 1)
        Return lpString.Length
    End Function

    Public Function GetWindowThreadProcessId(ByVal hWnd As Integer, ByRef lpdwProcessId As Integer) As Integer
        If OwnWindow(hWnd) Is Nothing Then Return 0
        lpdwProcessId = Process.GetCurrentProcess().Id
        Return Threading.Thread.CurrentThread.ManagedThreadId
    End Function

    Public Function OpenProcess(ByVal dwDesiredAccess As Integer, ByVal bInheritHandle As Integer, ByVal dwProcessId As Integer) As Integer
        Return If(dwProcessId = Process.GetCurrentProcess().Id, dwProcessId, 0)
    End Function

    Public Function EnumProcessModules(ByVal hProcess As Integer, ByRef lphModule As Integer, ByVal cb As Integer, ByRef lpcbNeeded As Integer) As Integer
        If hProcess = 0 Then Return 0
        lphModule = 1
        lpcbNeeded = 4
        Return 1
    End Function

    ''' <summary>
    ''' The one module of this process is the program's own .exe, the assembly these stand-ins are
    ''' compiled into.
    ''' </summary>
    Public Function GetModuleFileNameExA(ByVal hProcess As Integer, ByVal hModule As Integer, ByRef lpFilename As String, ByVal nSize As Integer) As Integer
        If hProcess = 0 Then Return 0
        lpFilename = Left(Assembly.GetExecutingAssembly().Location, nSize)
        Return lpFilename.Length
    End Function

    Public Function CloseHandle(ByVal hObject As Integer) As Integer
        Return 1
    End Function

    Public Function SetForegroundWindow(ByVal hWnd As Integer) As Boolean
        Dim c As Control = OwnWindow(hWnd)
        If c Is Nothing Then Return False
        c.FindForm().Activate()
        Return True
    End Function

    Public Function PostMessage(ByVal hWnd As Integer, ByVal Msg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As Boolean
        Dim xplat As Type = GetType(Control).Assembly.GetType("System.Windows.Forms.XplatUI")
        Dim msgType As Type = GetType(Control).Assembly.GetType("System.Windows.Forms.Msg")
        Dim post As MethodInfo = xplat.GetMethod("PostMessage", BindingFlags.Static Or BindingFlags.NonPublic,
                                                  Nothing, {GetType(IntPtr), msgType, GetType(IntPtr), GetType(IntPtr)}, Nothing)
        Return post.Invoke(Nothing, {New IntPtr(hWnd), [Enum].ToObject(msgType, Msg), New IntPtr(wParam), New IntPtr(lParam)})
    End Function
End Module
