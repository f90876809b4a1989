''' <summary>
''' The parts of the main window that both programs share: the keyboard hook, the strings that come
''' as window messages, the auto-replace table and the toggles' handlers.
''' </summary>
Partial Public Class frmTraHanNom
    Inherits System.Windows.Forms.Form

    Private Sub InstallHooks()
        globalHooks.InstallHooks()
    End Sub
    Private Sub RemoveHooks()
        globalHooks.RemoveHooks()
    End Sub
    ''' <summary>
    ''' Turns a hooked key into a name in Key_SetFunction and only enables TimerRunFunction; no
    ''' other action is taken here. The checks run in order, so a later block can overwrite the name
    ''' an earlier one set.
    ''' </summary>
    Private Sub globalHooks_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles globalHooks.KeyDown
        ' Every key is ignored while SendKeyed is True, so nothing is queued during that
        ' time.
        If SendKeyed = False Then
            ' Cleared on each key, so a key that matches no case leaves it empty and the timer is
            ' not started.
            Key_SetFunction = ""
            If e.Control Then
                Select Case e.KeyCode
                    Case Keys.Space
                        Key_SetFunction = "Control_Space"
                        Select Case Active_SetFunction
                            Case "ActiveQLHS"
                                ' While Active_SetFunction is "ActiveQLHS", Ctrl+Space is dropped
                                ' and starts nothing.
                                Key_SetFunction = ""
                            Case "ActiveEditAuto"
                                e.SuppressKeyPress = False
                                ' With the GlobalHook stub, PreFilterMessage returns e.Handled, so
                                ' this Ctrl+Space is kept from the Edit Auto box's window.
                                e.Handled = True
                        End Select
                    Case Keys.LShiftKey, Keys.RShiftKey
                        Key_SetFunction = "Control_Shift"
                    Case Keys.LMenu, Keys.RMenu
                        Key_SetFunction = "Control_Alt"
                End Select
            ElseIf (e.Alt = False And e.KeyCode >= Keys.F1 And e.KeyCode <= Keys.F10) And (e.Shift = False And e.KeyCode >= Keys.F1 And e.KeyCode <= Keys.F10) Then
                If Me.WindowState = FormWindowState.Normal Then
                    ' Keys.F1 is 112, so the key value minus 111 gives the key's number: F5 (116)
                    ' gives Cmd_Id 5.
                    Cmd_Id = e.KeyValue - 111
                    Key_SetFunction = "Key_F1toF10"
                    e.Handled = True 'Prevent Key F5 type word
                End If
            End If

            ' Alt together with a Control key gives the same "Control_Alt" as the Control branch
            ' gives for Control with an Alt key.
            If e.Alt Then
                Select Case e.KeyCode
                    Case Keys.RControlKey, Keys.LControlKey
                        Key_SetFunction = "Control_Alt"
                    Case Keys.LShiftKey, Keys.RShiftKey
                        Key_SetFunction = "Alt_Shift"
                    Case Keys.S
                        Key_SetFunction = "Alt_S"
                End Select
            End If

            If e.Shift Then
                Select Case e.KeyCode
                    Case Keys.LControlKey, Keys.RControlKey
                        Key_SetFunction = "Control_Shift"
                    Case Keys.LMenu, Keys.RMenu
                        Key_SetFunction = "Alt_Shift"
                End Select
            End If

            ' Only a recognized combination enables the timer.
            If Key_SetFunction <> "" Then
                TimerRunFunction.Enabled = True
            End If
        End If
    End Sub
    ''' <summary>
    ''' The AutoReplace rows are read in ascending ID order from data\Number.dbf under Path_Basic.
    ''' </summary>
    Public Sub LoadAutoReplace()
        Dim sCon As String = Path_Basic & "\data\Number.dbf"
        Dim sSQL As String = ""
        sSQL = "select ID,ID_Str,Nom,* from AutoReplace ORDER BY ID ASC"

        ' con_Num is opened only when it is closed, so an open connection is reused on a reload.
        If con_Num.State = ConnectionState.Closed Then
            ketnoi_Num(sCon)
        End If

        da_Num_Repl = Nothing
        ' A new adapter and table are made on each call, so a reload replaces the earlier rows
        ' instead of adding to them.
        da_Num_Repl = New System.Data.OleDb.OleDbDataAdapter(sSQL, con_Num)

        dt_Num_Repl = Nothing
        dt_Num_Repl = New System.Data.DataTable
        da_Num_Repl.Fill(dt_Num_Repl)
    End Sub
    ''' <summary>
    ''' Message 1024 is WM_USER. Each one carries a single character, or the closing 0, for BS and
    ''' is not passed on to the base WndProc.
    ''' </summary>
    Protected Overrides Sub WndProc(ByRef m As Message)
        Select Case m.Msg
            Case 1024
                BS.Receive(m.LParam)
            Case Else
                MyBase.WndProc(m)
        End Select
    End Sub
    Private Sub BS_StringOK(ByVal Result As String) Handles BS.StringOK
        ' Appending "|0|0|0" makes indexes 1 to 3 always exist. For example, "tratu_finish|123"
        ' splits to {"tratu_finish","123","0","0"}, giving handle 123 and wordClipbStr "0".
        Dim strChoice = Result + "|0|0|0"
        Dim arrChoice() As String
        arrChoice = strChoice.Split("|")
        If arrChoice.Count > 0 Then
            Dim chose As String = arrChoice(0)
            Select Case chose
                Case Is = "tratu_finish"
                    OpacityTime = OpacityValueTop
                    Me.Opacity = 1 'Form enable click on Form -->Click parent first
                    App_QLHSHandle = Int(arrChoice(1))
                    wordClipbStr = arrChoice(3)
                    Active_SetFunction = "ActiveQLHS"
                    ' Setting Checked raises Check_AutoIns_CheckedChanged, which updates the menu
                    ' item and the colour.
                    If Check_AutoIns.Checked = False Then
                        Check_AutoIns.Checked = True
                    End If
                    Key_Control_Space_Fun()
                Case Is = "showmain"
                    If Me.WindowState = FormWindowState.Minimized Then
                        Me.WindowState = FormWindowState.Normal
                    End If
                Case Is = "hide2tray"
                    If Me.WindowState = FormWindowState.Normal Then
                        Me.WindowState = FormWindowState.Minimized
                    End If
                Case Is = "exit"
                    Me.Close()
                Case Else
            End Select
        End If
    End Sub
    Private Sub MNU_AutoIns_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MNU_AutoIns.Click
        ' Only the checkbox is flipped, and its CheckedChanged handler keeps MNU_AutoIns in step.
        Check_AutoIns.Checked = Not (Check_AutoIns.Checked)
    End Sub
    Private Sub Check_AutoIns_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Check_AutoIns.CheckedChanged
        MNU_AutoIns.Checked = Check_AutoIns.Checked
        If Check_AutoIns.Checked = True Then
            ToolTip.SetToolTip(Check_AutoIns, "Insert word: Auto")
            Check_AutoIns.BackColor = System.Drawing.Color.DeepPink
        Else
            Check_AutoIns.BackColor = System.Drawing.Color.DodgerBlue
            ToolTip.SetToolTip(Check_AutoIns, "Insert word: Disable")
        End If
    End Sub
    Private Sub ToggleButton_Replace_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToggleButton_Replace.CheckedChanged
        If ToggleButton_Replace.Checked = True Then
            ToggleButton_Replace.BackColor = System.Drawing.Color.Indigo
            ' The auto-replace window is shown owned by this form, and unchecking the toggle
            ' closes it.
            frmAutoreplace.Show(Me)
        Else
            ToggleButton_Replace.BackColor = System.Drawing.Color.ForestGreen
            frmAutoreplace.Close()
        End If
        MNU_Replace.Checked = ToggleButton_Replace.Checked

    End Sub
    Private Sub TB_InPut_KeyDown(sender As Object, e As KeyEventArgs) Handles TB_InPut.KeyDown
        ' The flag is reset on every key, so only Enter or Space sets it for the KeyPress that
        ' follows.
        KeyEntered = False

        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Space Then
            KeyEntered = True
        End If
    End Sub
    Private Sub TB_InPut_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles TB_InPut.KeyPress
        If KeyEntered Then
            ' Marking the KeyPress handled keeps Enter or Space out of TB_InPut's text.
            e.Handled = True
        End If
    End Sub
End Class
