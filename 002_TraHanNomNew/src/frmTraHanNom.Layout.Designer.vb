Partial Class frmTraHanNom
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTraHanNom))
        Me.cmd_Previou = New System.Windows.Forms.Button()
        Me.ContextMenuOptions = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.MNU_ShowFull = New System.Windows.Forms.ToolStripMenuItem()
        Me.MNU_ConvertNumber = New System.Windows.Forms.ToolStripMenuItem()
        Me.MNU_AutoIns = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.MNU_Clipboard = New System.Windows.Forms.ToolStripMenuItem()
        Me.MNU_Autocorrect = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.MNU_Replace = New System.Windows.Forms.ToolStripMenuItem()
        Me.MNU_TuDien = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.MNU_SetFonts = New System.Windows.Forms.ToolStripMenuItem()
        Me.MNU_comparison = New System.Windows.Forms.ToolStripMenuItem()
        Me.MNU_Tasbar = New System.Windows.Forms.ToolStripMenuItem()
        Me.MNU_Exit = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmd_Next = New System.Windows.Forms.Button()
        Me.cmd_Put_1 = New System.Windows.Forms.Button()
        Me.cmd_Put_2 = New System.Windows.Forms.Button()
        Me.cmd_Put_3 = New System.Windows.Forms.Button()
        Me.cmd_Put_4 = New System.Windows.Forms.Button()
        Me.cmd_Put_5 = New System.Windows.Forms.Button()
        Me.cmd_Put_6 = New System.Windows.Forms.Button()
        Me.cmd_Put_7 = New System.Windows.Forms.Button()
        Me.cmd_Put_8 = New System.Windows.Forms.Button()
        Me.cmd_Put_9 = New System.Windows.Forms.Button()
        Me.cmd_Put_10 = New System.Windows.Forms.Button()
        Me.LB_Put_1 = New System.Windows.Forms.Label()
        Me.LB_Put_2 = New System.Windows.Forms.Label()
        Me.LB_Put_3 = New System.Windows.Forms.Label()
        Me.LB_Put_4 = New System.Windows.Forms.Label()
        Me.LB_Put_5 = New System.Windows.Forms.Label()
        Me.LB_Put_6 = New System.Windows.Forms.Label()
        Me.LB_Put_7 = New System.Windows.Forms.Label()
        Me.LB_Put_8 = New System.Windows.Forms.Label()
        Me.LB_Put_9 = New System.Windows.Forms.Label()
        Me.LB_Put_10 = New System.Windows.Forms.Label()
        Me.LB_Page = New System.Windows.Forms.Label()
        Me.cmd_Han = New System.Windows.Forms.Button()
        Me.cmd_Nom = New System.Windows.Forms.Button()
        Me.CheckBox_Full = New System.Windows.Forms.CheckBox()
        Me.cmd_Hi2Tray = New System.Windows.Forms.Button()
        Me.Check_AutoIns = New System.Windows.Forms.CheckBox()
        Me.ToggleButton_Replace = New System.Windows.Forms.CheckBox()
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToggleButton_QLHS = New System.Windows.Forms.CheckBox()
        Me.ToggleButton_Ins = New System.Windows.Forms.CheckBox()
        Me.TB_Put_1 = New System.Windows.Forms.Button()
        Me.TB_Put_2 = New System.Windows.Forms.Button()
        Me.TB_Put_3 = New System.Windows.Forms.Button()
        Me.TB_Put_4 = New System.Windows.Forms.Button()
        Me.TB_Put_5 = New System.Windows.Forms.Button()
        Me.TB_Put_7 = New System.Windows.Forms.Button()
        Me.TB_Put_6 = New System.Windows.Forms.Button()
        Me.TB_Put_8 = New System.Windows.Forms.Button()
        Me.TB_Put_9 = New System.Windows.Forms.Button()
        Me.TB_Put_10 = New System.Windows.Forms.Button()
        Me.TimerOpacity = New System.Windows.Forms.Timer(Me.components)
        Me.Timer_Hook = New System.Windows.Forms.Timer(Me.components)
        Me.TimerRunFunction = New System.Windows.Forms.Timer(Me.components)
        Me.LB_Tittle = New System.Windows.Forms.Label()
        Me.TB_InPut = New System.Windows.Forms.TextBox()
        Me.cmd_Option = New System.Windows.Forms.Button()
        Me.Cmd_Exit = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.RT_Put_10 = New System.Windows.Forms.RichTextBox()
        Me.cmd_Khac = New System.Windows.Forms.Button()
        Me.RT_Put_9 = New System.Windows.Forms.RichTextBox()
        Me.RT_Put_8 = New System.Windows.Forms.RichTextBox()
        Me.RT_Put_7 = New System.Windows.Forms.RichTextBox()
        Me.RT_Put_6 = New System.Windows.Forms.RichTextBox()
        Me.RT_Put_5 = New System.Windows.Forms.RichTextBox()
        Me.RT_Put_4 = New System.Windows.Forms.RichTextBox()
        Me.RT_Put_3 = New System.Windows.Forms.RichTextBox()
        Me.RT_Put_2 = New System.Windows.Forms.RichTextBox()
        Me.RT_Put_1 = New System.Windows.Forms.RichTextBox()
        Me.ContextMenuStripChonChu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.MNU_ShowFull_1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MNU_ChonChu = New System.Windows.Forms.ToolStripMenuItem()
        Me.MNU_CopyChu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.MNU_Tasbar_1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MNU_Exit_1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextMainMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuDisplayForm = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.MNU_Replace_1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MNU_TuDien_1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuExit = New System.Windows.Forms.ToolStripMenuItem()
        Me.LB_SetPut = New System.Windows.Forms.Label()
        Me.ContextMenuOptions.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.ContextMenuStripChonChu.SuspendLayout()
        Me.ContextMainMenu.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmd_Previou
        '
        Me.cmd_Previou.BackColor = System.Drawing.SystemColors.Control
        Me.cmd_Previou.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.cmd_Previou.ContextMenuStrip = Me.ContextMenuOptions
        Me.cmd_Previou.Enabled = False
        Me.cmd_Previou.Font = New System.Drawing.Font("Wingdings", 11.25!)
        Me.cmd_Previou.Location = New System.Drawing.Point(2, 469)
        Me.cmd_Previou.Name = "cmd_Previou"
        Me.cmd_Previou.Size = New System.Drawing.Size(34, 21)
        Me.cmd_Previou.TabIndex = 24
        Me.cmd_Previou.Text = ChrW(&HF0D7)
        Me.cmd_Previou.UseVisualStyleBackColor = False
        '
        'ContextMenuOptions
        '
        Me.ContextMenuOptions.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MNU_ShowFull, Me.MNU_ConvertNumber, Me.MNU_AutoIns, Me.ToolStripSeparator5, Me.MNU_Clipboard, Me.MNU_Autocorrect, Me.ToolStripSeparator2, Me.MNU_Replace, Me.MNU_TuDien, Me.ToolStripSeparator1, Me.MNU_SetFonts, Me.MNU_comparison, Me.MNU_Tasbar, Me.MNU_Exit})
        Me.ContextMenuOptions.Name = "ContextMenuStrip1"
        Me.ContextMenuOptions.Size = New System.Drawing.Size(174, 264)
        '
        'MNU_ShowFull
        '
        Me.MNU_ShowFull.Enabled = False
        Me.MNU_ShowFull.Name = "MNU_ShowFull"
        Me.MNU_ShowFull.Size = New System.Drawing.Size(173, 22)
        Me.MNU_ShowFull.Text = "&Hiện toàn bộ chữ"
        '
        'MNU_ConvertNumber
        '
        Me.MNU_ConvertNumber.Checked = True
        Me.MNU_ConvertNumber.CheckState = System.Windows.Forms.CheckState.Checked
        Me.MNU_ConvertNumber.Name = "MNU_ConvertNumber"
        Me.MNU_ConvertNumber.Size = New System.Drawing.Size(173, 22)
        Me.MNU_ConvertNumber.Text = "Conver &Number"
        '
        'MNU_AutoIns
        '
        Me.MNU_AutoIns.Checked = True
        Me.MNU_AutoIns.CheckState = System.Windows.Forms.CheckState.Checked
        Me.MNU_AutoIns.Name = "MNU_AutoIns"
        Me.MNU_AutoIns.Size = New System.Drawing.Size(173, 22)
        Me.MNU_AutoIns.Text = "&Tự động chèn chữ"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(170, 6)
        '
        'MNU_Clipboard
        '
        Me.MNU_Clipboard.Name = "MNU_Clipboard"
        Me.MNU_Clipboard.Size = New System.Drawing.Size(173, 22)
        Me.MNU_Clipboard.Text = "Tra từ &Clipboard"
        '
        'MNU_Autocorrect
        '
        Me.MNU_Autocorrect.Name = "MNU_Autocorrect"
        Me.MNU_Autocorrect.Size = New System.Drawing.Size(173, 22)
        Me.MNU_Autocorrect.Text = "Tự động &sửa lỗi"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(170, 6)
        '
        'MNU_Replace
        '
        Me.MNU_Replace.Name = "MNU_Replace"
        Me.MNU_Replace.Size = New System.Drawing.Size(173, 22)
        Me.MNU_Replace.Text = "Hiện bảng &Replace"
        '
        'MNU_TuDien
        '
        Me.MNU_TuDien.Name = "MNU_TuDien"
        Me.MNU_TuDien.Size = New System.Drawing.Size(173, 22)
        Me.MNU_TuDien.Text = "Hiện Từ Đ&iển"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(170, 6)
        '
        'MNU_SetFonts
        '
        Me.MNU_SetFonts.Name = "MNU_SetFonts"
        Me.MNU_SetFonts.Size = New System.Drawing.Size(173, 22)
        Me.MNU_SetFonts.Text = "Đặt &fonts"
        '
        'MNU_comparison
        '
        Me.MNU_comparison.Name = "MNU_comparison"
        Me.MNU_comparison.Size = New System.Drawing.Size(173, 22)
        Me.MNU_comparison.Text = "Com&parison"
        '
        'MNU_Tasbar
        '
        Me.MNU_Tasbar.Name = "MNU_Tasbar"
        Me.MNU_Tasbar.Size = New System.Drawing.Size(173, 22)
        Me.MNU_Tasbar.Text = "Tas&bar"
        '
        'MNU_Exit
        '
        Me.MNU_Exit.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.MNU_Exit.Image = CType(resources.GetObject("MNU_Exit.Image"), System.Drawing.Image)
        Me.MNU_Exit.Name = "MNU_Exit"
        Me.MNU_Exit.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.X), System.Windows.Forms.Keys)
        Me.MNU_Exit.Size = New System.Drawing.Size(173, 22)
        Me.MNU_Exit.Text = "E&xit"
        '
        'cmd_Next
        '
        Me.cmd_Next.BackColor = System.Drawing.SystemColors.Control
        Me.cmd_Next.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.cmd_Next.ContextMenuStrip = Me.ContextMenuOptions
        Me.cmd_Next.Enabled = False
        Me.cmd_Next.Font = New System.Drawing.Font("Wingdings", 11.25!)
        Me.cmd_Next.Location = New System.Drawing.Point(35, 469)
        Me.cmd_Next.Name = "cmd_Next"
        Me.cmd_Next.Size = New System.Drawing.Size(34, 21)
        Me.cmd_Next.TabIndex = 25
        Me.cmd_Next.Text = ChrW(&HF0D8)
        Me.cmd_Next.UseVisualStyleBackColor = False
        '
        'cmd_Put_1
        '
        Me.cmd_Put_1.BackColor = System.Drawing.SystemColors.Control
        Me.cmd_Put_1.Enabled = False
        Me.cmd_Put_1.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.cmd_Put_1.ForeColor = System.Drawing.Color.MediumBlue
        Me.cmd_Put_1.Location = New System.Drawing.Point(2, 79)
        Me.cmd_Put_1.Name = "cmd_Put_1"
        Me.cmd_Put_1.Size = New System.Drawing.Size(23, 40)
        Me.cmd_Put_1.TabIndex = 4
        Me.cmd_Put_1.Text = "F" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "1"
        Me.ToolTip.SetToolTip(Me.cmd_Put_1, "Ấn F1")
        Me.cmd_Put_1.UseVisualStyleBackColor = False
        '
        'cmd_Put_2
        '
        Me.cmd_Put_2.BackColor = System.Drawing.SystemColors.Control
        Me.cmd_Put_2.Enabled = False
        Me.cmd_Put_2.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.cmd_Put_2.ForeColor = System.Drawing.Color.MediumBlue
        Me.cmd_Put_2.Location = New System.Drawing.Point(2, 118)
        Me.cmd_Put_2.Name = "cmd_Put_2"
        Me.cmd_Put_2.Size = New System.Drawing.Size(23, 40)
        Me.cmd_Put_2.TabIndex = 6
        Me.cmd_Put_2.Text = "F" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "2"
        Me.ToolTip.SetToolTip(Me.cmd_Put_2, "Ấn F2")
        Me.cmd_Put_2.UseVisualStyleBackColor = False
        '
        'cmd_Put_3
        '
        Me.cmd_Put_3.BackColor = System.Drawing.SystemColors.Control
        Me.cmd_Put_3.Enabled = False
        Me.cmd_Put_3.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.cmd_Put_3.ForeColor = System.Drawing.Color.MediumBlue
        Me.cmd_Put_3.Location = New System.Drawing.Point(2, 157)
        Me.cmd_Put_3.Name = "cmd_Put_3"
        Me.cmd_Put_3.Size = New System.Drawing.Size(23, 40)
        Me.cmd_Put_3.TabIndex = 8
        Me.cmd_Put_3.Text = "F" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "3"
        Me.ToolTip.SetToolTip(Me.cmd_Put_3, "Ấn F3")
        Me.cmd_Put_3.UseVisualStyleBackColor = False
        '
        'cmd_Put_4
        '
        Me.cmd_Put_4.BackColor = System.Drawing.SystemColors.Control
        Me.cmd_Put_4.Enabled = False
        Me.cmd_Put_4.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.cmd_Put_4.ForeColor = System.Drawing.Color.MediumBlue
        Me.cmd_Put_4.Location = New System.Drawing.Point(2, 196)
        Me.cmd_Put_4.Name = "cmd_Put_4"
        Me.cmd_Put_4.Size = New System.Drawing.Size(23, 40)
        Me.cmd_Put_4.TabIndex = 10
        Me.cmd_Put_4.Text = "F" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "4"
        Me.ToolTip.SetToolTip(Me.cmd_Put_4, "Ấn F4")
        Me.cmd_Put_4.UseVisualStyleBackColor = False
        '
        'cmd_Put_5
        '
        Me.cmd_Put_5.BackColor = System.Drawing.SystemColors.Control
        Me.cmd_Put_5.Enabled = False
        Me.cmd_Put_5.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.cmd_Put_5.ForeColor = System.Drawing.Color.MediumBlue
        Me.cmd_Put_5.Location = New System.Drawing.Point(2, 235)
        Me.cmd_Put_5.Name = "cmd_Put_5"
        Me.cmd_Put_5.Size = New System.Drawing.Size(23, 40)
        Me.cmd_Put_5.TabIndex = 12
        Me.cmd_Put_5.Text = "F" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "5"
        Me.ToolTip.SetToolTip(Me.cmd_Put_5, "Ấn F5")
        Me.cmd_Put_5.UseVisualStyleBackColor = False
        '
        'cmd_Put_6
        '
        Me.cmd_Put_6.BackColor = System.Drawing.SystemColors.Control
        Me.cmd_Put_6.Enabled = False
        Me.cmd_Put_6.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.cmd_Put_6.ForeColor = System.Drawing.Color.MediumBlue
        Me.cmd_Put_6.Location = New System.Drawing.Point(2, 274)
        Me.cmd_Put_6.Name = "cmd_Put_6"
        Me.cmd_Put_6.Size = New System.Drawing.Size(23, 40)
        Me.cmd_Put_6.TabIndex = 14
        Me.cmd_Put_6.Text = "F" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "6"
        Me.ToolTip.SetToolTip(Me.cmd_Put_6, "Ấn F6")
        Me.cmd_Put_6.UseVisualStyleBackColor = False
        '
        'cmd_Put_7
        '
        Me.cmd_Put_7.BackColor = System.Drawing.SystemColors.Control
        Me.cmd_Put_7.Enabled = False
        Me.cmd_Put_7.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.cmd_Put_7.ForeColor = System.Drawing.Color.MediumBlue
        Me.cmd_Put_7.Location = New System.Drawing.Point(2, 313)
        Me.cmd_Put_7.Name = "cmd_Put_7"
        Me.cmd_Put_7.Size = New System.Drawing.Size(23, 40)
        Me.cmd_Put_7.TabIndex = 16
        Me.cmd_Put_7.Text = "F" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "7"
        Me.ToolTip.SetToolTip(Me.cmd_Put_7, "Ấn F7")
        Me.cmd_Put_7.UseVisualStyleBackColor = False
        '
        'cmd_Put_8
        '
        Me.cmd_Put_8.BackColor = System.Drawing.SystemColors.Control
        Me.cmd_Put_8.Enabled = False
        Me.cmd_Put_8.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.cmd_Put_8.ForeColor = System.Drawing.Color.MediumBlue
        Me.cmd_Put_8.Location = New System.Drawing.Point(2, 352)
        Me.cmd_Put_8.Name = "cmd_Put_8"
        Me.cmd_Put_8.Size = New System.Drawing.Size(23, 40)
        Me.cmd_Put_8.TabIndex = 18
        Me.cmd_Put_8.Text = "F" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "8"
        Me.ToolTip.SetToolTip(Me.cmd_Put_8, "Ấn F8")
        Me.cmd_Put_8.UseVisualStyleBackColor = False
        '
        'cmd_Put_9
        '
        Me.cmd_Put_9.BackColor = System.Drawing.SystemColors.Control
        Me.cmd_Put_9.Enabled = False
        Me.cmd_Put_9.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.cmd_Put_9.ForeColor = System.Drawing.Color.MediumBlue
        Me.cmd_Put_9.Location = New System.Drawing.Point(2, 391)
        Me.cmd_Put_9.Name = "cmd_Put_9"
        Me.cmd_Put_9.Size = New System.Drawing.Size(23, 40)
        Me.cmd_Put_9.TabIndex = 20
        Me.cmd_Put_9.Text = "F" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "9"
        Me.ToolTip.SetToolTip(Me.cmd_Put_9, "Ấn F9")
        Me.cmd_Put_9.UseVisualStyleBackColor = False
        '
        'cmd_Put_10
        '
        Me.cmd_Put_10.BackColor = System.Drawing.SystemColors.Control
        Me.cmd_Put_10.Enabled = False
        Me.cmd_Put_10.Font = New System.Drawing.Font("Tahoma", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.cmd_Put_10.ForeColor = System.Drawing.Color.MediumBlue
        Me.cmd_Put_10.Location = New System.Drawing.Point(2, 430)
        Me.cmd_Put_10.Name = "cmd_Put_10"
        Me.cmd_Put_10.Size = New System.Drawing.Size(23, 40)
        Me.cmd_Put_10.TabIndex = 22
        Me.cmd_Put_10.Text = "F" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "10"
        Me.ToolTip.SetToolTip(Me.cmd_Put_10, "Ấn F10")
        Me.cmd_Put_10.UseVisualStyleBackColor = False
        '
        'LB_Put_1
        '
        Me.LB_Put_1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LB_Put_1.Enabled = False
        Me.LB_Put_1.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.LB_Put_1.Location = New System.Drawing.Point(102, 69)
        Me.LB_Put_1.Name = "LB_Put_1"
        Me.LB_Put_1.Size = New System.Drawing.Size(45, 15)
        Me.LB_Put_1.TabIndex = 99
        Me.LB_Put_1.Text = "1"
        Me.LB_Put_1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LB_Put_1.Visible = False
        '
        'LB_Put_2
        '
        Me.LB_Put_2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LB_Put_2.Enabled = False
        Me.LB_Put_2.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.LB_Put_2.Location = New System.Drawing.Point(102, 109)
        Me.LB_Put_2.Name = "LB_Put_2"
        Me.LB_Put_2.Size = New System.Drawing.Size(45, 15)
        Me.LB_Put_2.TabIndex = 99
        Me.LB_Put_2.Text = "1"
        Me.LB_Put_2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LB_Put_2.Visible = False
        '
        'LB_Put_3
        '
        Me.LB_Put_3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LB_Put_3.Enabled = False
        Me.LB_Put_3.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.LB_Put_3.Location = New System.Drawing.Point(102, 148)
        Me.LB_Put_3.Name = "LB_Put_3"
        Me.LB_Put_3.Size = New System.Drawing.Size(45, 15)
        Me.LB_Put_3.TabIndex = 99
        Me.LB_Put_3.Text = "1"
        Me.LB_Put_3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LB_Put_3.Visible = False
        '
        'LB_Put_4
        '
        Me.LB_Put_4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LB_Put_4.Enabled = False
        Me.LB_Put_4.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.LB_Put_4.Location = New System.Drawing.Point(102, 187)
        Me.LB_Put_4.Name = "LB_Put_4"
        Me.LB_Put_4.Size = New System.Drawing.Size(45, 15)
        Me.LB_Put_4.TabIndex = 99
        Me.LB_Put_4.Text = "1"
        Me.LB_Put_4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LB_Put_4.Visible = False
        '
        'LB_Put_5
        '
        Me.LB_Put_5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LB_Put_5.Enabled = False
        Me.LB_Put_5.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.LB_Put_5.Location = New System.Drawing.Point(102, 225)
        Me.LB_Put_5.Name = "LB_Put_5"
        Me.LB_Put_5.Size = New System.Drawing.Size(45, 15)
        Me.LB_Put_5.TabIndex = 99
        Me.LB_Put_5.Text = "1"
        Me.LB_Put_5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LB_Put_5.Visible = False
        '
        'LB_Put_6
        '
        Me.LB_Put_6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LB_Put_6.Enabled = False
        Me.LB_Put_6.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.LB_Put_6.Location = New System.Drawing.Point(102, 268)
        Me.LB_Put_6.Name = "LB_Put_6"
        Me.LB_Put_6.Size = New System.Drawing.Size(45, 15)
        Me.LB_Put_6.TabIndex = 99
        Me.LB_Put_6.Text = "1"
        Me.LB_Put_6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LB_Put_6.Visible = False
        '
        'LB_Put_7
        '
        Me.LB_Put_7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LB_Put_7.Enabled = False
        Me.LB_Put_7.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.LB_Put_7.Location = New System.Drawing.Point(102, 304)
        Me.LB_Put_7.Name = "LB_Put_7"
        Me.LB_Put_7.Size = New System.Drawing.Size(45, 15)
        Me.LB_Put_7.TabIndex = 99
        Me.LB_Put_7.Text = "1"
        Me.LB_Put_7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LB_Put_7.Visible = False
        '
        'LB_Put_8
        '
        Me.LB_Put_8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LB_Put_8.Enabled = False
        Me.LB_Put_8.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.LB_Put_8.Location = New System.Drawing.Point(102, 345)
        Me.LB_Put_8.Name = "LB_Put_8"
        Me.LB_Put_8.Size = New System.Drawing.Size(45, 15)
        Me.LB_Put_8.TabIndex = 99
        Me.LB_Put_8.Text = "1"
        Me.LB_Put_8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LB_Put_8.Visible = False
        '
        'LB_Put_9
        '
        Me.LB_Put_9.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LB_Put_9.Enabled = False
        Me.LB_Put_9.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.LB_Put_9.Location = New System.Drawing.Point(102, 384)
        Me.LB_Put_9.Name = "LB_Put_9"
        Me.LB_Put_9.Size = New System.Drawing.Size(45, 15)
        Me.LB_Put_9.TabIndex = 99
        Me.LB_Put_9.Text = "1"
        Me.LB_Put_9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LB_Put_9.Visible = False
        '
        'LB_Put_10
        '
        Me.LB_Put_10.BackColor = System.Drawing.Color.Lime
        Me.LB_Put_10.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LB_Put_10.Enabled = False
        Me.LB_Put_10.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.LB_Put_10.Location = New System.Drawing.Point(102, 420)
        Me.LB_Put_10.Name = "LB_Put_10"
        Me.LB_Put_10.Size = New System.Drawing.Size(45, 15)
        Me.LB_Put_10.TabIndex = 99
        Me.LB_Put_10.Text = "1"
        Me.LB_Put_10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LB_Put_10.Visible = False
        '
        'LB_Page
        '
        Me.LB_Page.BackColor = System.Drawing.SystemColors.Control
        Me.LB_Page.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LB_Page.Enabled = False
        Me.LB_Page.Location = New System.Drawing.Point(102, 52)
        Me.LB_Page.Name = "LB_Page"
        Me.LB_Page.Size = New System.Drawing.Size(45, 15)
        Me.LB_Page.TabIndex = 99
        Me.LB_Page.Text = "1"
        Me.LB_Page.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LB_Page.Visible = False
        '
        'cmd_Han
        '
        Me.cmd_Han.BackColor = System.Drawing.SystemColors.Control
        Me.cmd_Han.ContextMenuStrip = Me.ContextMenuOptions
        Me.cmd_Han.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.cmd_Han.ForeColor = System.Drawing.Color.Blue
        Me.cmd_Han.Location = New System.Drawing.Point(2, 509)
        Me.cmd_Han.Name = "cmd_Han"
        Me.cmd_Han.Size = New System.Drawing.Size(67, 21)
        Me.cmd_Han.TabIndex = 27
        Me.cmd_Han.Text = "&Hán"
        Me.cmd_Han.UseVisualStyleBackColor = False
        '
        'cmd_Nom
        '
        Me.cmd_Nom.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.cmd_Nom.ContextMenuStrip = Me.ContextMenuOptions
        Me.cmd_Nom.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.cmd_Nom.ForeColor = System.Drawing.Color.Red
        Me.cmd_Nom.Location = New System.Drawing.Point(2, 489)
        Me.cmd_Nom.Name = "cmd_Nom"
        Me.cmd_Nom.Size = New System.Drawing.Size(67, 21)
        Me.cmd_Nom.TabIndex = 26
        Me.cmd_Nom.Text = "&Nôm"
        Me.cmd_Nom.UseVisualStyleBackColor = False
        '
        'CheckBox_Full
        '
        Me.CheckBox_Full.AutoSize = True
        Me.CheckBox_Full.CheckAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CheckBox_Full.Checked = True
        Me.CheckBox_Full.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_Full.ContextMenuStrip = Me.ContextMenuOptions
        Me.CheckBox_Full.Enabled = False
        Me.CheckBox_Full.Location = New System.Drawing.Point(102, 534)
        Me.CheckBox_Full.Name = "CheckBox_Full"
        Me.CheckBox_Full.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox_Full.TabIndex = 99
        Me.CheckBox_Full.UseVisualStyleBackColor = True
        Me.CheckBox_Full.Visible = False
        '
        'cmd_Hi2Tray
        '
        Me.cmd_Hi2Tray.BackColor = System.Drawing.SystemColors.Control
        Me.cmd_Hi2Tray.ContextMenuStrip = Me.ContextMenuOptions
        Me.cmd_Hi2Tray.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmd_Hi2Tray.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.cmd_Hi2Tray.Location = New System.Drawing.Point(2, 570)
        Me.cmd_Hi2Tray.Name = "cmd_Hi2Tray"
        Me.cmd_Hi2Tray.Size = New System.Drawing.Size(47, 21)
        Me.cmd_Hi2Tray.TabIndex = 30
        Me.cmd_Hi2Tray.Text = "Hi&de"
        Me.cmd_Hi2Tray.UseVisualStyleBackColor = False
        '
        'Check_AutoIns
        '
        Me.Check_AutoIns.AutoSize = True
        Me.Check_AutoIns.BackColor = System.Drawing.SystemColors.Control
        Me.Check_AutoIns.Checked = True
        Me.Check_AutoIns.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Check_AutoIns.Location = New System.Drawing.Point(2, 595)
        Me.Check_AutoIns.Name = "Check_AutoIns"
        Me.Check_AutoIns.Size = New System.Drawing.Size(15, 14)
        Me.Check_AutoIns.TabIndex = 31
        Me.Check_AutoIns.UseVisualStyleBackColor = False
        Me.Check_AutoIns.Visible = False
        '
        'ToggleButton_Replace
        '
        Me.ToggleButton_Replace.Appearance = System.Windows.Forms.Appearance.Button
        Me.ToggleButton_Replace.BackColor = System.Drawing.Color.ForestGreen
        Me.ToggleButton_Replace.Location = New System.Drawing.Point(48, 595)
        Me.ToggleButton_Replace.Name = "ToggleButton_Replace"
        Me.ToggleButton_Replace.Size = New System.Drawing.Size(24, 21)
        Me.ToggleButton_Replace.TabIndex = 27
        Me.ToggleButton_Replace.UseVisualStyleBackColor = False
        Me.ToggleButton_Replace.Visible = False
        '
        'ToggleButton_QLHS
        '
        Me.ToggleButton_QLHS.Appearance = System.Windows.Forms.Appearance.Button
        Me.ToggleButton_QLHS.BackColor = System.Drawing.SystemColors.Control
        Me.ToggleButton_QLHS.Checked = True
        Me.ToggleButton_QLHS.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ToggleButton_QLHS.Location = New System.Drawing.Point(2, 622)
        Me.ToggleButton_QLHS.Name = "ToggleButton_QLHS"
        Me.ToggleButton_QLHS.Size = New System.Drawing.Size(35, 35)
        Me.ToggleButton_QLHS.TabIndex = 29
        Me.ToolTip.SetToolTip(Me.ToggleButton_QLHS, "Insert to QLHS")
        Me.ToggleButton_QLHS.UseVisualStyleBackColor = False
        Me.ToggleButton_QLHS.Visible = False
        '
        'ToggleButton_Ins
        '
        Me.ToggleButton_Ins.Appearance = System.Windows.Forms.Appearance.Button
        Me.ToggleButton_Ins.BackColor = System.Drawing.SystemColors.Control
        Me.ToggleButton_Ins.Checked = True
        Me.ToggleButton_Ins.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ToggleButton_Ins.Location = New System.Drawing.Point(37, 622)
        Me.ToggleButton_Ins.Name = "ToggleButton_Ins"
        Me.ToggleButton_Ins.Size = New System.Drawing.Size(35, 35)
        Me.ToggleButton_Ins.TabIndex = 30
        Me.ToolTip.SetToolTip(Me.ToggleButton_Ins, "Insert to Word")
        Me.ToggleButton_Ins.UseVisualStyleBackColor = False
        Me.ToggleButton_Ins.Visible = False
        '
        'TB_Put_1
        '
        Me.TB_Put_1.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.TB_Put_1.Enabled = False
        Me.TB_Put_1.Font = New System.Drawing.Font("HanNomTimes", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_Put_1.ForeColor = System.Drawing.Color.DarkBlue
        Me.TB_Put_1.Location = New System.Drawing.Point(24, 79)
        Me.TB_Put_1.Margin = New System.Windows.Forms.Padding(0)
        Me.TB_Put_1.Name = "TB_Put_1"
        Me.TB_Put_1.Size = New System.Drawing.Size(45, 40)
        Me.TB_Put_1.TabIndex = 5
        Me.TB_Put_1.UseVisualStyleBackColor = False
        '
        'TB_Put_2
        '
        Me.TB_Put_2.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.TB_Put_2.Enabled = False
        Me.TB_Put_2.Font = New System.Drawing.Font("HanNomTimes", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_Put_2.ForeColor = System.Drawing.Color.DarkBlue
        Me.TB_Put_2.Location = New System.Drawing.Point(24, 118)
        Me.TB_Put_2.Margin = New System.Windows.Forms.Padding(0)
        Me.TB_Put_2.Name = "TB_Put_2"
        Me.TB_Put_2.Size = New System.Drawing.Size(45, 40)
        Me.TB_Put_2.TabIndex = 7
        Me.TB_Put_2.UseVisualStyleBackColor = False
        '
        'TB_Put_3
        '
        Me.TB_Put_3.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.TB_Put_3.Enabled = False
        Me.TB_Put_3.Font = New System.Drawing.Font("HanNomTimes", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_Put_3.ForeColor = System.Drawing.Color.DarkBlue
        Me.TB_Put_3.Location = New System.Drawing.Point(24, 157)
        Me.TB_Put_3.Margin = New System.Windows.Forms.Padding(0)
        Me.TB_Put_3.Name = "TB_Put_3"
        Me.TB_Put_3.Size = New System.Drawing.Size(45, 40)
        Me.TB_Put_3.TabIndex = 9
        Me.TB_Put_3.UseVisualStyleBackColor = False
        '
        'TB_Put_4
        '
        Me.TB_Put_4.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.TB_Put_4.Enabled = False
        Me.TB_Put_4.Font = New System.Drawing.Font("HanNomTimes", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_Put_4.ForeColor = System.Drawing.Color.DarkBlue
        Me.TB_Put_4.Location = New System.Drawing.Point(24, 196)
        Me.TB_Put_4.Margin = New System.Windows.Forms.Padding(0)
        Me.TB_Put_4.Name = "TB_Put_4"
        Me.TB_Put_4.Size = New System.Drawing.Size(45, 40)
        Me.TB_Put_4.TabIndex = 11
        Me.TB_Put_4.UseVisualStyleBackColor = False
        '
        'TB_Put_5
        '
        Me.TB_Put_5.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.TB_Put_5.Enabled = False
        Me.TB_Put_5.Font = New System.Drawing.Font("HanNomTimes", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_Put_5.ForeColor = System.Drawing.Color.DarkBlue
        Me.TB_Put_5.Location = New System.Drawing.Point(24, 235)
        Me.TB_Put_5.Margin = New System.Windows.Forms.Padding(0)
        Me.TB_Put_5.Name = "TB_Put_5"
        Me.TB_Put_5.Size = New System.Drawing.Size(45, 40)
        Me.TB_Put_5.TabIndex = 13
        Me.TB_Put_5.UseVisualStyleBackColor = False
        '
        'TB_Put_7
        '
        Me.TB_Put_7.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.TB_Put_7.Enabled = False
        Me.TB_Put_7.Font = New System.Drawing.Font("HanNomTimes", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_Put_7.ForeColor = System.Drawing.Color.DarkBlue
        Me.TB_Put_7.Location = New System.Drawing.Point(24, 313)
        Me.TB_Put_7.Margin = New System.Windows.Forms.Padding(0)
        Me.TB_Put_7.Name = "TB_Put_7"
        Me.TB_Put_7.Size = New System.Drawing.Size(45, 40)
        Me.TB_Put_7.TabIndex = 17
        Me.TB_Put_7.UseVisualStyleBackColor = False
        '
        'TB_Put_6
        '
        Me.TB_Put_6.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.TB_Put_6.Enabled = False
        Me.TB_Put_6.Font = New System.Drawing.Font("HanNomTimes", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_Put_6.ForeColor = System.Drawing.Color.DarkBlue
        Me.TB_Put_6.Location = New System.Drawing.Point(24, 274)
        Me.TB_Put_6.Margin = New System.Windows.Forms.Padding(0)
        Me.TB_Put_6.Name = "TB_Put_6"
        Me.TB_Put_6.Size = New System.Drawing.Size(45, 40)
        Me.TB_Put_6.TabIndex = 15
        Me.TB_Put_6.UseVisualStyleBackColor = False
        '
        'TB_Put_8
        '
        Me.TB_Put_8.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.TB_Put_8.Enabled = False
        Me.TB_Put_8.Font = New System.Drawing.Font("HanNomTimes", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_Put_8.ForeColor = System.Drawing.Color.DarkBlue
        Me.TB_Put_8.Location = New System.Drawing.Point(24, 352)
        Me.TB_Put_8.Margin = New System.Windows.Forms.Padding(0)
        Me.TB_Put_8.Name = "TB_Put_8"
        Me.TB_Put_8.Size = New System.Drawing.Size(45, 40)
        Me.TB_Put_8.TabIndex = 19
        Me.TB_Put_8.UseVisualStyleBackColor = False
        '
        'TB_Put_9
        '
        Me.TB_Put_9.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.TB_Put_9.Enabled = False
        Me.TB_Put_9.Font = New System.Drawing.Font("HanNomTimes", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_Put_9.ForeColor = System.Drawing.Color.DarkBlue
        Me.TB_Put_9.Location = New System.Drawing.Point(24, 391)
        Me.TB_Put_9.Margin = New System.Windows.Forms.Padding(0)
        Me.TB_Put_9.Name = "TB_Put_9"
        Me.TB_Put_9.Size = New System.Drawing.Size(45, 40)
        Me.TB_Put_9.TabIndex = 21
        Me.TB_Put_9.UseVisualStyleBackColor = False
        '
        'TB_Put_10
        '
        Me.TB_Put_10.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.TB_Put_10.Enabled = False
        Me.TB_Put_10.Font = New System.Drawing.Font("HanNomTimes", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_Put_10.ForeColor = System.Drawing.Color.DarkBlue
        Me.TB_Put_10.Location = New System.Drawing.Point(24, 430)
        Me.TB_Put_10.Margin = New System.Windows.Forms.Padding(0)
        Me.TB_Put_10.Name = "TB_Put_10"
        Me.TB_Put_10.Size = New System.Drawing.Size(45, 40)
        Me.TB_Put_10.TabIndex = 23
        Me.TB_Put_10.UseVisualStyleBackColor = False
        '
        'TimerOpacity
        '
        Me.TimerOpacity.Enabled = True
        '
        'Timer_Hook
        '
        Me.Timer_Hook.Enabled = True
        Me.Timer_Hook.Interval = 1
        '
        'LB_Tittle
        '
        Me.LB_Tittle.BackColor = System.Drawing.Color.Gold
        Me.LB_Tittle.ContextMenuStrip = Me.ContextMenuOptions
        Me.LB_Tittle.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.LB_Tittle.Location = New System.Drawing.Point(1, 7)
        Me.LB_Tittle.Name = "LB_Tittle"
        Me.LB_Tittle.Size = New System.Drawing.Size(69, 22)
        Me.LB_Tittle.TabIndex = 0
        Me.LB_Tittle.Text = "Nôm - Việt"
        Me.LB_Tittle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TB_InPut
        '
        Me.TB_InPut.BackColor = System.Drawing.SystemColors.Window
        Me.TB_InPut.ContextMenuStrip = Me.ContextMenuOptions
        Me.TB_InPut.Font = New System.Drawing.Font("Times New Roman", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_InPut.Location = New System.Drawing.Point(3, 31)
        Me.TB_InPut.Multiline = True
        Me.TB_InPut.Name = "TB_InPut"
        Me.TB_InPut.Size = New System.Drawing.Size(65, 48)
        Me.TB_InPut.TabIndex = 0
        Me.TB_InPut.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'cmd_Option
        '
        Me.cmd_Option.BackColor = System.Drawing.SystemColors.Control
        Me.cmd_Option.ContextMenuStrip = Me.ContextMenuOptions
        Me.cmd_Option.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.cmd_Option.Location = New System.Drawing.Point(2, 550)
        Me.cmd_Option.Name = "cmd_Option"
        Me.cmd_Option.Size = New System.Drawing.Size(67, 21)
        Me.cmd_Option.TabIndex = 29
        Me.cmd_Option.Text = "&Options"
        Me.cmd_Option.UseVisualStyleBackColor = False
        '
        'Cmd_Exit
        '
        Me.Cmd_Exit.BackColor = System.Drawing.SystemColors.Control
        Me.Cmd_Exit.BackgroundImage = Global.TraHanNomNew.My.Resources.Resources.Shutdown
        Me.Cmd_Exit.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Cmd_Exit.ContextMenuStrip = Me.ContextMenuOptions
        Me.Cmd_Exit.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.Cmd_Exit.Location = New System.Drawing.Point(48, 570)
        Me.Cmd_Exit.Name = "Cmd_Exit"
        Me.Cmd_Exit.Size = New System.Drawing.Size(21, 21)
        Me.Cmd_Exit.TabIndex = 31
        Me.Cmd_Exit.UseVisualStyleBackColor = False
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.GroupBox1.Controls.Add(Me.RT_Put_10)
        Me.GroupBox1.Controls.Add(Me.cmd_Khac)
        Me.GroupBox1.Controls.Add(Me.RT_Put_9)
        Me.GroupBox1.Controls.Add(Me.LB_Tittle)
        Me.GroupBox1.Controls.Add(Me.RT_Put_8)
        Me.GroupBox1.Controls.Add(Me.cmd_Han)
        Me.GroupBox1.Controls.Add(Me.RT_Put_7)
        Me.GroupBox1.Controls.Add(Me.TB_InPut)
        Me.GroupBox1.Controls.Add(Me.RT_Put_6)
        Me.GroupBox1.Controls.Add(Me.cmd_Nom)
        Me.GroupBox1.Controls.Add(Me.RT_Put_5)
        Me.GroupBox1.Controls.Add(Me.cmd_Hi2Tray)
        Me.GroupBox1.Controls.Add(Me.RT_Put_4)
        Me.GroupBox1.Controls.Add(Me.Cmd_Exit)
        Me.GroupBox1.Controls.Add(Me.RT_Put_3)
        Me.GroupBox1.Controls.Add(Me.cmd_Option)
        Me.GroupBox1.Controls.Add(Me.RT_Put_2)
        Me.GroupBox1.Controls.Add(Me.TB_Put_10)
        Me.GroupBox1.Controls.Add(Me.RT_Put_1)
        Me.GroupBox1.Controls.Add(Me.cmd_Previou)
        Me.GroupBox1.Controls.Add(Me.TB_Put_8)
        Me.GroupBox1.Controls.Add(Me.cmd_Next)
        Me.GroupBox1.Controls.Add(Me.TB_Put_4)
        Me.GroupBox1.Controls.Add(Me.cmd_Put_1)
        Me.GroupBox1.Controls.Add(Me.TB_Put_6)
        Me.GroupBox1.Controls.Add(Me.cmd_Put_2)
        Me.GroupBox1.Controls.Add(Me.TB_Put_2)
        Me.GroupBox1.Controls.Add(Me.cmd_Put_3)
        Me.GroupBox1.Controls.Add(Me.TB_Put_9)
        Me.GroupBox1.Controls.Add(Me.cmd_Put_4)
        Me.GroupBox1.Controls.Add(Me.TB_Put_7)
        Me.GroupBox1.Controls.Add(Me.cmd_Put_5)
        Me.GroupBox1.Controls.Add(Me.TB_Put_3)
        Me.GroupBox1.Controls.Add(Me.cmd_Put_6)
        Me.GroupBox1.Controls.Add(Me.TB_Put_5)
        Me.GroupBox1.Controls.Add(Me.cmd_Put_7)
        Me.GroupBox1.Controls.Add(Me.TB_Put_1)
        Me.GroupBox1.Controls.Add(Me.cmd_Put_8)
        Me.GroupBox1.Controls.Add(Me.cmd_Put_9)
        Me.GroupBox1.Controls.Add(Me.cmd_Put_10)
        Me.GroupBox1.Location = New System.Drawing.Point(0, -6)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(71, 593)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'RT_Put_10
        '
        Me.RT_Put_10.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.RT_Put_10.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.RT_Put_10.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.RT_Put_10.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RT_Put_10.ForeColor = System.Drawing.Color.Navy
        Me.RT_Put_10.Location = New System.Drawing.Point(30, 437)
        Me.RT_Put_10.MaxLength = 5
        Me.RT_Put_10.Multiline = False
        Me.RT_Put_10.Name = "RT_Put_10"
        Me.RT_Put_10.ReadOnly = True
        Me.RT_Put_10.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.None
        Me.RT_Put_10.ShortcutsEnabled = False
        Me.RT_Put_10.Size = New System.Drawing.Size(30, 30)
        Me.RT_Put_10.TabIndex = 23
        Me.RT_Put_10.Text = "𡽫"
        Me.RT_Put_10.Visible = False
        '
        'cmd_Khac
        '
        Me.cmd_Khac.BackColor = System.Drawing.SystemColors.Control
        Me.cmd_Khac.ContextMenuStrip = Me.ContextMenuOptions
        Me.cmd_Khac.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.cmd_Khac.ForeColor = System.Drawing.Color.Blue
        Me.cmd_Khac.Location = New System.Drawing.Point(2, 530)
        Me.cmd_Khac.Name = "cmd_Khac"
        Me.cmd_Khac.Size = New System.Drawing.Size(67, 21)
        Me.cmd_Khac.TabIndex = 28
        Me.cmd_Khac.Text = "&Khác"
        Me.cmd_Khac.UseVisualStyleBackColor = False
        '
        'RT_Put_9
        '
        Me.RT_Put_9.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.RT_Put_9.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.RT_Put_9.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.RT_Put_9.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RT_Put_9.ForeColor = System.Drawing.Color.Navy
        Me.RT_Put_9.Location = New System.Drawing.Point(30, 398)
        Me.RT_Put_9.MaxLength = 5
        Me.RT_Put_9.Multiline = False
        Me.RT_Put_9.Name = "RT_Put_9"
        Me.RT_Put_9.ReadOnly = True
        Me.RT_Put_9.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.None
        Me.RT_Put_9.ShortcutsEnabled = False
        Me.RT_Put_9.Size = New System.Drawing.Size(30, 30)
        Me.RT_Put_9.TabIndex = 21
        Me.RT_Put_9.Text = "𡽫"
        Me.RT_Put_9.Visible = False
        '
        'RT_Put_8
        '
        Me.RT_Put_8.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.RT_Put_8.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.RT_Put_8.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.RT_Put_8.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RT_Put_8.ForeColor = System.Drawing.Color.Navy
        Me.RT_Put_8.Location = New System.Drawing.Point(30, 359)
        Me.RT_Put_8.MaxLength = 5
        Me.RT_Put_8.Multiline = False
        Me.RT_Put_8.Name = "RT_Put_8"
        Me.RT_Put_8.ReadOnly = True
        Me.RT_Put_8.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.None
        Me.RT_Put_8.ShortcutsEnabled = False
        Me.RT_Put_8.Size = New System.Drawing.Size(30, 30)
        Me.RT_Put_8.TabIndex = 19
        Me.RT_Put_8.Text = "𡽫"
        Me.RT_Put_8.Visible = False
        '
        'RT_Put_7
        '
        Me.RT_Put_7.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.RT_Put_7.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.RT_Put_7.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.RT_Put_7.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RT_Put_7.ForeColor = System.Drawing.Color.Navy
        Me.RT_Put_7.Location = New System.Drawing.Point(30, 320)
        Me.RT_Put_7.MaxLength = 5
        Me.RT_Put_7.Multiline = False
        Me.RT_Put_7.Name = "RT_Put_7"
        Me.RT_Put_7.ReadOnly = True
        Me.RT_Put_7.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.None
        Me.RT_Put_7.ShortcutsEnabled = False
        Me.RT_Put_7.Size = New System.Drawing.Size(30, 30)
        Me.RT_Put_7.TabIndex = 17
        Me.RT_Put_7.Text = "𡽫"
        Me.RT_Put_7.Visible = False
        '
        'RT_Put_6
        '
        Me.RT_Put_6.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.RT_Put_6.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.RT_Put_6.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.RT_Put_6.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RT_Put_6.ForeColor = System.Drawing.Color.Navy
        Me.RT_Put_6.Location = New System.Drawing.Point(30, 281)
        Me.RT_Put_6.MaxLength = 5
        Me.RT_Put_6.Multiline = False
        Me.RT_Put_6.Name = "RT_Put_6"
        Me.RT_Put_6.ReadOnly = True
        Me.RT_Put_6.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.None
        Me.RT_Put_6.ShortcutsEnabled = False
        Me.RT_Put_6.Size = New System.Drawing.Size(30, 30)
        Me.RT_Put_6.TabIndex = 15
        Me.RT_Put_6.Text = "𡽫"
        Me.RT_Put_6.Visible = False
        '
        'RT_Put_5
        '
        Me.RT_Put_5.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.RT_Put_5.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.RT_Put_5.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.RT_Put_5.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RT_Put_5.ForeColor = System.Drawing.Color.Navy
        Me.RT_Put_5.Location = New System.Drawing.Point(30, 242)
        Me.RT_Put_5.MaxLength = 5
        Me.RT_Put_5.Multiline = False
        Me.RT_Put_5.Name = "RT_Put_5"
        Me.RT_Put_5.ReadOnly = True
        Me.RT_Put_5.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.None
        Me.RT_Put_5.ShortcutsEnabled = False
        Me.RT_Put_5.Size = New System.Drawing.Size(30, 30)
        Me.RT_Put_5.TabIndex = 13
        Me.RT_Put_5.Text = "𡽫"
        Me.RT_Put_5.Visible = False
        '
        'RT_Put_4
        '
        Me.RT_Put_4.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.RT_Put_4.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.RT_Put_4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.RT_Put_4.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RT_Put_4.ForeColor = System.Drawing.Color.Navy
        Me.RT_Put_4.Location = New System.Drawing.Point(30, 203)
        Me.RT_Put_4.MaxLength = 5
        Me.RT_Put_4.Multiline = False
        Me.RT_Put_4.Name = "RT_Put_4"
        Me.RT_Put_4.ReadOnly = True
        Me.RT_Put_4.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.None
        Me.RT_Put_4.ShortcutsEnabled = False
        Me.RT_Put_4.Size = New System.Drawing.Size(30, 30)
        Me.RT_Put_4.TabIndex = 11
        Me.RT_Put_4.Text = "𡽫"
        Me.RT_Put_4.Visible = False
        '
        'RT_Put_3
        '
        Me.RT_Put_3.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.RT_Put_3.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.RT_Put_3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.RT_Put_3.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RT_Put_3.ForeColor = System.Drawing.Color.Navy
        Me.RT_Put_3.Location = New System.Drawing.Point(30, 164)
        Me.RT_Put_3.MaxLength = 5
        Me.RT_Put_3.Multiline = False
        Me.RT_Put_3.Name = "RT_Put_3"
        Me.RT_Put_3.ReadOnly = True
        Me.RT_Put_3.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.None
        Me.RT_Put_3.ShortcutsEnabled = False
        Me.RT_Put_3.Size = New System.Drawing.Size(30, 30)
        Me.RT_Put_3.TabIndex = 9
        Me.RT_Put_3.Text = "𡽫"
        Me.RT_Put_3.Visible = False
        '
        'RT_Put_2
        '
        Me.RT_Put_2.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.RT_Put_2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.RT_Put_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.RT_Put_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RT_Put_2.ForeColor = System.Drawing.Color.Navy
        Me.RT_Put_2.Location = New System.Drawing.Point(30, 125)
        Me.RT_Put_2.MaxLength = 5
        Me.RT_Put_2.Multiline = False
        Me.RT_Put_2.Name = "RT_Put_2"
        Me.RT_Put_2.ReadOnly = True
        Me.RT_Put_2.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.None
        Me.RT_Put_2.ShortcutsEnabled = False
        Me.RT_Put_2.Size = New System.Drawing.Size(30, 30)
        Me.RT_Put_2.TabIndex = 7
        Me.RT_Put_2.Text = "𣌋"
        Me.RT_Put_2.Visible = False
        '
        'RT_Put_1
        '
        Me.RT_Put_1.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.RT_Put_1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.RT_Put_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.RT_Put_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RT_Put_1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.RT_Put_1.Location = New System.Drawing.Point(30, 84)
        Me.RT_Put_1.MaxLength = 5
        Me.RT_Put_1.Multiline = False
        Me.RT_Put_1.Name = "RT_Put_1"
        Me.RT_Put_1.ReadOnly = True
        Me.RT_Put_1.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.None
        Me.RT_Put_1.ShortcutsEnabled = False
        Me.RT_Put_1.Size = New System.Drawing.Size(30, 30)
        Me.RT_Put_1.TabIndex = 5
        Me.RT_Put_1.Text = "𣋽"
        Me.RT_Put_1.Visible = False
        '
        'ContextMenuStripChonChu
        '
        Me.ContextMenuStripChonChu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MNU_ShowFull_1, Me.MNU_ChonChu, Me.MNU_CopyChu, Me.ToolStripSeparator4, Me.MNU_Tasbar_1, Me.MNU_Exit_1})
        Me.ContextMenuStripChonChu.Name = "ContextMenuStripChonChu"
        Me.ContextMenuStripChonChu.Size = New System.Drawing.Size(167, 120)
        '
        'MNU_ShowFull_1
        '
        Me.MNU_ShowFull_1.Name = "MNU_ShowFull_1"
        Me.MNU_ShowFull_1.Size = New System.Drawing.Size(166, 22)
        Me.MNU_ShowFull_1.Text = "&Hiện toàn bộ chữ"
        '
        'MNU_ChonChu
        '
        Me.MNU_ChonChu.Name = "MNU_ChonChu"
        Me.MNU_ChonChu.Size = New System.Drawing.Size(166, 22)
        Me.MNU_ChonChu.Text = "C&họn Chữ"
        '
        'MNU_CopyChu
        '
        Me.MNU_CopyChu.Name = "MNU_CopyChu"
        Me.MNU_CopyChu.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me.MNU_CopyChu.Size = New System.Drawing.Size(166, 22)
        Me.MNU_CopyChu.Text = "&Copy"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(163, 6)
        '
        'MNU_Tasbar_1
        '
        Me.MNU_Tasbar_1.Name = "MNU_Tasbar_1"
        Me.MNU_Tasbar_1.Size = New System.Drawing.Size(166, 22)
        Me.MNU_Tasbar_1.Text = "Tasba&r"
        '
        'MNU_Exit_1
        '
        Me.MNU_Exit_1.Image = CType(resources.GetObject("MNU_Exit_1.Image"), System.Drawing.Image)
        Me.MNU_Exit_1.Name = "MNU_Exit_1"
        Me.MNU_Exit_1.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.X), System.Windows.Forms.Keys)
        Me.MNU_Exit_1.Size = New System.Drawing.Size(166, 22)
        Me.MNU_Exit_1.Text = "E&xit"
        '
        'ContextMainMenu
        '
        Me.ContextMainMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuDisplayForm, Me.ToolStripSeparator7, Me.MNU_Replace_1, Me.MNU_TuDien_1, Me.ToolStripSeparator9, Me.mnuExit})
        Me.ContextMainMenu.Name = "ContextMenuStrip1"
        Me.ContextMainMenu.Size = New System.Drawing.Size(174, 104)
        '
        'mnuDisplayForm
        '
        Me.mnuDisplayForm.Image = CType(resources.GetObject("mnuDisplayForm.Image"), System.Drawing.Image)
        Me.mnuDisplayForm.Name = "mnuDisplayForm"
        Me.mnuDisplayForm.Size = New System.Drawing.Size(173, 22)
        Me.mnuDisplayForm.Text = "&Show main"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(170, 6)
        '
        'MNU_Replace_1
        '
        Me.MNU_Replace_1.Name = "MNU_Replace_1"
        Me.MNU_Replace_1.Size = New System.Drawing.Size(173, 22)
        Me.MNU_Replace_1.Text = "Hiện bảng &Replace"
        '
        'MNU_TuDien_1
        '
        Me.MNU_TuDien_1.Name = "MNU_TuDien_1"
        Me.MNU_TuDien_1.Size = New System.Drawing.Size(173, 22)
        Me.MNU_TuDien_1.Text = "Hiện Từ Đ&iển"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(170, 6)
        '
        'mnuExit
        '
        Me.mnuExit.Image = CType(resources.GetObject("mnuExit.Image"), System.Drawing.Image)
        Me.mnuExit.Name = "mnuExit"
        Me.mnuExit.Size = New System.Drawing.Size(173, 22)
        Me.mnuExit.Text = "E&xit"
        '
        'LB_SetPut
        '
        Me.LB_SetPut.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LB_SetPut.AutoSize = True
        Me.LB_SetPut.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.LB_SetPut.Location = New System.Drawing.Point(191, 671)
        Me.LB_SetPut.Name = "LB_SetPut"
        Me.LB_SetPut.Size = New System.Drawing.Size(21, 16)
        Me.LB_SetPut.TabIndex = OpacityValueTop
        Me.LB_SetPut.Text = "A-"
        '
        'frmTraHanNom
        '
        Me.AcceptButton = Me.cmd_Hi2Tray
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.cmd_Hi2Tray
        Me.ClientSize = New System.Drawing.Size(224, 696)
        Me.ContextMenuStrip = Me.ContextMenuOptions
        Me.Controls.Add(Me.LB_SetPut)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.ToggleButton_Ins)
        Me.Controls.Add(Me.ToggleButton_QLHS)
        Me.Controls.Add(Me.ToggleButton_Replace)
        Me.Controls.Add(Me.Check_AutoIns)
        Me.Controls.Add(Me.LB_Put_10)
        Me.Controls.Add(Me.LB_Put_8)
        Me.Controls.Add(Me.LB_Put_6)
        Me.Controls.Add(Me.LB_Put_4)
        Me.Controls.Add(Me.LB_Put_2)
        Me.Controls.Add(Me.LB_Put_9)
        Me.Controls.Add(Me.LB_Put_7)
        Me.Controls.Add(Me.LB_Put_5)
        Me.Controls.Add(Me.LB_Put_3)
        Me.Controls.Add(Me.LB_Page)
        Me.Controls.Add(Me.LB_Put_1)
        Me.Controls.Add(Me.CheckBox_Full)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.Name = "frmTraHanNom"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "TraHanNom: Nom - Viet:@new"
        Me.TopMost = True
        Me.ContextMenuOptions.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ContextMenuStripChonChu.ResumeLayout(False)
        Me.ContextMainMenu.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
