' Converts typed words into Han-Nom text and handles the form's menus, window dragging and library
' comparison. TraTu(String) first tries findAuto on the whole input. findAuto looks the token up
' in dt_Num_Repl, then tries suffix and prefix patterns built from numbers. If that gives nothing,
' findArray splits the input at characters for which CheckCharStr is True and converts each piece
' through autocorrect, findAuto and the OpenRecort lookup into dt_HanNom. The mouse handlers share
' IsFormBeingDragged, MouseDownX and MouseDownY, so dragging only works once a MouseDown has
' stored them.
Imports System.Data.OleDb
Imports System.Management
Partial Public Class frmTraHanNom
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns the conversion of one token, or "" when no rule fits. Rules run in a fixed order and
    ''' the first non-empty result jumps to Finish: exact table match, suffix rules, asterisk
    ''' pass-through, prefix rules, then a plain positive number. StrIn must be non-empty, because
    ''' Mid with a start position of 0 throws.
    ''' </summary>
    Public Function findAuto(ByVal StrIn As String) As String
        Dim tmpStr As String = ""
        Dim FindType As String
        Dim Str_Test As String

        ' Quotes are doubled so the value stays one filter literal; for example "ab'c" becomes
        ' ID_Str = 'AB''C'.
        FindType = "ID_Str = '" & Replace(UCase(StrIn), "'", "''") & "'"
        dt_Num_Repl.DefaultView.RowFilter = FindType
        ' When several rows share the same ID_Str, only the first row of the view is used.
        If dt_Num_Repl.DefaultView.Count > 0 Then
            tmpStr = dt_Num_Repl.DefaultView(0)("Nom")
        End If
        ' Clearing the filter returns the shared default view to showing all rows for later
        ' lookups.
        dt_Num_Repl.DefaultView.RowFilter = ""

        If tmpStr.Length <> 0 Then
            GoTo Finish
        End If

        Dim tmpVal As String

        ' Splits the token into its last character and the part before it; for example "12T" gives
        ' Str_Test "T" and tmpVal "12".
        Str_Test = UCase(Mid(StrIn, StrIn.Length, 1))
        tmpVal = Mid(StrIn, 1, StrIn.Length - 1)

        Select Case Str_Test
            Case "+"
                ' With a "+" suffix any positive number converts; for example "5+" yields
                ' Number_Nom(5) & Tue. Val of non-numeric text is 0, so the And still fails when
                ' IsNumeric is False.
                If IsNumeric(tmpVal) And Val(tmpVal) > 0 Then
                    tmpStr = Number_HanNom.Number_Nom(Val(tmpVal)) & Tue
                End If
                Exit Select
            Case "T"
                If IsNumeric(tmpVal) And Val(tmpVal) > 0 Then
                    ' Only 1 to 12 is accepted here, so "13T" produces nothing from this rule and
                    ' falls through to the later checks. The value 1 uses the fixed character
                    ' ChrW(27491) instead of Number_Nom(1).
                    If Val(tmpVal) <= 12 And Val(tmpVal) >= 1 Then
                        If Val(tmpVal) = 1 Then
                            tmpStr = "" & ChrW(27491) & Nguyet
                        Else
                            tmpStr = Number_HanNom.Number_Nom(Val(tmpVal)) & Nguyet
                        End If
                    End If
                End If
                Exit Select
            Case "N"
                If IsNumeric(tmpVal) And Val(tmpVal) > 0 Then
                    ' Only 1 to 31 is accepted; for example "15N" yields Number_Nom(15) & Nhat,
                    ' while "32N" falls through.
                    If Val(tmpVal) <= 31 And Val(tmpVal) >= 1 Then
                        tmpStr = Number_HanNom.Number_Nom(Val(tmpVal)) & Nhat
                    End If
                End If
                Exit Select
            Case Else
        End Select

        ' A token that starts or ends with "*" is returned unchanged, and this replaces any suffix
        ' result already found; for example "*abc" returns "*abc".
        If Mid(StrIn, StrIn.Length, 1) = "*" Or Mid(StrIn, 1, 1) = "*" Then
            tmpStr = StrIn
        End If

        If tmpStr <> "" Then
            GoTo Finish
        End If

        ' The prefix rules use the first character and the rest, so "N1990" splits into "N" and
        ' "1990". A token such as "15N" never reaches this point because the suffix rule has
        ' already matched it.
        Str_Test = UCase(Mid(StrIn, 1, 1))
        tmpVal = Mid(StrIn, 2, StrIn.Length - 1)
        Select Case Str_Test
            Case "N"
                ' The upper bound keeps the Double from Val within Integer range before it goes to
                ' NamAmLich; for example "N1990" yields NamAmLich(1990) & Nien.
                If IsNumeric(tmpVal) And Val(tmpVal) > 0 And Val(tmpVal) <= Integer.MaxValue Then
                    tmpStr = NamAmLich(Val(tmpVal)) & Nien
                End If
            Case "T"
                If IsNumeric(tmpVal) And Val(tmpVal) > 0 Then
                    ' For example "T3" yields De & Number_Nom(3) & Tuan.
                    tmpStr = De & Number_HanNom.Number_Nom(Val(tmpVal)) & Tuan
                End If
                Exit Select
        End Select


        If tmpStr <> "" Then
            GoTo Finish
        End If
        ' This is the last resort: a bare positive number such as "7" becomes Number_Nom(7).
        If IsNumeric(StrIn) And Val(StrIn) > 0 Then
            tmpStr = Number_HanNom.Number_Nom(Val(StrIn))
        End If
