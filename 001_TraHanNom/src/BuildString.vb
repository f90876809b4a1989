''' <summary>
''' Strings passed between windows as WM_USER messages: one message for each character, carried in
''' lParam, and a message with lParam 0 that ends the string.
''' </summary>
Public Class BuildString
    Public Event StringOK(ByVal Result As String)

    Private Received As String = ""

    Public Sub PostString(ByVal hWnd As Integer, ByVal Msg As Integer, ByVal wParam As Integer, ByVal Text As String)
        For Each Ch As Char In Text
            WinAPI.PostMessage(hWnd, Msg, wParam, AscW(Ch))
        Next
        WinAPI.PostMessage(hWnd, Msg, wParam, 0)
    End Sub

    ''' <summary>
    ''' Called by the window's WndProc for each message: gathers the characters and raises StringOK
    ''' with the whole string when the closing message comes.
    ''' </summary>
    Public Sub Receive(ByVal lParam As IntPtr)
        If lParam = IntPtr.Zero Then
            Dim Result As String = Received
            Received = ""
            RaiseEvent StringOK(Result)
        Else
            Received &= ChrW(lParam.ToInt32)
        End If
    End Sub
End Class
