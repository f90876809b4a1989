' Moves text between this program and whichever target is active, and finds the word at the caret
' in each target. SendWord2App reads Active_SetFunction and hands text to the edit form's TextBox,
' to the QLHS window as a posted message, to a running Word instance through COM in Send2MSWord,
' or to any other window through the clipboard and SendKeys. In the other direction,
' ImportFromWord returns Word's selected text or, when nothing is selected, the word around the
' caret found by checkWordFromMSWord. checkWordFromAuto does the same for a TextBox, and
' checkWordFromOther and checkWordOther do it for other programs with simulated keys and the
' clipboard. Every word scan uses one rule: a word is a run of characters that CheckCharStr does
' not flag, also ended by a carriage return or any code above &H3000. MSWord and currentSelection
' are shared module state, and Send2MSWord clears both after each use.
Option Strict Off
Option Explicit On

Imports System.Windows.Forms
Imports System.Runtime.InteropServices
Module Word
    ''' <summary>
    ''' Running Word instance, fetched with GetObject only when it is Nothing; Send2MSWord resets it
    ''' after each insertion, so the next call fetches it again.
    ''' </summary>
    Public MSWord As Object
    ''' <summary>
    ''' Win32 keybd_event, used here only to inject key-up events for the modifier keys.
    ''' </summary>
    Public Declare Sub keybd_event Lib "user32" (ByVal bVk As Byte, ByVal bScan As _
        Byte, ByVal dwFlags As Integer, ByVal dwExtraInfo As Integer)
    Public currentSelection As Object
    Public TraTD_Dis_Key As Boolean
    Public Key_SetFunction As String
    Public Const Key_Control_Space = "Control_Space"
    Public Const Key_Control_Shift = "Control_Shift"
    Public Const Key_Control_Alt = "Control_Alt"
    Public Const Key_F1toF10 = "Key_F1toF10"
    Public Const Key_Alt_Shift = "Alt_Shift"
    Public Const Key_Alt_S = "Alt_S"
    Public Const Key_ArrowLeft = "ArrowLeft"       'Using Same Key of difference function
    Public Const Key_ArrowRight = "ArrowRight"     'Using Same Key of difference function

    ''' <summary>
    ''' Picks the destination in SendWord2App by matching the Active_ constants below; a value with
    ''' no matching case, such as Active_TraHannom, makes SendWord2App send nothing.
    ''' </summary>
    Public Active_SetFunction As String
    Public Const Active_MSWord = "ActiveMSWord"
    Public Const Active_QLHS = "ActiveQLHS"
    Public Const Active_EditAuto = "ActiveEditAuto"
    Public Const Active_TraHannom = "ActiveTraHannom"
    Public Const Active_Other = "ActiveOther"

    ''' <summary>
    ''' Window handle that Send2QLHS posts to; zero makes it send nothing.
    ''' </summary>
    Public App_QLHSHandle As Integer
    Public wordClipbStr As String


    Public Const vbKeyShift = &H10
    Public Const vbKeyControl = &H11
    Public Const vbKeyMenu = &H12
    Public Const KEYEVENTF_KEYUP = &H2
    Public SendKeyed As Boolean = False

    Private WithEvents BS As New BuildString()

    Public Sub SendWord2App(ByVal TratuAuto As String)
        Select Case Active_SetFunction
            Case Active_EditAuto
                ' Assigning SelectedText replaces the box's selection, or inserts at its caret
                ' when nothing is selected.
                frmEditAuto.TB_Nom.SelectedText = TratuAuto
                Exit Sub
            Case Active_QLHS
                Call Send2QLHS(TratuAuto)
                Exit Sub
            Case Active_MSWord
                Call Send2MSWord(TratuAuto)
                Exit Sub
            Case Active_Other
                ' The text plus a trailing space also stays on the clipboard, matching what is
                ' typed below.
                Clipboard.SetText(TratuAuto & " ")
                ' Characters that SendKeys reads as key codes are sent in braces as text.
                SendKeys.Send(System.Text.RegularExpressions.Regex.Replace(TratuAuto, "[+^%~(){}\[\]]", "{$0}") & " ")

                ' Key-up events for Shift, Control and Alt are injected after the text, so none of
                ' those modifiers stays reported as held.
                keybd_event(vbKeyShift, 0, KEYEVENTF_KEYUP, 0)
                keybd_event(vbKeyControl, 0, KEYEVENTF_KEYUP, 0)
                keybd_event(vbKeyMenu, 0, KEYEVENTF_KEYUP, 0)

        End Select
    End Sub
    Public Sub Send2QLHS(ByVal StrOut As String)
        Dim fHwnd As Integer
        fHwnd = WinAPI.FindWindow(vbNullString, "receive")
        fHwnd = Word.App_QLHSHandle
        If fHwnd = 0 Then Exit Sub
        ' The text goes out through BS with message number 1024 and a zero parameter.
        BS.PostString(fHwnd, 1024, 0, StrOut)
    End Sub

    Public Sub Send2MSWord(ByVal StrOut As String)
        If MSWord Is Nothing Then
            ' GetObject with no path attaches to an already running Word and raises an error if
            ' none is running; this method does not catch that error.
            MSWord = GetObject(, "Word.Application")
        End If
        currentSelection = MSWord.Selection
        Dim RangeStr As String = currentSelection.Text
        If Trim(RangeStr) <> "" And AscW(RangeStr) <> 10 And AscW(RangeStr) <> 13 Then
        End If

        ' TypeText types at Word's current selection, which checkWordFromMSWord may have left
        ' spanning the word at the caret.
        currentSelection.TypeText(Text:=StrOut)
        ' Both COM references are dropped, so no Word object is held between calls.
        currentSelection = Nothing
        MSWord = Nothing
    End Sub

    Public Function ImportFromWord() As String
        Application.DoEvents()
        On Error Resume Next

        ImportFromWord = ""
        ' From here on any error, such as Word not running, jumps to ERROR_HANDLER, and the
        ' function returns the empty string set above.
        On Error GoTo ERROR_HANDLER
        If MSWord Is Nothing Then
            MSWord = GetObject(, "Word.Application")
        End If
        currentSelection = MSWord.Selection
        ImportFromWord = Trim(currentSelection.Range.Text)

        ' An empty or all-space selection means only a caret, so the word around it is looked up
        ' instead.
        If ImportFromWord = "" Then
            ImportFromWord = checkWordFromMSWord(currentSelection)
            GoTo ERROR_HANDLER
        End If