Finish:
        Return tmpStr
    End Function

    ''' <summary>
    ''' Breaks StrIn into runs of ordinary characters and single separator characters and queues
    ''' them in their original order. Each piece is then converted and the results are joined. For
    ''' example, if CheckCharStr is True for ",", then "ab,cd" queues "ab", ",", "cd".
    ''' </summary>
    Public Function findArray(ByVal StrIn As String) As String
        Dim tmpStr As String = ""
        Dim tmpStr1 As String
        Dim Char_Num As Boolean

        ' After trimming, blank input returns "" without touching the queue or ConvertArr.
        StrIn = Trim(StrIn)

        If StrIn = "" Then
            GoTo Finish
        End If

        Dim Str As String = ""
        Dim StrTmp As String
        Dim StrQueue As New Queue
        Dim StrDeQueue As String

        For i As Integer = 1 To StrIn.Length
            StrTmp = Mid(StrIn, i, 1)

            If CheckCharStr(StrTmp) Then
                If Str <> "" Then
                    StrQueue.Enqueue(Str)
                    StrQueue.Enqueue(StrTmp)
                Else
                    StrQueue.Enqueue(StrTmp)
                End If
                Str = ""
                Char_Num = True
            Else
                Str = Str & StrTmp
                Char_Num = False
            End If
        Next

        ' Char_Num records whether the last character was a separator. If it was not, the final
        ' run is still held in Str and must be queued here, or the last word would be lost.
        If Char_Num = False Then
            StrQueue.Enqueue(Str)
        End If

        If StrQueue.Count = 1 Then
            ConvertArr = False
        Else
            ConvertArr = True
        End If


        While StrQueue.Count > 0
            StrDeQueue = StrQueue.Dequeue.ToString
            ' Autocorrect runs before the lookup, so a matching Destination is what gets
            ' converted, not the text as typed.
            If MNU_Autocorrect.Checked Then
                StrDeQueue = AutocorrectStr(StrDeQueue)
            End If

            Str = StrDeQueue
            tmpStr1 = ""

            ' Separator pieces skip every lookup; tmpStr1 stays "", so they reach the else branch
            ' below and are copied through as they are.
            If CheckCharStr(Str) Then

            Else

                ' findAuto is tried only while MNU_ConvertNumber is checked; otherwise the piece
                ' goes straight to the dictionary.
                If MNU_ConvertNumber.Checked Then tmpStr1 = findAuto(StrDeQueue)
                If tmpStr1 = "" Then
                    ' OpenRecort is tried with True and then with False. A result is taken only
                    ' when exactly one record matches, read from row 0 of dt_HanNom. Zero or
                    ' several matches leave tmpStr1 empty.
                    OpenRecort(StrDeQueue, True)
                    If RecordCount = 1 Then
                        tmpStr1 = CheckNullStr(dt_HanNom.Rows(0)("Nom"))
                    Else
                        OpenRecort(StrDeQueue, False)
                        If RecordCount = 1 Then
                            tmpStr1 = CheckNullStr(dt_HanNom.Rows(0)("Nom"))
                        End If
                    End If
                End If
            End If
            If tmpStr1 <> "" Then
                tmpStr = tmpStr & tmpStr1
            Else
                ' A piece that cannot be converted stays in the output when the input had several
                ' pieces. A lone token that cannot be converted gives "", which callers treat as
                ' failure.
                If ConvertArr = False Then StrDeQueue = ""
                tmpStr = tmpStr & "" & StrDeQueue & ""
            End If
        End While
Finish:
        Return tmpStr
    End Function

    ''' <summary>
    ''' Maps Lib_Sel to a highlighted button, a library file and a table; values other than 0, 1 and
    ''' 2 change nothing. Cases 0 and 1 use the same dbf file with different tables, and case 2 uses
    ''' a separate mdb file with the Nom_Viet table.
    ''' </summary>
    Sub SetButtomLib_Sel()
        Select Case Lib_Sel
            Case 0
                cmd_Han.BackColor = System.Drawing.Color.FromName("Control")
                cmd_Han.ForeColor = System.Drawing.Color.Red
                cmd_Nom.BackColor = System.Drawing.Color.FromArgb(128, 255, 128)
                cmd_Nom.ForeColor = System.Drawing.Color.Blue
                cmd_Khac.BackColor = System.Drawing.Color.FromName("Control")
                cmd_Khac.ForeColor = System.Drawing.Color.Red

                FileNameHamNomLib = Path_Basic & "\data\HanNomLib.dbf"
                Table_Select = "Nom_Viet"

                Me.Text = "TraHanNom: Nom - Viet:@new"
                LB_Tittle.Text = "Nôm - Việt"
            Case 1
                cmd_Han.BackColor = System.Drawing.Color.FromArgb(128, 255, 128)
                cmd_Han.ForeColor = System.Drawing.Color.Blue
                cmd_Nom.BackColor = System.Drawing.Color.FromName("Control")
                cmd_Nom.ForeColor = System.Drawing.Color.Red
                cmd_Khac.BackColor = System.Drawing.Color.FromName("Control")
                cmd_Khac.ForeColor = System.Drawing.Color.Red

                FileNameHamNomLib = Path_Basic & "\data\HanNomLib.dbf"
                Table_Select = "Han_Viet"

                Me.Text = "TraHanNom: Han - Viet:@new"
                LB_Tittle.Text = "Hán - Việt"
            Case 2
                cmd_Han.BackColor = System.Drawing.Color.FromName("Control")
                cmd_Han.ForeColor = System.Drawing.Color.Red
                cmd_Nom.BackColor = System.Drawing.Color.FromName("Control")
                cmd_Nom.ForeColor = System.Drawing.Color.Red
                cmd_Khac.BackColor = System.Drawing.Color.FromArgb(128, 255, 128)
                cmd_Khac.ForeColor = System.Drawing.Color.Blue

                FileNameHamNomLib = Path_Basic & "\data\HanNomLib_ExtB.mdb"
                Table_Select = "Nom_Viet"

                Me.Text = "TraHanNom"
                LB_Tittle.Text = "Nôm(Khác)"
        End Select
    End Sub

    ''' <summary>
    ''' Asks WMI for the Win32_LogicalDisk whose DeviceID is the given letter plus a colon, for
    ''' example "C:". Get() loads its properties before VolumeSerialNumber is read.
    ''' </summary>
    Friend Function GetVolumeSerial(Optional ByVal strDriveLetter As String = "C") As String
        Dim disk As ManagementObject = New ManagementObject(String.Format("win32_logicaldisk.deviceid=""{0}:""", strDriveLetter))
        disk.Get()
        Return disk("VolumeSerialNumber").ToString()
    End Function

    ''' <summary>
    ''' Loops over every Win32_BaseBoard instance, so if there are several the last one's serial is
    ''' returned. If there are none, the result is an empty string.
    ''' </summary>
    Friend Function GetMotherBoardID() As String
        Dim strMotherBoardID = String.Empty
        Dim query = New SelectQuery("Win32_BaseBoard")
        Dim search = New ManagementObjectSearcher(query)

        For Each info As ManagementObject In search.Get()
            strMotherBoardID = info("SerialNumber").ToString()
        Next
        Return strMotherBoardID
    End Function

    Private Sub frmTraHanNom_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cmd_Previou.MouseDown, cmd_Next.MouseDown, cmd_Put_1.MouseDown, cmd_Put_2.MouseDown, cmd_Put_3.MouseDown, cmd_Put_4.MouseDown, cmd_Put_5.MouseDown, cmd_Put_6.MouseDown, cmd_Put_7.MouseDown, cmd_Put_8.MouseDown, cmd_Put_9.MouseDown, cmd_Put_10.MouseDown, cmd_Han.MouseDown, cmd_Nom.MouseDown, CheckBox_Full.MouseDown, cmd_Hi2Tray.MouseDown, Check_AutoIns.MouseDown, ToggleButton_Replace.MouseDown, TB_Put_1.MouseDown, TB_Put_2.MouseDown, TB_Put_3.MouseDown, TB_Put_4.MouseDown, TB_Put_5.MouseDown, TB_Put_7.MouseDown, TB_Put_6.MouseDown, TB_Put_8.MouseDown, TB_Put_9.MouseDown, TB_Put_10.MouseDown, ToggleButton_QLHS.MouseDown, ToggleButton_Ins.MouseDown, LB_Tittle.MouseDown, cmd_Option.MouseDown, Cmd_Exit.MouseDown, GroupBox1.MouseDown, cmd_Khac.MouseDown, RT_Put_1.MouseDown, RT_Put_2.MouseDown, RT_Put_3.MouseDown
        ' Only the left button starts a drag. e.X and e.Y are the press point relative to the
        ' control under the cursor.
        If e.Button = MouseButtons.Left Then
            IsFormBeingDragged = True
            MouseDownX = e.X
            MouseDownY = e.Y
        End If
    End Sub

    Private Sub TB_Put_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmd_Previou.MouseLeave, cmd_Next.MouseLeave, cmd_Put_1.MouseLeave, cmd_Put_2.MouseLeave, cmd_Put_3.MouseLeave, cmd_Put_4.MouseLeave, cmd_Put_5.MouseLeave, cmd_Put_6.MouseLeave, cmd_Put_7.MouseLeave, cmd_Put_8.MouseLeave, cmd_Put_9.MouseLeave, cmd_Put_10.MouseLeave, cmd_Han.MouseLeave, cmd_Nom.MouseLeave, CheckBox_Full.MouseLeave, cmd_Hi2Tray.MouseLeave, Check_AutoIns.MouseLeave, ToggleButton_Replace.MouseLeave, TB_Put_1.MouseLeave, TB_Put_2.MouseLeave, TB_Put_3.MouseLeave, TB_Put_4.MouseLeave, TB_Put_5.MouseLeave, TB_Put_7.MouseLeave, TB_Put_6.MouseLeave, TB_Put_8.MouseLeave, TB_Put_9.MouseLeave, TB_Put_10.MouseLeave, ToggleButton_QLHS.MouseLeave, ToggleButton_Ins.MouseLeave, LB_Tittle.MouseLeave, cmd_Option.MouseLeave, Cmd_Exit.MouseLeave, GroupBox1.MouseLeave, cmd_Khac.MouseLeave, RT_Put_1.MouseLeave, RT_Put_2.MouseLeave, RT_Put_3.MouseLeave
    End Sub

    Private Sub TB_Put_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cmd_Previou.MouseMove, cmd_Next.MouseMove, cmd_Put_1.MouseMove, cmd_Put_2.MouseMove, cmd_Put_3.MouseMove, cmd_Put_4.MouseMove, cmd_Put_5.MouseMove, cmd_Put_6.MouseMove, cmd_Put_7.MouseMove, cmd_Put_8.MouseMove, cmd_Put_9.MouseMove, cmd_Put_10.MouseMove, cmd_Han.MouseMove, cmd_Nom.MouseMove, CheckBox_Full.MouseMove, cmd_Hi2Tray.MouseMove, Check_AutoIns.MouseMove, ToggleButton_Replace.MouseMove, TB_Put_1.MouseMove, TB_Put_2.MouseMove, TB_Put_3.MouseMove, TB_Put_4.MouseMove, TB_Put_5.MouseMove, TB_Put_7.MouseMove, TB_Put_6.MouseMove, TB_Put_8.MouseMove, TB_Put_9.MouseMove, TB_Put_10.MouseMove, ToggleButton_QLHS.MouseMove, ToggleButton_Ins.MouseMove, LB_Tittle.MouseMove, TB_InPut.MouseMove, cmd_Option.MouseMove, Cmd_Exit.MouseMove, GroupBox1.MouseMove, cmd_Khac.MouseMove, RT_Put_1.MouseMove, RT_Put_2.MouseMove, RT_Put_3.MouseMove
        If IsFormBeingDragged Then
            Dim temp As Point = New Point
            ' The form moves by the cursor's offset from the stored press point, which keeps the
            ' grabbed spot under the pointer. Each move during a drag also saves the new location
            ' to the registry as "X|Y".
            temp.X = Me.Location.X + (e.X - MouseDownX)
            temp.Y = Me.Location.Y + (e.Y - MouseDownY)
            Me.Location = temp
            WReg("QLHS_pagoda\TraHanNom", "StrLocation", Me.Location.X.ToString & "|" & Me.Location.Y.ToString, Microsoft.Win32.RegistryValueKind.String)
        End If
        ' Any mouse movement over these controls resets OpacityTime to OpacityValueTop and makes
        ' the form fully opaque.
        OpacityTime = OpacityValueTop
        Me.Opacity = 1
    End Sub

    Private Sub frmTraHanNom_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cmd_Previou.MouseUp, cmd_Next.MouseUp, cmd_Put_1.MouseUp, cmd_Put_2.MouseUp, cmd_Put_3.MouseUp, cmd_Put_4.MouseUp, cmd_Put_5.MouseUp, cmd_Put_6.MouseUp, cmd_Put_7.MouseUp, cmd_Put_8.MouseUp, cmd_Put_9.MouseUp, cmd_Put_10.MouseUp, cmd_Han.MouseUp, cmd_Nom.MouseUp, CheckBox_Full.MouseUp, cmd_Hi2Tray.MouseUp, Check_AutoIns.MouseUp, ToggleButton_Replace.MouseUp, TB_Put_1.MouseUp, TB_Put_2.MouseUp, TB_Put_3.MouseUp, TB_Put_4.MouseUp, TB_Put_5.MouseUp, TB_Put_7.MouseUp, TB_Put_6.MouseUp, TB_Put_8.MouseUp, TB_Put_9.MouseUp, TB_Put_10.MouseUp, ToggleButton_QLHS.MouseUp, ToggleButton_Ins.MouseUp, LB_Tittle.MouseUp, cmd_Option.MouseUp, Cmd_Exit.MouseUp, GroupBox1.MouseUp, cmd_Khac.MouseUp, RT_Put_1.MouseUp, RT_Put_2.MouseUp, RT_Put_3.MouseUp
        If e.Button = MouseButtons.Left Then IsFormBeingDragged = False
    End Sub

    Private Sub MNU_Tasbar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmd_Hi2Tray.Click, MNU_Tasbar.Click, MNU_Tasbar_1.Click
        Me.WindowState = FormWindowState.Minimized
    End Sub

    Private Sub MNU_Exit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MNU_Exit.Click, Cmd_Exit.Click, MNU_Exit_1.Click, mnuExit.Click
        Me.Close()
    End Sub

    Private Sub cmd_Option_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_Option.Click

        Dim Pnt As Point = New Point
        ' The menu is placed from the form location, the button location and the MouseDownX/Y that
        ' the button's MouseDown stored just before a mouse click.
        Pnt.X = Me.Location.X + (cmd_Option.Location.X + MouseDownX)
        Pnt.Y = Me.Location.Y + (cmd_Option.Location.Y + MouseDownY)
        ContextMenuOptions.Show(Pnt)
    End Sub

    Private Sub MNU_Replace_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MNU_Replace.Click, MNU_Replace_1.Click
        ToggleButton_Replace.Checked = Not ToggleButton_Replace.Checked
    End Sub

    Private Sub MNU_TuDien_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MNU_TuDien.Click, MNU_TuDien_1.Click
        ' If Close or Show raises an error, execution jumps to Finish, so MNU_TuDien.Checked keeps
        ' its old value.
        On Error GoTo Finish
        If MNU_TuDien.Checked Then
            frmMenufindComp.Close()
            MNU_TuDien.Checked = False
        Else
            frmMenufindComp.Show(Me)
            MNU_TuDien.Checked = True
        End If
