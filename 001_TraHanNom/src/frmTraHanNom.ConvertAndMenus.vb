' Turns typed tokens into Han-Nom text and also drives the form's menus, its options file and
' window dragging. findArray splits the trimmed input into tokens with CheckCharStr. When
' MNU_ConvertNumber is checked it tries findAuto on each token, then falls back to a single-record
' lookup through OpenRecort and dt_HanNom, and joins the results. SaveOptionfile and
' ReadOptionfile share a two-line Option.ini layout. The mouse handlers share IsFormBeingDragged,
' MouseDownX and MouseDownY, which MouseDown must set before MouseMove or cmd_Option_Click read
' them.
#Region "Imports"
Imports System.IO
Imports TraHanNom.Number_HanNom
Imports TraHanNom.Word
Imports TraHanNom.modul_ketnoi
Imports TraHanNom.Main_s
#End Region

Partial Public Class frmTraHanNom
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns "" when no rule matches, and each stage exits as soon as it produces text, so a
    ''' replacement-table hit beats every pattern rule. StrIn must be non-empty because the
    ''' Substring calls use StrIn.Length - 1; findArray only passes non-empty tokens.
    ''' </summary>
    Public Function findAuto(ByVal StrIn As String) As String
        Dim TypeFind As String

        Dim Defaul As String = ""

        findAuto = ""
        Dim FillString As String
        Dim NumIn As String
        ' Single quotes are doubled so the token stays one RowFilter literal, for example input
        ' o'k becomes ID_Str = 'O''K'; the uppercase form means matching ignores case.
        FillString = "ID_Str = '" & UCase(StrIn).Replace("'", "''") & "'"

        dt_Num_Repl.DefaultView.RowFilter = FillString
        If dt_Num_Repl.DefaultView.Count > 0 Then
            Defaul = CStr(dt_Num_Repl.DefaultView(0).Item("Nom"))
        End If
        ' The filter is cleared again so later users of dt_Num_Repl.DefaultView see every row.
        dt_Num_Repl.DefaultView.RowFilter = ""
        If Defaul.Length <> 0 Then
            findAuto = Defaul
            Exit Function
        End If

        ' Suffix forms come first: a trailing + gives Number_Nom plus Tue, T gives a month and N
        ' gives a day. UCase lets lowercase t and n match too. Val(NumIn) > 0 rejects zero and
        ' negative values.
        TypeFind = UCase(StrIn.Substring(StrIn.Length - 1, 1))
        NumIn = StrIn.Substring(0, StrIn.Length - 1)
        Select Case TypeFind
            Case "+"
                If IsNumeric(NumIn) = True And Val(NumIn) > 0 Then
                    Defaul = Number_Nom(Val(NumIn)) + Nam_Hannom.Tue
                End If
            Case "T"
                If IsNumeric(NumIn) = True And Val(NumIn) > 0 Then
                    ' For example 5T gives Number_Nom(5) plus Nguyet, 1T uses the fixed character
                    ' instead of Number_Nom(1), and 13T yields nothing here.
                    If Val(NumIn) <= 12 And Val(NumIn) >= 1 Then
                        If Val(NumIn) = 1 Then
                            Defaul = "正" + Nam_Hannom.Nguyet
                        Else
                            Defaul = Number_Nom(Val(NumIn)) + Nam_Hannom.Nguyet
                        End If
                    End If
                End If
            Case "N"
                If IsNumeric(NumIn) = True And Val(NumIn) > 0 Then
                    If Val(NumIn) <= 31 And Val(NumIn) >= 1 Then
                        Defaul = Number_Nom((Val(NumIn))) + Nam_Hannom.Nhat
                    End If
                Else

                End If
        End Select

        ' A leading or trailing * returns the token unchanged and overrides any suffix result
        ' above, for example *abc.
        If (StrIn.Substring(StrIn.Length - 1, 1) = "*" Or StrIn.Substring(0, 1) = "*") Then
            Defaul = StrIn
        End If

        If Defaul <> "" Then
            findAuto = Defaul
            Exit Function
        End If

        ' Prefix forms: N followed by a year goes through NamAmLich and gets Nien appended, and T5
        ' gives De plus Number_Nom(5) plus Tuan. A one-character token leaves NumIn empty, which
        ' IsNumeric rejects.
        TypeFind = UCase(StrIn.Substring(0, 1))
        NumIn = StrIn.Substring(1, StrIn.Length - 1)
        Select Case TypeFind
            Case "N"
                ' Years beyond the Integer range that CInt takes find no match.
                If IsNumeric(NumIn) = True And Val(NumIn) > 0 And Val(NumIn) <= Integer.MaxValue Then
                    Defaul = Nam_Hannom.NamAmLich(CInt(Val(NumIn))) + Nam_Hannom.Nien
                End If
            Case "T"
                If IsNumeric(NumIn) = True And Val(NumIn) > 0 Then
                    Defaul = Nam_Hannom.De + Number_Nom(Val(NumIn)) + Nam_Hannom.Tuan

                End If
        End Select
        If Defaul <> "" Then
            findAuto = Defaul
            Exit Function
        End If

        ' A bare positive number such as 25 becomes Number_Nom(25). Forms like 12N were already
        ' taken as a day by the suffix stage.
        If IsNumeric(StrIn) = True And Val(StrIn) > 0 Then
            findAuto = Number_Nom(Val(StrIn))
        End If

    End Function
    ''' <summary>
    ''' Returns "" for blank input. It also sets the shared ConvertArr flag, which is False when the
    ''' input forms a single token.
    ''' </summary>
    Public Function findArray(ByVal StrIn As String) As String
        'Tìm chữ thường hoặc ngày nhận đượ ở chức năng cặp đôi
        Dim Temp_Q As Queue    '' dung queue de xu ly nhanh
        Dim CheckStr As String
        Dim CheckString As String
        Dim spStr As String
        Dim CheckBreak As Boolean
        findArray = ""
        Dim ICount As Integer
        StrIn = Trim(StrIn)

        If StrIn <> "" Then
            spStr = ""
            Temp_Q = New Queue
            ' A character where CheckCharStr is True ends the current word. If a word was pending,
            ' only the word is queued and the separator is dropped; a separator with no pending
            ' word is queued itself. For example, with a comma as the separator, ab,cd queues ab,
            ' then cd when the loop ends.
            For ICount = 1 To StrIn.Length

                CheckStr = Mid(StrIn, ICount, 1)
                If CheckCharStr(CheckStr) = True Then
                    If spStr <> "" Then
                        Temp_Q.Enqueue(spStr)
                    Else
                        Temp_Q.Enqueue(CheckStr)
                    End If
                    spStr = ""
                    CheckBreak = True
                Else
                    spStr = spStr & CheckStr
                    CheckBreak = False
                End If

            Next
            ' CheckBreak False means the last character went into spStr, so the final word is
            ' never empty here.
            If CheckBreak = False Then
                Temp_Q.Enqueue(spStr)
            End If


            If Temp_Q.Count = 1 Then
                ConvertArr = False
            Else
                ConvertArr = True
            End If
            While Temp_Q.Count > 0
                CheckString = CStr(Temp_Q.Dequeue)
                CheckStr = CheckString
                Dim ValTemp = ""
                If CheckCharStr(CheckStr) = True Then

                Else
                    If MNU_ConvertNumber.Checked = True Then
                        ValTemp = findAuto(CheckString)

                    End If

                    ' The dictionary result is used only when exactly one record matches; several
                    ' matches or none leave the token unconverted.
                    If ValTemp = "" Then
                        OpenRecort(CheckString, False)
                        If RecordCount = 1 Then
                            ValTemp = CheckNullStr(dt_HanNom.Rows(0).Item("Nom"))

                        End If
                    End If
                End If
                If ValTemp <> "" Then
                    findArray = findArray & ValTemp
                Else

                    ' An unconverted token is kept between spaces only when the input had several
                    ' tokens. A lone unmatched token is blanked, so the whole result becomes "".
                    If ConvertArr = False Then CheckString = ""
                    findArray = findArray.Trim & " " & CheckString & " "
                End If
            End While



        End If
        findArray = findArray.Trim
    End Function
    ''' <summary>
    ''' Overwrites Option.ini with two lines. The first holds the three check states as True or
    ''' False text joined by |, and the second holds the form's X|Y position.
    ''' </summary>
    Public Sub SaveOptionfile()
        Dim Text_Path As String = Path_Basic + "\data\Option.ini"

        Dim Writer As StreamWriter

        Dim LineTxt As String = CheckBox_Full.Checked.ToString + "|" + MNU_ConvertNumber.Checked.ToString + "|" + Check_AutoIns.Checked.ToString
        Writer = New StreamWriter(Text_Path, False)
        Writer.WriteLine(LineTxt)
        LineTxt = Me.Location.X.ToString & "|" & Me.Location.Y.ToString
        Writer.WriteLine(LineTxt)


        Writer.Close()

    End Sub

    ''' <summary>
    ''' Reads back what SaveOptionfile writes: line one into Check_Option, line two as the position.
    ''' </summary>
    Public Sub ReadOptionfile()
        ' The file must exist and hold at least two lines: ReadAllLines throws if it is missing,
        ' and LineTxt(1) throws if only one line is present.
        Dim LineTxt() As String = File.ReadAllLines(Path_Basic + "\data\Option.ini")
        Check_Option = LineTxt(0)
        Dim arrLocation() As String = Split(LineTxt(1), "|")
        Me.Location = New Point(CInt(arrLocation(0)), CInt(arrLocation(1)))
    End Sub

    Private Sub frmTraHanNom_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cmd_Previou.MouseDown, cmd_Next.MouseDown, cmd_Put_1.MouseDown, cmd_Put_2.MouseDown, cmd_Put_3.MouseDown, cmd_Put_4.MouseDown, cmd_Put_5.MouseDown, cmd_Put_6.MouseDown, cmd_Put_7.MouseDown, cmd_Put_8.MouseDown, cmd_Put_9.MouseDown, cmd_Put_10.MouseDown, cmd_Han.MouseDown, cmd_Nom.MouseDown, CheckBox_Full.MouseDown, cmd_Hi2Tray.MouseDown, Check_AutoIns.MouseDown, ToggleButton_Replace.MouseDown, TB_Put_1.MouseDown, TB_Put_2.MouseDown, TB_Put_3.MouseDown, TB_Put_4.MouseDown, TB_Put_5.MouseDown, TB_Put_7.MouseDown, TB_Put_6.MouseDown, TB_Put_8.MouseDown, TB_Put_9.MouseDown, TB_Put_10.MouseDown, ToggleButton_QLHS.MouseDown, ToggleButton_Ins.MouseDown, LB_Tittle.MouseDown, cmd_Option.MouseDown, Cmd_Exit.MouseDown, GroupBox1.MouseDown

        ' Only the left button starts a drag. The offset is relative to the control that was
        ' pressed.
        If e.Button = MouseButtons.Left Then
            IsFormBeingDragged = True

            MouseDownX = e.X
            MouseDownY = e.Y
        End If
    End Sub

    Private Sub TB_Put_MouseLeave(sender As Object, e As EventArgs) Handles cmd_Previou.MouseLeave, cmd_Next.MouseLeave, cmd_Put_1.MouseLeave, cmd_Put_2.MouseLeave, cmd_Put_3.MouseLeave, cmd_Put_4.MouseLeave, cmd_Put_5.MouseLeave, cmd_Put_6.MouseLeave, cmd_Put_7.MouseLeave, cmd_Put_8.MouseLeave, cmd_Put_9.MouseLeave, cmd_Put_10.MouseLeave, cmd_Han.MouseLeave, cmd_Nom.MouseLeave, CheckBox_Full.MouseLeave, cmd_Hi2Tray.MouseLeave, Check_AutoIns.MouseLeave, ToggleButton_Replace.MouseLeave, TB_Put_1.MouseLeave, TB_Put_2.MouseLeave, TB_Put_3.MouseLeave, TB_Put_4.MouseLeave, TB_Put_5.MouseLeave, TB_Put_7.MouseLeave, TB_Put_6.MouseLeave, TB_Put_8.MouseLeave, TB_Put_9.MouseLeave, TB_Put_10.MouseLeave, ToggleButton_QLHS.MouseLeave, ToggleButton_Ins.MouseLeave, LB_Tittle.MouseLeave, cmd_Option.MouseLeave, Cmd_Exit.MouseLeave, GroupBox1.MouseLeave
    End Sub

    Private Sub TB_Put_MouseMove(sender As Object, e As MouseEventArgs) Handles cmd_Previou.MouseMove, cmd_Next.MouseMove, cmd_Put_1.MouseMove, cmd_Put_2.MouseMove, cmd_Put_3.MouseMove, cmd_Put_4.MouseMove, cmd_Put_5.MouseMove, cmd_Put_6.MouseMove, cmd_Put_7.MouseMove, cmd_Put_8.MouseMove, cmd_Put_9.MouseMove, cmd_Put_10.MouseMove, cmd_Han.MouseMove, cmd_Nom.MouseMove, CheckBox_Full.MouseMove, cmd_Hi2Tray.MouseMove, Check_AutoIns.MouseMove, ToggleButton_Replace.MouseMove, TB_Put_1.MouseMove, TB_Put_2.MouseMove, TB_Put_3.MouseMove, TB_Put_4.MouseMove, TB_Put_5.MouseMove, TB_Put_7.MouseMove, TB_Put_6.MouseMove, TB_Put_8.MouseMove, TB_Put_9.MouseMove, TB_Put_10.MouseMove, ToggleButton_QLHS.MouseMove, ToggleButton_Ins.MouseMove, LB_Tittle.MouseMove, TB_InPut.MouseMove, cmd_Option.MouseMove, Cmd_Exit.MouseMove, GroupBox1.MouseMove
        Dim newLocation As Point
        If IsFormBeingDragged Then

            newLocation = New Point

            ' e.X is measured inside the control, which moves with the form. Shifting the form by
            ' the change from the press point therefore keeps the cursor on the same spot:
            ' pressing at 10 and moving to 15 moves the form 5 pixels right.
            newLocation.X = Me.Location.X + (e.X - MouseDownX)
            newLocation.Y = Me.Location.Y + (e.Y - MouseDownY)

            Me.Location = newLocation
        End If
        ' Runs on every move over these controls, dragging or not, so hovering restores full
        ' opacity and resets OpacityTime to OpacityValueTop. TB_InPut is listed here but not under
        ' MouseDown, so a drag cannot start from it.
        OpacityTime = OpacityValueTop
        Me.Opacity = 1
    End Sub
    Private Sub frmTraHanNom_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cmd_Previou.MouseUp, cmd_Next.MouseUp, cmd_Put_1.MouseUp, cmd_Put_2.MouseUp, cmd_Put_3.MouseUp, cmd_Put_4.MouseUp, cmd_Put_5.MouseUp, cmd_Put_6.MouseUp, cmd_Put_7.MouseUp, cmd_Put_8.MouseUp, cmd_Put_9.MouseUp, cmd_Put_10.MouseUp, cmd_Han.MouseUp, cmd_Nom.MouseUp, CheckBox_Full.MouseUp, cmd_Hi2Tray.MouseUp, Check_AutoIns.MouseUp, ToggleButton_Replace.MouseUp, TB_Put_1.MouseUp, TB_Put_2.MouseUp, TB_Put_3.MouseUp, TB_Put_4.MouseUp, TB_Put_5.MouseUp, TB_Put_7.MouseUp, TB_Put_6.MouseUp, TB_Put_8.MouseUp, TB_Put_9.MouseUp, TB_Put_10.MouseUp, ToggleButton_QLHS.MouseUp, ToggleButton_Ins.MouseUp, LB_Tittle.MouseUp, cmd_Option.MouseUp, Cmd_Exit.MouseUp, GroupBox1.MouseUp
        If e.Button = MouseButtons.Left Then
            IsFormBeingDragged = False
        End If
    End Sub

    Private Sub MNU_Tasbar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_Hi2Tray.Click, MNU_Tasbar.Click, MNU_Tasbar_1.Click
        Me.WindowState = FormWindowState.Minimized

    End Sub

    Private Sub MNU_Exit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MNU_Exit.Click, Cmd_Exit.Click, MNU_Exit_1.Click
        ' The options are saved before Dispose because SaveOptionfile reads the check boxes and
        ' the form Location.
        SaveOptionfile()
        Me.Dispose()
    End Sub

    Private Sub cmd_Option_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_Option.Click
        Dim newLocation As Point
        newLocation = New Point

        ' cmd_Option is in the MouseDown list, and MouseDown fires before Click. MouseDownX and
        ' MouseDownY therefore hold the press point inside the button, which places the menu near
        ' the click.
        newLocation.X = Me.Location.X + (cmd_Option.Location.X + MouseDownX)
        newLocation.Y = Me.Location.Y + (cmd_Option.Location.Y + MouseDownY)
        ContextMenuStripTasbar.Show(newLocation)

    End Sub

    Private Sub MNU_Replace_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MNU_Replace.Click
        ToggleButton_Replace.Checked = Not ToggleButton_Replace.Checked
    End Sub

    Private Sub MNU_TuDien_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MNU_TuDien.Click
        ' Any error in Close or Show jumps to L0, leaving MNU_TuDien.Checked as it was, so the
        ' checked state keeps tracking whether frmMenufindComp is open.
        On Error GoTo L0
        If MNU_TuDien.Checked = True Then
            frmMenufindComp.Close()
            MNU_TuDien.Checked = False

        Else
            frmMenufindComp.Show(Me)
            MNU_TuDien.Checked = True

        End If
