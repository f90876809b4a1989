''' <summary>
''' Looks up the word at the cursor in Microsoft Word, a text box or another program, and sends the
''' chosen result back to whichever target is active. SendWord2App routes output by the value of
''' Active_SetFunction, which is assigned outside this module. The Word routines attach to a running
''' Word through late binding and mostly drop the reference afterwards. All word-boundary scans step
''' one character at a time and stop at a CheckCharStr separator, character code 13, or a code above
''' 12288. Synthesized keystrokes are followed by Releasekeys. For other programs, the word travels
''' through the clipboard, which a timer reads 100 ms later.
''' </summary>
Module WordInput

    ''' <summary>
    ''' keybd_event injects one key transition; dwFlags combines KEYEVENTF_EXTENDEDKEY (1) and
    ''' KEYEVENTF_KEYUP (2), so the value 3 used below is an extended key-up.
    ''' </summary>
    Declare Sub keybd_event Lib "user32" Alias "keybd_event" (ByVal bVk As Byte, ByVal bScan As Byte, ByVal dwFlags As Integer, ByVal dwExtraInfo As Integer)
    Public Const KEYEVENTF_KEYUP = &H2
    Private Const KEYEVENTF_EXTENDEDKEY = &H1
    Public Const vbKeyShift As Byte = &H10
    Public Const vbKeyControl As Byte = &H11
    Public Const vbKeyMenu As Byte = &H12
    ''' <summary>
    ''' Late-bound Word objects shared by the Word routines; each routine re-attaches when MSWord is
    ''' Nothing, and most reset both fields to Nothing when they finish.
    ''' </summary>
    Public MSWord, currentSelection
    Public TraTD_Dis_Key As Boolean
    Public Key_SetFunction As String
    Public Const Key_Control_Space As String = "Control_Space"
    Public Const Key_F1toF10 As String = "Key_F1toF10"
    Public Const Key_Alt_Shift As String = "Alt_Shift"
    Public Const Key_Alt_S As String = "Alt_S"
    Public Const Key_ArrowLeft As String = "ArrowLeft"
    Public Const Key_ArrowRight As String = "ArrowRight"

    ''' <summary>
    ''' Holds one of the Active_* constants below; SendWord2App uses it to pick where a result goes.
    ''' </summary>
    Public Active_SetFunction As String
    Public Const Active_MSWord As String = "ActiveMSWord"
    Public Const Active_QLHS As String = "ActiveQLHS"
    Public Const Active_EditAuto As String = "ActiveEditAuto"
    Public Const Active_TraHannom As String = "ActiveTraHannom"
    Public Const Active_Other As String = "ActiveOther"

    ''' <summary>
    ''' Window handle that Send2QLHS posts to; zero means nothing is sent.
    ''' </summary>
    Public App_QLHSHandle As Int32

    Public wordClipbStr As String
    ''' <summary>
    ''' True only while checkWordOther is sending its copy keystroke.
    ''' </summary>
    Public SendKeyed As Boolean = False

    Private WithEvents BS As New BuildString
    ''' <summary>
    ''' Font name captured from Word by ImportFromWord and checkWordFromMSWordOld; Send2MSWord uses
    ''' it when the current selection reports an empty font name.
    ''' </summary>
    Private SelectionfontName As String = ""

    ''' <summary>
    ''' Sends key-up for the generic Shift code and the left and right Shift codes, each once as an
    ''' extended key (flags 3) and once as a normal key (flags 2), so no form of Shift stays
    ''' logically down.
    ''' </summary>
    Public Sub shiftrelease()
        keybd_event(&H10, 0, 3, 0)
        keybd_event(&H10, 0, &H2, 0)
        keybd_event(&HA0, 0, 3, 0)
        keybd_event(&HA0, 0, &H2, 0)
        keybd_event(&HA1, 0, 3, 0)
        keybd_event(&HA1, 0, &H2, 0)
    End Sub
    ''' <summary>
    ''' Same release pattern as shiftrelease, applied to the generic, left and right Alt codes.
    ''' </summary>
    Public Sub altrelease()
        keybd_event(&H12, 0, 3, 0)
        keybd_event(&H12, 0, &H2, 0)
        keybd_event(&HA4, 0, 3, 0)
        keybd_event(&HA4, 0, &H2, 0)
        keybd_event(&HA5, 0, 3, 0)
        keybd_event(&HA5, 0, &H2, 0)
    End Sub
    ''' <summary>
    ''' Same release pattern, applied to the generic, left and right Control codes.
    ''' </summary>
    Public Sub ctrlrelease()
        keybd_event(&H11, 0, 3, 0)
        keybd_event(&H11, 0, &H2, 0)
        keybd_event(&HA2, 0, 3, 0)
        keybd_event(&HA2, 0, &H2, 0)
        keybd_event(&HA3, 0, 3, 0)
        keybd_event(&HA3, 0, &H2, 0)
    End Sub
    ''' <summary>
    ''' Called after each batch of SendKeys, so modifiers from the synthetic input or from the
    ''' user's hotkey do not combine with the next keystrokes.
    ''' </summary>
    Public Sub Releasekeys()
        shiftrelease()
        altrelease()
        ctrlrelease()
    End Sub
    ''' <summary>
    ''' The string "nofound" is a marker: only the QLHS target receives it, and every other target
    ''' ignores it.
    ''' </summary>
    Public Sub SendWord2App(ByVal TratuAuto_ As String)
        If TratuAuto_ = "nofound" Then
            If Active_SetFunction = Active_QLHS Then
                Send2QLHS(TratuAuto_)
            End If
            Exit Sub
        End If

        ' The Other target escapes SendKeys' special characters and appends a space; for example,
        ' "a+b" goes out as "a{+}b" followed by a space. The Word case returns at once, without
        ' calling Releasekeys.
        Select Case Active_SetFunction
            Case Active_EditAuto
                ' Assigning SelectedText replaces the text box's selection, or inserts at the
                ' caret when nothing is selected.
                frmEditAuto.TB_Nom.SelectedText = TratuAuto_
            Case Active_QLHS
                Send2QLHS(TratuAuto_)
            Case Active_MSWord
                Send2MSWord(TratuAuto_)
                Exit Sub
            Case Active_Other
                ' SendKeys reads characters such as +, ^, %, ~ and braces as key codes, so each one
                ' is sent in braces as text.
                My.Computer.Keyboard.SendKeys(System.Text.RegularExpressions.Regex.Replace(TratuAuto_, "[+^%~(){}\[\]]", "{$0}") & " ")
                Releasekeys()
        End Select

    End Sub
    ''' <summary>
    ''' Posts the string through BS.PostString to App_QLHSHandle; FindWindow's result is
    ''' overwritten, so only the stored handle matters.
    ''' </summary>
    Public Sub Send2QLHS(ByVal StrOut As String)
        Dim handle As Integer = WinAPI.FindWindow(Nothing, "receive")
        handle = App_QLHSHandle
        If handle <> 0 Then
            BS.PostString(handle, 1024, 0, StrOut)
        End If
    End Sub
    Public Sub Send2MSWord(ByVal StrOut As String)
        Dim fontstr, fontName_Insert, currentSelectFont As String
        ' GetObject with no path attaches to an already running Word and raises an error if none
        ' is running.
        If MSWord Is Nothing Then MSWord = GetObject(, "Word.Application")
        currentSelection = MSWord.Selection
        Dim tembStr As String

        tembStr = currentSelection.Text

        If Trim(tembStr) <> "" And AscW(tembStr) <> 10 And AscW(tembStr) <> 13 Then
        End If
        ' Only the font branch below clears MSWord and currentSelection at its end; after this
        ' plain branch, the next call reuses the same Word reference.
        If PutFont_Word = False Then
            currentSelection.TypeText(Text:=Trim(StrOut) & " ")
        Else
            fontstr = ""
            fontstr = currentSelection.Font.Name

            If Trim(fontstr) = "" Then
                fontstr = SelectionfontName
            End If

            ' When Cmd_Id is 0, text is typed in the selection's existing font; fontName_Insert is
            ' set but not applied.
            If Cmd_Id = 0 Then
                fontName_Insert = SetFont_Basic

                currentSelection.TypeText(Text:=Trim(StrOut) & " ")
            Else
                If Arr_RT_Put(Cmd_Id).Visible Then
                    fontName_Insert = Arr_RT_Put(Cmd_Id).Font.Name

                    If Mid(fontstr, 1, 1) = "@" Then
                        currentSelectFont = "@" & fontName_Insert
                    Else
                        currentSelectFont = fontName_Insert
                    End If
                    ' Setting the font on the collapsed selection makes the text typed next use
                    ' that font.
                    currentSelection.Font.Name = currentSelectFont

                    currentSelection.TypeText(Text:=Trim(StrOut) & " ")
                Else
                    If Mid(fontstr, 1, 1) = "@" Then
                        currentSelectFont = "@" & Arr_RT_Put(Cmd_Id).Font.Name
                    Else
                        currentSelectFont = Arr_RT_Put(Cmd_Id).Font.Name
                    End If
                    currentSelection.Font.Name = currentSelectFont

                    currentSelection.TypeText(Text:=Trim(StrOut) & " ")
                End If

            End If

            currentSelection = Nothing
            MSWord = Nothing
        End If
    End Sub
    ''' <summary>
    ''' Returns the trimmed selected text from Word. If the selection is blank, it finds the word
    ''' around the cursor and, in the string-based path, selects that word in Word. DoEvents lets
    ''' pending messages run first, and clearing MSWord forces a fresh attachment.
    ''' </summary>
    Public Function ImportFromWord() As String

        Dim currentDoc
        Dim DocText, strTra As String
        Dim SelStart As Integer
        Dim StoryType As Object
        Dim WordStartSelection, WordEndSelection As Integer
        Application.DoEvents()
        MSWord = Nothing
        If MSWord Is Nothing Then MSWord = GetObject(, "Word.Application")
        currentDoc = MSWord.ActiveDocument()
        currentSelection = MSWord.Selection()
        ' Remembered so Send2MSWord can fall back to this font when a later selection reports an
        ' empty name.
        SelectionfontName = currentSelection.Font.Name
        WordStartSelection = 0
        WordEndSelection = 0
        SelStart = currentSelection.Start

        strTra = Trim(currentSelection.Range.Text)
        If strTra = "" Then
            StoryType = currentSelection.StoryType

            ' The string scan over the whole document text is used only for story type 1, and only
            ' when Word's story length equals the length of that text, so string offsets can serve
            ' as Word positions; in every other case the selection-walking routine is used.
            If StoryType = 1 Then
                DocText = currentDoc.Range.Text

                If currentSelection.Storylength = Len(DocText) Then

                    ' Selection.Start counts the characters before the cursor, so as a 1-based Mid
                    ' position it names the character just left of the cursor. The retry with
                    ' SelStart + 1 reads the character to its right.
                    strTra = checkWordFromText(DocText, SelStart, WordStartSelection, WordEndSelection)

                    If strTra = "" Then
                        strTra = checkWordFromText(DocText, SelStart + 1, WordStartSelection, WordEndSelection)

                    End If
                    If strTra.Trim <> "" Then


                        ' checkWordFromText returns a 0-based start offset and an exclusive end,
                        ' matching Word's Start and End; for "ab cd." around "c" these are 3 and
                        ' 5.
                        currentSelection.Start = WordStartSelection
                        currentSelection.End = WordEndSelection
                    End If
                Else

                    strTra = checkWordFromMSWordOld(currentSelection, 1)

                End If
            Else

                strTra = checkWordFromMSWordOld(currentSelection, 1)
            End If
        End If

        currentSelection = Nothing
        MSWord = Nothing


        Return strTra

    End Function


    ''' <summary>
    ''' Moves Word's selection one character at a time with MoveLeft/MoveRight (unit 1; Extend 1
    ''' grows the selection instead of moving it). It first skips spaces to the left, then walks
    ''' left to the word's first character, skips spaces to the right, and finally extends rightward
    ''' to the word's end, leaving the word selected. It returns "" when no word character is found.
    ''' </summary>
    Public Function checkWordFromMSWordOld(ByVal Selection As Object, ByVal Start As Integer) As String
        '----------------Diem bat dau tra tu tu day-----------
        Dim countchar, i As Integer
        Dim SelectionChar As String
        Dim blank, BeginWord, Endword As Boolean,
            nochar As Integer
        BeginWord = False
        Endword = False
        nochar = 0
        blank = False
        i = 0
        '===========Tim vi tri chu cai ben trai co the===========
        Do While BeginWord = False

            ' A return of 0 means the selection could not move, which happens at the start of the
            ' story.
            countchar = Selection.MoveLeft(Unit:=1, Count:=1, Extend:=1)
            If countchar = 0 Then

                BeginWord = True
            Else
                SelectionChar = Selection.Text
                If SelectionChar <> "" Then
                    If SelectionChar = " " Then

                        ' A space collapses the selection leftward, so any run of spaces before
                        ' the cursor is passed over.
                        Selection.MoveLeft(Unit:=1, Count:=1)

                    Else
                        blank = True
                        BeginWord = True
                    End If
                End If
            End If
        Loop
        ' Collapses the selection back to the right of the non-space character just found.
        If blank = True Then
            Selection.MoveRight(Unit:=1, Count:=1)
        End If
        blank = False
        BeginWord = False
        Do While Endword = False
            countchar = Selection.MoveLeft(Unit:=1, Count:=1, Extend:=1)
            If countchar = 0 Then
                Endword = True
            Else


                SelectionChar = Selection.Text
                ' Besides CheckCharStr separators, character codes 13 and 12 and any code above
                ' 12288 end the word.
                If Math.Abs(AscW(SelectionChar)) > 12288 Or AscW(SelectionChar) = 13 Or AscW(SelectionChar) = 12 Then
                    blank = True
                    Endword = True
                End If
                If Endword = False Then
                    If CheckCharStr(SelectionChar) = True Then
                        blank = True
                        Endword = True
                    End If
                End If

                ' Collapsing right and then stepping left moves the insertion point one character
                ' further left on each pass.
                Selection.MoveRight(Unit:=1, Count:=1)

            End If
            Selection.MoveLeft(Unit:=1, Count:=1)

        Loop
        ' The walk stopped on a boundary character, so step right to sit just before the word.
        If blank = True Then
            Selection.MoveRight(Unit:=1, Count:=1)
        End If
        blank = False

        BeginWord = False
        Do While BeginWord = False


            countchar = Selection.MoveRight(Unit:=1, Count:=1, Extend:=1)
            If countchar = 0 Then

                BeginWord = True
            Else
                SelectionChar = Selection.Text
                If SelectionChar <> "" Then
                    If SelectionChar = " " Then
                        Selection.MoveRight(Unit:=1, Count:=1)
                    Else
                        blank = True
                        BeginWord = True
                    End If
                End If
            End If
        Loop
        If blank = True Then
            Selection.MoveLeft(Unit:=1, Count:=1)
        End If

        SelectionfontName = Selection.Font.Name
        Endword = False
        blank = False
        ' Becomes True once at least one word character has been accepted; otherwise the function
        ' returns "".
        Dim TraVatlonnhat As Boolean = False
        '===========Tim vi tri chu cai ben phai co the===========
        Do While Endword = False

            countchar = Selection.MoveRight(Unit:=1, Count:=1, Extend:=1)

            If countchar = 0 Then
                Endword = True
            Else
                SelectionChar = ""
                SelectionChar = Selection.Text
                ' nochar counts every character examined, including the boundary character that
                ' ends the word, which is subtracted below.
                nochar += 1

                If Math.Abs(AscW(SelectionChar)) > 12288 Or AscW(SelectionChar) = 13 Or AscW(SelectionChar) = 12 Then
                    blank = True
                    Endword = True
                End If
                If Endword = False Then
                    If CheckCharStr(SelectionChar) = True Then
                        blank = True
                        Endword = True
                    Else
                        TraVatlonnhat = True
                    End If
                End If
                Selection.MoveLeft(Unit:=1, Count:=1)
            End If
            Selection.MoveRight(Unit:=1, Count:=1)
            ' Stops when only the story's last character remains after the insertion point, so the
            ' scan never extends past the end of the story.
            If Selection.Storylength = Selection.start + 1 Then
                Endword = True
            End If
        Loop
        If blank = True Then
            Selection.MoveLeft(Unit:=1, Count:=1)
            nochar -= 1
        End If
        If TraVatlonnhat = True Then
            ' Extends leftward over the counted characters, so the word stays selected in Word
            ' while its text is returned.
            Selection.MoveLeft(Unit:=1, Count:=nochar, Extend:=1)
            checkWordFromMSWordOld = Trim(Selection.Text)
        Else
            checkWordFromMSWordOld = ""
        End If

        Start = i

    End Function

    ''' <summary>
    ''' String version of the word search, with PostionIn as a 1-based Mid position. It skips
    ''' separators leftward, walks left over word characters, and then walks right to the end.
    ''' WordStartIn comes back as the 0-based offset before the word and WordEndIn as its exclusive
    ''' end. For "ab cd." at position 4, these are 3 and 5, and the result is "cd".
    ''' </summary>
    Public Function checkWordFromText(ByVal StringIn As String,
                                      ByVal PostionIn As Integer,
                                      ByRef WordStartIn As Integer,
                                      ByRef WordEndIn As Integer) As String
        '----------------Diem bat dau tra tu tu day-----------
        Dim SelectionChar, sikptr As String

        Dim Startword As Integer

        Dim BeginWord, Endword, MayBeginWord As Boolean
        BeginWord = False
        Endword = False
        sikptr = ""
        MayBeginWord = False
        Startword = PostionIn
        '===========Tim vi tri chu cai ben trai co the===========
        Do While BeginWord = False
            ' Positions at or past the last character are pulled back by one, so Mid reads inside
            ' the string.
            If Startword >= StringIn.Length Then Startword -= 1

            If Startword > 1 Then
                SelectionChar = Mid$(StringIn, Startword, 1)
                If SelectionChar <> "" Then
                    If CheckCharStr(SelectionChar) = True Then
                        MayBeginWord = True
                        Startword -= 1
                    Else
                        BeginWord = True
                    End If
                End If
            Else
                BeginWord = True
            End If
        Loop
        PostionIn = Startword
        If Startword >= 1 Then
            BeginWord = False
        Else
            BeginWord = True
        End If

        MayBeginWord = False

        ' Walks left until a separator, code 13, a code above 12288, or position 0; Endword
        ' records whether a separator ended the walk.
        Do While BeginWord = False
            SelectionChar = Mid$(StringIn, Startword, 1)
            If Math.Abs(AscW(SelectionChar)) > 12288 Or AscW(SelectionChar) = 13 Then
                BeginWord = True
            End If
            If BeginWord = False Then
                If CheckCharStr(SelectionChar) = True Then
                    Endword = True
                    BeginWord = True
                End If
            End If
            If BeginWord = False Then
                Startword -= 1
                MayBeginWord = True
                If Startword = 0 Then
                    BeginWord = True
                End If
            End If
        Loop


        If MayBeginWord = True Then Startword = Startword

        WordStartIn = Startword

        ' Unless a separator ended the left walk, the rightward scan restarts from the position
        ' reached after the separator skip.
        If Endword = False Then Startword = PostionIn

        BeginWord = False
        '===========Tim vi tri chu cai ben phai co the===========
        Do While BeginWord = False

            ' Steps over separators at the word's left edge, moving WordStartIn onto the last one,
            ' so the +1 applied in Mid starts at the word itself.
            If Startword < StringIn.Length Then
                If Startword = 0 Then Startword = 1
                SelectionChar = Mid$(StringIn, Startword, 1)
                If CheckCharStr(SelectionChar) = True Then

                    WordStartIn = Startword 'tim be dau tu
                    Startword += 1
                Else
                    BeginWord = True
                End If
            Else
                BeginWord = True
            End If
        Loop
        If Startword <= StringIn.Length Then
            BeginWord = False
        Else
            BeginWord = True
        End If

        ' On reaching a stop character, Startword steps back one, so it holds the 1-based index of
        ' the word's last character, which equals the 0-based exclusive end.
        Do While BeginWord = False

            SelectionChar = Mid$(StringIn, Startword, 1)
            If Math.Abs(AscW(SelectionChar)) > 12288 Or AscW(SelectionChar) = 13 Then
                BeginWord = True
                Startword -= 1
            End If
            If BeginWord = False Then
                If CheckCharStr(SelectionChar) = True Then
                    BeginWord = True
                    Startword -= 1
                End If
            End If
            If BeginWord = False Then

                If Startword >= StringIn.Length Then
                    BeginWord = True
                End If
                Startword += 1
            End If

        Loop

        WordEndIn = Startword
        ' A zero or negative span means no word was found, and "" is returned.
        If WordEndIn - WordStartIn > 0 Then

            sikptr = Mid$(StringIn, WordStartIn + 1, WordEndIn - WordStartIn)

        Else
            sikptr = ""
        End If


        Return sikptr


    End Function
    ''' <summary>
    ''' Variant that searches by assigning Selection.Start and End directly instead of calling Move
    ''' methods. It backs off over characters 13 and 32, walks left to the word's start, and extends
    ''' End to the right until a stop character. It then selects that range and returns its trimmed
    ''' text, or restores the caret to its original position when the range is empty.
    ''' </summary>
    Public Function checkWordFromMSWord(ByVal Selection) As String
        '----------------Diem bat dau tra tu tu day-----------
        Dim SelectionChar As String
        Dim Startword, Endword, StartOld As Integer
        Dim Endword_ As Boolean

        StartOld = Selection.Start
        Endword_ = False

        '===========Tim vi tri chu cai ben trai co the===========
        If Math.Abs(AscW(Selection.Text)) > 12288 Then
            Selection.Start = Selection.Start - 1
        End If
        Startword = Selection.Start
        Endword = Selection.End
        Do While (AscW(Selection.Text) = 13 Or AscW(Selection.Text) = 32) And Selection.Start > 0
            Selection.Start = Selection.Start - 1
            Selection.end = Selection.Start

        Loop
        If Startword <> Selection.Start Then Selection.Start += 1


        Startword = Selection.Start
        Endword = Selection.End
        If Startword > 0 Then
            Endword_ = False
        Else
            Endword_ = True
        End If
        ' Each pass collapses the selection onto the character before Startword and tests it; the
        ' walk ends at a stop character or at position 0.
        Do While Endword_ = False
            Selection.End = Startword - 1
            Selection.Start = Startword - 1
            SelectionChar = Selection.Text
            If Math.Abs(AscW(SelectionChar)) > 12288 Or AscW(SelectionChar) = 13 Then
                Endword_ = True
            End If
            If Endword_ = False Then
                If CheckCharStr(SelectionChar) = True Then
                    Endword_ = True

                End If

            End If

            If Endword_ = False Then
                Startword = Startword - 1
                If Startword = 0 Then
                    Endword_ = True

                End If
                Selection.end = Selection.Start
            End If
        Loop

        ' An empty range means the cursor was on blanks; Start is then advanced past characters 13
        ' and 32 before searching rightward.
        If Startword = Endword Then
            Selection.Start = Startword
            Do While (AscW(Selection.Text) = 13 Or AscW(Selection.Text) = 32) And Selection.Start >= Startword
                Startword += 1
                Selection.Start = Startword
                Selection.end = Selection.Start
            Loop
            Startword = Selection.Start
            Endword = Selection.Start
        End If
        Selection.start = Endword
        If Selection.Start = Selection.Start And AscW(Selection.Text) = 13 Then
            Endword_ = True
        Else
            Endword_ = False
        End If

        ' Endword advances one character per pass until the character there is a separator, code
        ' 13, or a code above 12288.
        Do While Endword_ = False 'tim be cuoi tu

            Selection.Start = Endword


            SelectionChar = Selection.Text
            If Math.Abs(AscW(SelectionChar)) > 12288 Or AscW(SelectionChar) = 13 Then

                Endword_ = True
            End If
            If Endword_ = False Then
                If CheckCharStr(SelectionChar) = True Then
                    Endword_ = True
                End If
            End If

            If Endword_ = False Then
                Endword = Endword + 1
            End If

        Loop

        Selection.Start = Startword
        Selection.End = Endword
        checkWordFromMSWord = Trim(Selection.Text)
        ' An empty word restores a collapsed caret at StartOld, so a failed lookup leaves the
        ' cursor where it was.
        If Startword = Endword Then

            checkWordFromMSWord = ""
            Selection.Start = StartOld
            Selection.End = StartOld
        End If

        Return checkWordFromMSWord
    End Function
    ''' <summary>
    ''' Returns the text box's selected text, trimmed. If nothing is selected, it converts the
    ''' 0-based caret PostionIn to a Mid position, finds the surrounding word, and selects it. For
    ''' "ab cd." with the caret at 3, this gives start 3 and end 5, so SelectionStart is 3 and
    ''' SelectionLength is 2.
    ''' </summary>
    Public Function checkWordFromAuto(ByVal Selection As TextBox, ByRef PostionIn As Integer) As String
        '----------------Diem bat dau tra tu tu day-----------
        Dim Startword As Integer

        Dim tempstr As String = Selection.Text
        Dim Endword As Integer

        Startword = 0
        Endword = 0


        checkWordFromAuto = Trim(Selection.SelectedText)

        If checkWordFromAuto = "" Then
            checkWordFromAuto = checkWordFromText(tempstr, PostionIn + 1, Startword, Endword)
            If checkWordFromAuto.Trim <> "" Then
                Startword += 1
                Endword += 1
                Selection.SelectionStart = Startword - 1
                Selection.SelectionLength = Endword - Startword

            End If

        End If

    End Function
    ''' <summary>
    ''' Allows one Ctrl+arrow retry per lookup; checkWordOther sets it, and the first empty tick
    ''' clears it.
    ''' </summary>
    Dim KeyLeftRight As Boolean = True
    Friend WithEvents TimerReadWordOther As New Timer

    ''' <summary>
    ''' The timer starts disabled; checkWordOther arms it, and each tick disarms it before reading.
    ''' </summary>
    Sub New()
        TimerReadWordOther.Interval = 100
        TimerReadWordOther.Enabled = False
    End Sub

    ''' <summary>
    ''' Reads the clipboard filled by the copy keystroke. If it is empty on the first tick, the
    ''' handler selects the word around the caret with Ctrl+Left and Ctrl+Shift+Right, copies again,
    ''' and re-arms itself. TranAndSend runs on every tick, receiving an empty string while nothing
    ''' has been copied yet.
    ''' </summary>
    Private Sub TimerReadWordOther_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerReadWordOther.Tick
        TimerReadWordOther.Enabled = False
        Dim wordOther As String
        wordOther = Clipboard.GetText()

        If wordOther = "" Then
            If KeyLeftRight = True Then
                Releasekeys()

                My.Computer.Keyboard.SendKeys("^{LEFT}")

                Releasekeys()

                My.Computer.Keyboard.SendKeys("^+{RIGHT}")

                Releasekeys()

                My.Computer.Keyboard.SendKeys("^c")

                TimerReadWordOther.Enabled = True
            End If
            KeyLeftRight = False

        End If
        ' Text that starts with a line feed or carriage return is treated as nothing copied.
        If Mid(wordOther, 1, 1) = vbLf Or Mid(wordOther, 1, 1) = vbCr Then
            wordOther = ""
        End If

        frmTraHanNom.TranAndSend(wordOther)
    End Sub
    ''' <summary>
    ''' Clears the clipboard, so an old value cannot be mistaken for the copy, and then sends Ctrl+C
    ''' to the focused program. The result is read by the timer 100 ms later, which gives the target
    ''' time to respond.
    ''' </summary>
    Public Sub checkWordOther()
        SendKeyed = True
        Clipboard.Clear()
        Releasekeys()
        My.Computer.Keyboard.SendKeys("^c")
        Dim wordOther As String
        wordOther = Clipboard.GetText()

        KeyLeftRight = True

        TimerReadWordOther.Enabled = True
        SendKeyed = False
    End Sub
    ''' <summary>
    ''' Scans from the end, skipping trailing separators, then collects characters until the next
    ''' separator, and returns the last word: "foo, bar." gives "bar", and empty input gives "".
    ''' </summary>
    Public Function filterkWord(ByVal StrIn As String) As String
        '----------------Diem bat dau tra tu tu day-----------
        Dim i As Integer
        Dim SelectionChar, sikptr As String

        i = Len(StrIn)
        sikptr = ""

        Do While i >= 1
            SelectionChar = Mid$(StrIn, i, 1)
            If CheckCharStr(SelectionChar) = True Then

                If sikptr <> "" Then

                    Exit Do
                End If
            Else
                sikptr = SelectionChar + sikptr
            End If

            i -= 1
        Loop

        Return sikptr


    End Function

    ''' <summary>
    ''' True for tab, space and the listed punctuation; character codes 13 and 12 are not included,
    ''' so callers test for them separately.
    ''' </summary>
    Public Function CheckCharStr(ByVal CharStr As String) As Boolean
        If CharStr = vbTab Or CharStr = " " Or CharStr = ":" Or CharStr = ";" Or CharStr = "," Or CharStr = "." Or CharStr = "+" _
                   Or CharStr = "-" _
                   Or CharStr = "–" _
                   Or CharStr = "!" Or CharStr = "@" _
                   Or CharStr = "#" _
                   Or CharStr = "$" Or CharStr = "%" _
                   Or CharStr = "^" _
                   Or CharStr = "&" Or CharStr = "(" _
                   Or CharStr = ")" Or CharStr = "<" Or CharStr = ">" Or CharStr = "?" _
                   Or CharStr = """" Or CharStr = "'" _
                   Or CharStr = Chr(147) Or CharStr = Chr(148) _
                   Or CharStr = "|" Or CharStr = "\" Or CharStr = "`" Or CharStr = "~" _
                   Or CharStr = "}" Or CharStr = "{" _
                   Or CharStr = "[" Or CharStr = "]" Then
            Return True
        Else
            Return False
        End If
    End Function
    Public Function toRTFFontsExt(ByVal StrEXT As String) As Object
        Dim ntoText As String
        ntoText = ""
        ' RTF's \uN takes a signed 16-bit N, so units above &H7FFF (surrogates) are written negative.
        Dim SignedW = Function(C As String) AscW(C) - If(AscW(C) > &H7FFF, &H10000, 0)

        Select Case Len(StrEXT)
            Case 1
                ntoText = "\u" & SignedW(Mid$(StrEXT, 1, 1)) & "?"

            Case 2
                ntoText = "\u" & SignedW(Mid$(StrEXT, 1, 1)) & "?" & "\u" & SignedW(Mid$(StrEXT, 2, 1)) & "?"
        End Select

        Return ntoText
    End Function

    ''' <summary>
    ''' Replaces the box's content with TextSet in the font fontsName, colored by color table entry
    ''' 1. RTF \fs counts half-points, so a size of 14 is written as \fs28. A fontSize_ of 0 means
    ''' SetFont_Size is used instead.
    ''' </summary>
    Public Sub SetformatRT(ByVal rchSet As RichTextBox, ByVal TextSet As String, ByVal fontsName As String, Optional ByVal fontSize_ As Integer = 0)
        Dim dataObjectSet As New DataObject()

        Dim Basic_FontSize As Integer
        If fontSize_ = 0 Then
            Basic_FontSize = SetFont_Size * 2
        Else
            Basic_FontSize = fontSize_ * 2
        End If
        Dim fontColor As Color
        fontColor = rchSet.ForeColor

        rchSet.Clear()

        dataObjectSet.SetData(DataFormats.Rtf, "{\rtf1\fbidis\ansi\deff0{\fonttbl{\f0\fnil\fprq2\fcharset1 " & fontsName & ";}}" & vbCrLf & "{\colortbl ;\red0\green64\blue0;}" & vbCrLf & "\viewkind4\uc1\pard\cf1\ltrpar\lang1033" & "\f0\fs" & Basic_FontSize.ToString & toRTFFontsExt(TextSet) & "\par" & vbCrLf & "}" & vbCrLf & "")
        rchSet.Rtf = dataObjectSet.GetData(DataFormats.Rtf).ToString

    End Sub


End Module