ERROR_HANDLER:
        Exit Function

    End Function
    ''' <summary>
    ''' Expands a Word selection to the whole word around the caret, returns it trimmed and leaves
    ''' that word selected; with no word found it puts the caret back where it was and returns "".
    ''' Example: in "xy abc." with the caret between b and c, the backward scan stops at the space
    ''' and the forward scan at the period, giving "abc".
    ''' </summary>
    Public Function checkWordFromMSWord(ByVal Selection As Object) As String
        Dim temp, Ending As String
        Dim Start As Integer
        Dim iStart, iEnd As Integer
        Dim Exited As Boolean
        Start = Selection.Start
        Exited = False
        ' With a collapsed selection Selection.Text is the character after the caret; if its code
        ' is above &H3000, the start moves back one.
        If (Math.Abs(AscW(Selection.Text)) > &H3000) Then
            Selection.Start = Selection.Start - 1
        End If
        iStart = Selection.Start
        iEnd = Selection.End
        ' Backs over carriage returns and spaces so a caret after a word's trailing space still
        ' finds that word; the +1 afterwards puts the start just past the word's last character.
        Do While (AscW(Selection.Text) = 13 Or AscW(Selection.Text) = 32) And (Selection.Start > 0)
            Selection.Start = Selection.Start - 1
            Selection.end = Selection.Start
        Loop
        If iStart <> Selection.Start Then Selection.Start = Selection.Start + 1

        'Searching Backward and Save StartPosition
        iStart = Selection.Start
        iEnd = Selection.End
        If iStart > 0 Then Exited = False Else Exited = True
        ' Backward scan: each pass reads the one character before iStart and stops on a code above
        ' &H3000, a carriage return, a CheckCharStr delimiter, or the document start.
        Do While Not Exited

            Selection.Start = iStart - 1
            temp = Selection.Text
            If ((Math.Abs(AscW(temp)) > &H3000) Or (AscW(temp)) = 13) Then Exited = True
            If Not Exited Then If CheckCharStr(temp) Then Exited = True

            If Not Exited Then
                iStart = iStart - 1
                If iStart = 0 Then Exited = True ' checked if it is the start of the document
                Selection.end = Selection.Start
            End If

        Loop
        ' No word characters lay before the caret, so the start moves forward over carriage
        ' returns and spaces, and the forward scan begins there.
        If iStart = iEnd Then
            Selection.Start = iStart
            Do While (AscW(Selection.Text) = 13 Or AscW(Selection.Text) = 32) And (Selection.Start >= iStart)
                iStart = iStart + 1
                Selection.Start = iStart
                Selection.end = Selection.Start
            Loop
            iStart = Selection.Start
            iEnd = Selection.Start
        End If

        Selection.start = iEnd
        If (Selection.Start = Selection.Start) And ((AscW(Selection.Text) = 13)) Then Exited = True Else Exited = False
        ' Forward scan: iEnd advances while the character at it is not a delimiter, a carriage
        ' return or a code above &H3000.
        Do While Not Exited
            Selection.Start = iEnd
            temp = Selection.Text
            If (Math.Abs(AscW(temp)) > &H3000) Or (AscW(temp)) = 13 Then Exited = True
            If Not Exited Then If CheckCharStr(temp) Then Exited = True
            If Not Exited Then
                iEnd = iEnd + 1
            End If
        Loop

        Selection.Start = iStart
        Selection.End = iEnd

        Ending = Trim(Selection.Text)
        ' An empty range means no word, so the caret returns to the position saved on entry.
        If iStart = iEnd Then
            Ending = ""
            Selection.Start = Start
            Selection.End = Start
        End If
        checkWordFromMSWord = Ending
    End Function
    ''' <summary>
    ''' TextBox form of checkWordFromMSWord. Scans use one-character selections, end at the text
    ''' length, and an empty result puts the caret back at Start. An empty box gives "".
    ''' </summary>
    Public Function checkWordFromAuto(ByVal Selection As TextBox, ByRef Start As Integer) As String
        Dim Left As String
        Dim Exited As Boolean = False
        Dim iStart, iEnd As Integer
        If Selection.TextLength = 0 Then Return ""

        ' Before the text end, a one-character selection reads the character after the caret, and
        ' a code above &H3000 moves back one as in the Word version; at the end, the scan starts
        ' on the last character.
        If Selection.SelectionStart < Selection.TextLength Then
            Selection.SelectionLength = 1
            If (Math.Abs(AscW(Selection.SelectedText)) > &H3000) And Selection.SelectionStart > 0 Then
                Selection.SelectionStart = Selection.SelectionStart - 1
            End If
        Else
            Selection.SelectionStart = Selection.SelectionStart - 1
        End If

        iStart = Selection.SelectionStart
        Selection.SelectionLength = 1

        ' Backs over spaces only; unlike the Word version, carriage returns are not skipped here.
        Do While AscW(Selection.SelectedText) = 32 And Selection.SelectionStart > 0
            Selection.SelectionStart = Selection.SelectionStart - 1
            Selection.SelectionLength = 1
        Loop
        If iStart <> Selection.SelectionStart Then Selection.SelectionStart = Selection.SelectionStart + 1

        'Searching Backward and Save StartPosition
        iStart = Selection.SelectionStart
        If iStart > 0 Then Exited = False Else Exited = True
        Do While Not Exited

            Selection.SelectionStart = iStart - 1
            Selection.SelectionLength = 1
            Left = Selection.SelectedText

            If ((Math.Abs(AscW(Left)) > &H3000) Or (AscW(Left)) = 13) Then Exited = True
            If Not Exited Then If CheckCharStr(Left) Then Exited = True

            If Not Exited Then
                iStart = iStart - 1
                If iStart = 0 Then Exited = True ' checked if it is the start of the document
            End If
        Loop

        ' Spaces at the found start are skipped forward, and the loop stops at the text end, so a
        ' trailing run of spaces cannot read past it.
        Selection.SelectionStart = iStart
        Selection.SelectionLength = 1
        Do While Selection.SelectionStart < Selection.TextLength
            If AscW(Selection.SelectedText) = 32 Then
                iStart = iStart + 1
                Selection.SelectionStart = iStart
            Else
                Exit Do
            End If
        Loop

        iStart = Selection.SelectionStart
        iEnd = Selection.SelectionStart

        ' A start at the text end leaves no character to scan, so the result is empty.
        If iStart = Selection.Text.Length Then
            Exited = True
        Else
            Exited = False
        End If


        Do While Not Exited
            'Searching Foward  - Find Last Character
            Selection.SelectionStart = iEnd
            Selection.SelectionLength = 1
            Left = Selection.SelectedText
            If ((Math.Abs(AscW(Left)) > &H3000) Or (AscW(Left)) = 13) Then Exited = True
            If Not Exited Then
                If CheckCharStr(Left) Then Exited = True
            End If
            If Not Exited Then
                iEnd = iEnd + 1
                ' Reaching the text length ends the scan, so the box's last word runs to the end.
                ' Example: in "ab cd" with the caret at 5, the scan goes back from index 4 to the
                ' space, so iStart is 3, and iEnd runs to 5, returning "cd".
                If iEnd = Selection.Text.Length Then
                    Exited = True
                End If
            End If
        Loop

        Selection.SelectionStart = iStart
        Selection.SelectionLength = iEnd - iStart

        ' Start is only read here; the caller's variable is never changed.
        If Selection.SelectedText = "" Then
            Selection.SelectionStart = Start
        End If
        checkWordFromAuto = Selection.SelectedText
        Exit Function
    End Function
    ''' <summary>
    ''' Finds the word at the caret in another application by growing the selection with simulated
    ''' Shift+arrow keys and copying after each step; the result is read from the clipboard, which
    ''' is overwritten.
    ''' </summary>
    Public Function checkWordFromOther() As String
        Dim tempStr As String
        Dim Exited As Boolean
        Dim iEnd, i As Integer
        i = 0
        Exited = False
        Do While Not Exited
            SendKeys.Send("+{LEFT}")
            SendKeys.SendWait("^c")
            ' Left takes the first copied character, the one Shift+Left just added.
            tempStr = Left(Clipboard.GetText, 1)
            ' The loop stops when the copy is empty or did not grow, which happens once Shift+Left
            ' can extend no further; iEnd starts at 0, so the first copy never counts as no
            ' growth.
            If (tempStr = "" Or iEnd = Clipboard.GetText.Length) Then
                Exited = True
            Else

                iEnd = Clipboard.GetText.Length

                If (Math.Abs(AscW(tempStr)) > &H3000) Then Exited = True
                If AscW(tempStr) = 13 Then Exited = True
                If Not Exited Then
                    If CheckCharStr(tempStr) Then
                        Exited = True
                        ' A delimiter ends the scan, and Right is sent to drop the selection that
                        ' includes it.
                        SendKeys.Send("{RIGHT}")
                    End If
                End If
            End If
        Loop
        ' Left followed by Right is sent to collapse the selection before the forward scan starts.
        SendKeys.Send("{LEFT}")
        SendKeys.Send("{RIGHT}")
        ''Searching Foward  - Find Last Character
        Exited = False
        ' iEnd restarts at 0 so the forward scan's growth check counts from scratch.
        iEnd = 0

        Do While Not Exited
            SendKeys.Send("+{RIGHT}")
            SendKeys.SendWait("^c")
            ' Right takes the last copied character, the one Shift+Right just added.
            tempStr = Microsoft.VisualBasic.Right(Clipboard.GetText, 1)
            If (tempStr = "" Or iEnd = Clipboard.GetText.Length) Then
                Exited = True
            Else

                iEnd = Clipboard.GetText.Length

                If (Math.Abs(AscW(tempStr)) > &H3000) Then Exited = True
                If AscW(tempStr) = 13 Then Exited = True
                If Not Exited Then
                    If CheckCharStr(tempStr) Then
                        Exited = True
                        SendKeys.Send("{LEFT}")
                    End If
                End If
            End If
        Loop

        checkWordFromOther = Clipboard.GetText

    End Function
    ''' <summary>
    ''' Copies the active application's selected text to the clipboard, or the word at the caret
    ''' when nothing is selected; the result is left on the clipboard, not returned, and SendKeyed
    ''' is raised while the keys are sent.
    ''' </summary>
    Public Sub checkWordOther()
        SendKeyed = True
        ' Clearing first means an empty clipboard after the copy shows that nothing was selected.
        Clipboard.Clear()
        SendKeys.SendWait("^(C)")
        Dim Temp As String = Clipboard.GetText
        If Temp = "" Then
            ' Ctrl+Right then Ctrl+Shift+Left selects the word the caret is in, and that word is
            ' copied instead.
            SendKeys.Send("^{RIGHT}")
            SendKeys.Send("^+{LEFT}")
            SendKeys.SendWait("^(C)")
        End If
        SendKeyed = False
    End Sub

    ''' <summary>
    ''' Returns the last word of StrIn by walking backward: trailing delimiters are skipped, and the
    ''' walk stops at the first delimiter after a character is collected. Example: "ab, cd." skips
    ''' the period, collects d and c, and stops at the space, returning "cd"; empty or all-delimiter
    ''' input gives "".
    ''' </summary>
    Public Function filterkWord(ByVal StrIn As String) As String
        Dim tempStr As String
        Dim i, iLen As Integer
        'Searching Backward and Save StartPosition
        iLen = Len(StrIn)

        filterkWord = ""
        For i = iLen To 1 Step -1
            tempStr = Mid(StrIn, i, 1)

            If CheckCharStr(tempStr) Then
                If filterkWord <> "" Then Exit Function
            Else
                filterkWord = tempStr & filterkWord
            End If

        Next i

        Exit Function
    End Function
    ''' <summary>
    ''' True when the one-character string is one of the listed control, space or punctuation
    ''' characters, which mark word edges in every scan here; Chr maps codes above 127 through the
    ''' system code page.
    ''' </summary>
    Public Function CheckCharStr(ByVal CharStr As String) As Boolean
        If CharStr = Chr(13) Or CharStr = Chr(9) Or CharStr = Chr(32) Or CharStr = Chr(58) Or _
        CharStr = Chr(59) Or CharStr = Chr(44) Or CharStr = Chr(46) Or CharStr = Chr(43) Or _
        CharStr = Chr(45) Or CharStr = Chr(47) Or CharStr = Chr(33) Or CharStr = Chr(64) Or _
        CharStr = Chr(35) Or CharStr = Chr(36) Or CharStr = Chr(37) Or CharStr = Chr(94) Or _
        CharStr = Chr(38) Or CharStr = Chr(40) Or CharStr = Chr(41) Or CharStr = Chr(60) Or _
        CharStr = Chr(62) Or CharStr = Chr(63) Or CharStr = Chr(34) Or CharStr = vbCr Or _
        CharStr = vbLf Or CharStr = Chr(39) Or CharStr = Chr(147) Or CharStr = Chr(148) Or _
        CharStr = Chr(124) Or CharStr = Chr(92) Or CharStr = Chr(96) Or CharStr = Chr(126) Or _
        CharStr = Chr(125) Or CharStr = Chr(123) Or CharStr = Chr(91) Or CharStr = Chr(93) Then
            CheckCharStr = True
        Else
            CheckCharStr = False
        End If
    End Function
End Module