Finish:
    End Sub

    Private Sub MNU_ShowFull_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MNU_ShowFull.Click
        CheckBox_Full.Checked = Not CheckBox_Full.Checked
    End Sub

    Private Sub MNU_ConvertNumber_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MNU_ConvertNumber.Click
        MNU_ConvertNumber.Checked = Not MNU_ConvertNumber.Checked
    End Sub

    Private Sub MNU_ShowFull_1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MNU_ShowFull_1.Click
        CheckBox_Full.Checked = Not CheckBox_Full.Checked
    End Sub

    Private Sub MNU_ChonChu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MNU_ChonChu.Click
        ' When MNU_ShowFull_1 is checked, this toggles the mark on the current slot Cmd_Id:
        ' ColorMark and a visible label when marking, ButtonFace and a hidden label when
        ' unmarking. Otherwise it clears the marks and reloads the lookup for the current input.
        If MNU_ShowFull_1.Checked Then
            If MNU_ChonChu.Checked Then
                CheckUncheckTranNom(False)
                MNU_ChonChu.Checked = False
                Arr_TB_Put(Cmd_Id).BackColor = System.Drawing.Color.FromName("ButtonFace")
                Arr_RT_Put(Cmd_Id).BackColor = System.Drawing.Color.FromName("ButtonFace")
                Arr_LB_Put(Cmd_Id).Visible = False
            Else
                CheckUncheckTranNom(True)
                MNU_ChonChu.Checked = True
                Arr_TB_Put(Cmd_Id).BackColor = ColorMark
                Arr_RT_Put(Cmd_Id).BackColor = ColorMark
                Arr_LB_Put(Cmd_Id).Visible = True
            End If
        Else
            CheckUncheckTranNom(False)
            OpenRecort(Trim(TB_InPut.Text), CheckBox_Full.Checked)
            TraTu()
        End If
    End Sub

    Private Sub CheckBox_Full_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox_Full.CheckedChanged
        ' The records are reloaded only while Show_Main is True. The two ShowFull menu items and
        ' the menu captions are kept in step with the checkbox in every case.
        If Show_Main Then
            OpenRecort(Trim(TB_InPut.Text), CheckBox_Full.Checked)
            LB_Page.Text = "P:" & Page
            TraTu()
        End If
        MNU_ShowFull.Checked = CheckBox_Full.Checked
        MNU_ShowFull_1.Checked = CheckBox_Full.Checked
        If MNU_ShowFull_1.Checked Then
            MNU_ShowFull_1.Text = "&Hiện chữ đã chọn"
            MNU_ShowFull.Text = "&Hiện chữ đã chọn"
            MNU_ChonChu.Text = "&Chọn chữ"
        Else
            MNU_ShowFull_1.Text = "&Hiện toàn bộ chữ"
            MNU_ShowFull.Text = "&Hiện toàn bộ chữ"
            MNU_ChonChu.Text = "&Loại chữ"
        End If
    End Sub

    Private Sub ContextMenuStripChonChu_Opening(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ContextMenuStripChonChu.Opening
        ' The caption is updated as the menu opens so that it names the action a click will take
        ' on the current slot.
        If MNU_ShowFull_1.Checked Then
            If MNU_ChonChu.Checked Then
                MNU_ChonChu.Text = "&Loại chữ"
            Else
                MNU_ChonChu.Text = "&Chọn chữ"
            End If
        Else
            MNU_ChonChu.Enabled = True
        End If
    End Sub

    Private Sub MNU_CopyChu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MNU_CopyChu.Click
        Clipboard.SetText(Arr_TB_Put(Cmd_Id).Text)
    End Sub

    ''' <summary>
    ''' Empty input returns "" with no lookup. Otherwise the whole string goes through findAuto
    ''' first, and findArray is used only when that returns "".
    ''' </summary>
    Public Function TraTu(ByVal TraTuWord As String) As String
        TraTu = ""
        If TraTuWord = "" Then
            Exit Function
        End If
        TraTu = findAuto(TraTuWord)
        If TraTu = "" Then
            TraTu = findArray(TraTuWord)
        End If
    End Function

    Private Sub MNU_Clipboard_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MNU_Clipboard.Click
        ' Empty clipboard text gives "" from TraTu, so it shows the error message and leaves the
        ' clipboard unchanged.
        Dim StrClipboard As String = Clipboard.GetText()
        Dim StrTraTa As String = TraTu(StrClipboard)
        If StrTraTa <> "" Then
            Clipboard.SetText(StrTraTa)
            MsgBox("Chuyển thành công !", MsgBoxStyle.Information)
        Else
            MsgBox("Lỗi !", MsgBoxStyle.Critical)
        End If

    End Sub

    Private Sub MNU_comparison_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MNU_comparison.Click
        Dim con_Compare As New OleDbConnection
        Dim FileNameCompare As String

        FileNameCompare = Open_File("dbf")
        ' Runs only when a file was chosen (the dialog returns "" on cancel) and it differs from
        ' the current library. A State of 0 means the current library connection is closed, so it
        ' is opened first.
        If (FileNameHamNomLib <> FileNameCompare) And (FileNameCompare <> "") Then
            If con_HanNom.State = 0 Then ketnoi(FileNameHamNomLib)
            con_Compare.Dispose()
            con_Compare.ConnectionString = "Provider=Microsoft.jet.OLEDB.4.0;data source=" & FileNameCompare
            con_Compare.Open()
            comparison("Nom_Viet", con_Compare)
            comparison("Han_Viet", con_Compare)
            con_Compare.Close()
            con_Compare.Dispose()
            cmd_Option.Text = "&Options"
            da_HanNom.Dispose()
            con_HanNom.Close()
            con_HanNom.Dispose()

            ' Both tables are compared before the current library file is handed to Compactfile.
            Compactfile(FileNameHamNomLib, False)
        End If
    End Sub

    ''' <summary>
    ''' Loads rows with Check = Yes from the chosen database and rows with Check = No from the
    ''' current one. For each source row, the first current row with the same UniHex, Nom and Viet
    ''' gets Check set True and is written back at once through the adapter from CheckUncheckTratu.
    ''' </summary>
    Private Sub comparison(ByVal Table As String, ByVal con_Compare_ As OleDbConnection)

        Dim sSelec As String
        Dim da_Compare As New OleDbDataAdapter
        Dim dt_Compare As New DataTable
        Dim i As Integer
        Dim Str_Lenght As Integer

        Dim Str_Get As System.Data.DataRow()
        Dim SearchWord As String

        Dim str_UniHex_ As String
        Dim str_Nom As String
        Dim Str_Viet As String
        Dim mRow As DataRow

        sSelec = "Select * from " & Table & " WHERE  Check = Yes ORDER BY Viet ASC"
        da_Compare.Dispose()
        da_Compare = New OleDbDataAdapter(sSelec, con_Compare_)
        dt_Compare.Clear()
        da_Compare.Fill(dt_Compare)

        RecordCount = dt_Compare.Rows.Count
        sSelec = "Select * from " & Table & " WHERE Check = No ORDER BY Viet ASC"
        da_HanNom = New OleDbDataAdapter(sSelec, con_HanNom)
        dt_HanNom.Clear()
        da_HanNom.Fill(dt_HanNom)

        For i = 0 To RecordCount - 1
            Application.DoEvents()
            ' Progress is shown as a whole percentage; for example i = 49 of 200 gives Fix(50 /
            ' 200 * 100) = 25%. When RecordCount is 0 the loop body never runs, so there is no
            ' division by zero.
            cmd_Option.Text = Fix((i + 1) / RecordCount * 100).ToString & "%"
            Application.DoEvents()

            ' A DBNull in UniHex, Nom or Viet reads as "" instead of throwing.
            str_UniHex_ = CheckNullStr(dt_Compare.Rows(i)("UniHex"))
            str_Nom = CheckNullStr(dt_Compare.Rows(i)("Nom"))
            Str_Viet = CheckNullStr(dt_Compare.Rows(i)("Viet"))

            ' Quotes are doubled in all three values so that each stays a single literal in the
            ' Select expression.
            SearchWord = "UniHex = '" & Replace(str_UniHex_, "'", "''") & "' and Nom = '" & Replace(str_Nom, "'", "''") & "' and Viet = '" & Replace(Str_Viet, "'", "''") & "'"
            Str_Get = dt_HanNom.Select(SearchWord)
            Str_Lenght = UBound(Str_Get)
            If Str_Lenght >= 0 Then
                mRow = Str_Get(0)
                mRow.BeginEdit()
                mRow("Check") = True
                mRow.EndEdit()

                da_HanNom = CheckUncheckTratu(con_HanNom, Table)
                da_HanNom.Update(dt_HanNom)

            End If
        Next
        da_Compare.Dispose()
        dt_Compare.Dispose()
        da_HanNom.Dispose()
        dt_HanNom.Dispose()
    End Sub

    ''' <summary>
    ''' Runs CompactDatabase.exe from the startup folder only if it exists. The file name and BackUp
    ''' flag are passed together inside one pair of quotes, for example "lib.dbf False". Shell
    ''' starts the program without waiting for it, and any exception is discarded.
    ''' </summary>
    Public Sub Compactfile(ByVal CompactfileName As String, ByVal BackUp As Boolean)
        Try
            Dim Compactfile_Name As String
            Dim Compactfile_Command As String

            Compactfile_Name = Application.StartupPath & "\CompactDatabase.exe"
            If Dir(Compactfile_Name) = "" Then Exit Try

            Compactfile_Command = Compactfile_Name & " " & """" & CompactfileName & " " & BackUp.ToString & """"

            Application.DoEvents()
            Shell(Compactfile_Command, AppWinStyle.MinimizedFocus)

        Catch ex As Exception

        End Try
    End Sub

    Public Function Open_File(ByVal FileExt As String) As String
        ' An empty Path_Basic falls back to the startup folder, and the dialog opens in its Data
        ' subfolder.
        If Path_Basic = "" Then Path_Basic = Application.StartupPath
        Dim NameFile_tmp As String = ""
        Dim Openfile As New OpenFileDialog
        With Openfile
            ' For FileExt "dbf" the first filter reads "Han Nom Lib (*.dbf)|*.dbf", followed by an
            ' all-files choice.
            .Filter = "Han Nom Lib (*." & FileExt & ")|*." & FileExt & "|All Files(*.*)|*.*"
            .FilterIndex = 1
            .InitialDirectory = Path_Basic & "\Data"
            .Title = "Open comparison Han Nom Lib"
            .DefaultExt = FileExt
        End With

        If Openfile.ShowDialog = Windows.Forms.DialogResult.OK Then
            NameFile_tmp = Openfile.FileName
        End If

        Return NameFile_tmp
    End Function

    Private Sub MNU_Autocorrect_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MNU_Autocorrect.Click
        frmAutocorrect.Show(Me)
    End Sub

    ''' <summary>
    ''' Returns the Destination of the first row, in table order, whose Source matches the input
    ''' ignoring case; for example Source "abc" matches "ABC". With no match the input is returned
    ''' unchanged.
    ''' </summary>
    Public Function AutocorrectStr(ByVal StrComparison As String) As String
        Dim tmpSource As String = ""
        Dim tmpDestination As String = ""
        Dim miRow As DataRow

        For i As Integer = 0 To dt_Num_Correct.Rows.Count - 1
            miRow = dt_Num_Correct.Rows(i)

            tmpSource = miRow.Item("Source")
            tmpDestination = miRow.Item("Destination")
            If UCase(StrComparison) = UCase(tmpSource) Then
                Return tmpDestination
            End If
        Next
        Return StrComparison
    End Function

    Private Sub MNU_SetFonts_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MNU_SetFonts.Click
        frmSetFontPrint.ShowDialog(Me)
    End Sub
End Class
