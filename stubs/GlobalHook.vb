' Stand-in for the system-wide keyboard hook. It sees the keys pressed in this program's own
' windows, through a message filter on the application's message loop.
Public Class GlobalHook
    Implements IMessageFilter

    Private Const WM_KEYDOWN As Integer = &H100
    Private Const WM_SYSKEYDOWN As Integer = &H104

    Public Event KeyDown As KeyEventHandler

    Public Sub InstallHooks()
        Application.AddMessageFilter(Me)
    End Sub

    Public Sub RemoveHooks()
        Application.RemoveMessageFilter(Me)
    End Sub

    ''' <summary>
    ''' A key that a handler marks Handled is kept from the window, as the hook swallows it.
    ''' </summary>
    Public Function PreFilterMessage(ByRef m As Message) As Boolean Implements IMessageFilter.PreFilterMessage
        If m.Msg <> WM_KEYDOWN AndAlso m.Msg <> WM_SYSKEYDOWN Then Return False
        Dim e As New KeyEventArgs(CType(m.WParam.ToInt32, Keys) Or Control.ModifierKeys)
        RaiseEvent KeyDown(Me, e)
        Return e.Handled
    End Function
End Class