L0:
    End Sub

    Private Sub MNU_ShowFull_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MNU_ShowFull.Click
        CheckBox_Full.Checked = Not CheckBox_Full.Checked
    End Sub

    Private Sub MNU_ConvertNumber_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MNU_ConvertNumber.Click
        MNU_ConvertNumber.Checked = Not MNU_ConvertNumber.Checked
    End Sub

    Private Sub MNU_ShowFull_1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MNU_ShowFull_1.Click
        CheckBox_Full.Checked = Not CheckBox_Full.Checked
    End Sub

    Private Sub MNU_ChonChu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MNU_ChonChu.Click
        If MNU_ShowFull_1.Checked = True Then

            ' When only the chosen characters are shown, this only calls CheckUncheckTranNom.
            ' Otherwise the records are reloaded from the current input and redisplayed through
            ' TraTu.
            Call CheckUncheckTranNom(True)
        Else
            Call CheckUncheckTranNom(False)
            OpenRecort(Trim(TB_InPut.Text), CheckBox_Full.Checked)

            TraTu()
        End If
    End Sub

    Private Sub CheckBox_Full_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox_Full.CheckedChanged
        ' Records reload only while Show_Main is True. The menu texts below are updated in every
        ' case.
        If Show_Main = True Then
            OpenRecort(Trim(TB_InPut.Text), CheckBox_Full.Checked)
            LB_Page.Text = "P:" & Page
            TraTu()
        End If
        ' Both menu toggles flip CheckBox_Full, and that re-enters this handler, so the two menu
        ' items always mirror the check box.
        MNU_ShowFull.Checked = CheckBox_Full.Checked
        MNU_ShowFull_1.Checked = CheckBox_Full.Checked
        If MNU_ShowFull_1.Checked = True Then
            MNU_ShowFull_1.Text = "&Hiện chữ đã chọn"
            MNU_ShowFull.Text = "&Hiện chữ đã chọn"
            MNU_ChonChu.Text = "&Chọn chữ"
        Else
            MNU_ShowFull_1.Text = "&Hiện toàn bộ chữ"
            MNU_ShowFull.Text = "&Hiện toàn bộ chữ"
            MNU_ChonChu.Text = "&Loại chữ"

        End If
    End Sub

    Private Sub ContextMenuStripChonChu_Opening(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ContextMenuStripChonChu.Opening
        If MNU_ShowFull_1.Checked = True Then

            ' In selected-only mode the item is disabled once it is checked; in full mode it is
            ' always enabled.
            MNU_ChonChu.Enabled = Not MNU_ChonChu.Checked

        Else
            MNU_ChonChu.Enabled = True
        End If
    End Sub

    Private Sub MNU_CopyChu_Click(sender As Object, e As EventArgs) Handles MNU_CopyChu.Click

        ' Copies the text of the put box selected by Cmd_Id. Clipboard.SetText throws
        ' ArgumentNullException when that text is empty.
        Clipboard.SetText(Arr_TB_Put(Cmd_Id).Text)
    End Sub
End Class
