<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSetFontPrint
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
    Me.ListBoxFonts = New System.Windows.Forms.ListBox()
    Me.Label1 = New System.Windows.Forms.Label()
    Me.LBFontView = New System.Windows.Forms.Label()
    Me.Label3 = New System.Windows.Forms.Label()
    Me.Cmd_Cancel = New System.Windows.Forms.Button()
    Me.Cmd_Apply = New System.Windows.Forms.Button()
    Me.FontDialog1 = New System.Windows.Forms.FontDialog()
    Me.TB_FontName = New System.Windows.Forms.TextBox()
    Me.RB_fontsBasic = New System.Windows.Forms.RadioButton()
    Me.RB_fontsExtB = New System.Windows.Forms.RadioButton()
    Me.cmdReset = New System.Windows.Forms.Button()
    Me.RB_fontsExtA = New System.Windows.Forms.RadioButton()
    Me.NumericFontSize = New System.Windows.Forms.NumericUpDown()
    Me.Label2 = New System.Windows.Forms.Label()
    Me.CB_PutFonts = New System.Windows.Forms.CheckBox()
    CType(Me.NumericFontSize, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.SuspendLayout()
    '
    'ListBoxFonts
    '
    Me.ListBoxFonts.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
    Me.ListBoxFonts.FormattingEnabled = True
    Me.ListBoxFonts.ItemHeight = 16
    Me.ListBoxFonts.Location = New System.Drawing.Point(13, 54)
    Me.ListBoxFonts.Name = "ListBoxFonts"
    Me.ListBoxFonts.Size = New System.Drawing.Size(182, 212)
    Me.ListBoxFonts.TabIndex = 1
    '
    'Label1
    '
    Me.Label1.AutoSize = True
    Me.Label1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
    Me.Label1.Location = New System.Drawing.Point(12, 10)
    Me.Label1.Name = "Label1"
    Me.Label1.Size = New System.Drawing.Size(44, 16)
    Me.Label1.TabIndex = 2
    Me.Label1.Text = "Fonts:"
    '
    'LBFontView
    '
    Me.LBFontView.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.LBFontView.Font = New System.Drawing.Font("HanNomTimes", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
    Me.LBFontView.Location = New System.Drawing.Point(206, 29)
    Me.LBFontView.Name = "LBFontView"
    Me.LBFontView.Size = New System.Drawing.Size(187, 237)
    Me.LBFontView.TabIndex = 3
    Me.LBFontView.Text = "AaBbƠơƯư" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "東 門 寺" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "1 2 3 4 5" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "一 二 三"
    Me.LBFontView.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
    '
    'Label3
    '
    Me.Label3.AutoSize = True
    Me.Label3.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
    Me.Label3.Location = New System.Drawing.Point(203, 9)
    Me.Label3.Name = "Label3"
    Me.Label3.Size = New System.Drawing.Size(56, 16)
    Me.Label3.TabIndex = 2
    Me.Label3.Text = "Sample:"
    '
    'Cmd_Cancel
    '
    Me.Cmd_Cancel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
    Me.Cmd_Cancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
    Me.Cmd_Cancel.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
    Me.Cmd_Cancel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
    Me.Cmd_Cancel.Location = New System.Drawing.Point(400, 231)
    Me.Cmd_Cancel.Name = "Cmd_Cancel"
    Me.Cmd_Cancel.Size = New System.Drawing.Size(123, 35)
    Me.Cmd_Cancel.TabIndex = 9
    Me.Cmd_Cancel.Text = "Close"
    Me.Cmd_Cancel.UseVisualStyleBackColor = True
    '
    'Cmd_Apply
    '
    Me.Cmd_Apply.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
    Me.Cmd_Apply.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
    Me.Cmd_Apply.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
    Me.Cmd_Apply.Location = New System.Drawing.Point(400, 190)
    Me.Cmd_Apply.Name = "Cmd_Apply"
    Me.Cmd_Apply.Size = New System.Drawing.Size(123, 35)
    Me.Cmd_Apply.TabIndex = 8
    Me.Cmd_Apply.Text = "OK"
    Me.Cmd_Apply.UseVisualStyleBackColor = True
    '
    'FontDialog1
    '
    Me.FontDialog1.Color = System.Drawing.SystemColors.ControlText
    '
    'TB_FontName
    '
    Me.TB_FontName.Font = New System.Drawing.Font("Tahoma", 9.75!)
    Me.TB_FontName.Location = New System.Drawing.Point(13, 29)
    Me.TB_FontName.Name = "TB_FontName"
    Me.TB_FontName.Size = New System.Drawing.Size(182, 23)
    Me.TB_FontName.TabIndex = 11
    '
    'RB_fontsBasic
    '
    Me.RB_fontsBasic.AutoSize = True
    Me.RB_fontsBasic.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.RB_fontsBasic.ForeColor = System.Drawing.Color.Green
    Me.RB_fontsBasic.Location = New System.Drawing.Point(399, 29)
    Me.RB_fontsBasic.Name = "RB_fontsBasic"
    Me.RB_fontsBasic.Size = New System.Drawing.Size(99, 20)
    Me.RB_fontsBasic.TabIndex = 12
    Me.RB_fontsBasic.Text = "Fonts cơ bản"
    Me.RB_fontsBasic.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
    Me.RB_fontsBasic.UseVisualStyleBackColor = True
    '
    'RB_fontsExtB
    '
    Me.RB_fontsExtB.AutoSize = True
    Me.RB_fontsExtB.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.RB_fontsExtB.ForeColor = System.Drawing.Color.Green
    Me.RB_fontsExtB.Location = New System.Drawing.Point(400, 78)
    Me.RB_fontsExtB.Name = "RB_fontsExtB"
    Me.RB_fontsExtB.Size = New System.Drawing.Size(120, 20)
    Me.RB_fontsExtB.TabIndex = 12
    Me.RB_fontsExtB.Text = "Fonts mở rộng B"
    Me.RB_fontsExtB.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
    Me.RB_fontsExtB.UseVisualStyleBackColor = True
    '
    'cmdReset
    '
    Me.cmdReset.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
    Me.cmdReset.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
    Me.cmdReset.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
    Me.cmdReset.Location = New System.Drawing.Point(400, 149)
    Me.cmdReset.Name = "cmdReset"
    Me.cmdReset.Size = New System.Drawing.Size(123, 35)
    Me.cmdReset.TabIndex = 8
    Me.cmdReset.Text = "Mặc định"
    Me.cmdReset.UseVisualStyleBackColor = True
    '
    'RB_fontsExtA
    '
    Me.RB_fontsExtA.AutoSize = True
    Me.RB_fontsExtA.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.RB_fontsExtA.ForeColor = System.Drawing.Color.Green
    Me.RB_fontsExtA.Location = New System.Drawing.Point(399, 54)
    Me.RB_fontsExtA.Name = "RB_fontsExtA"
    Me.RB_fontsExtA.Size = New System.Drawing.Size(121, 20)
    Me.RB_fontsExtA.TabIndex = 12
    Me.RB_fontsExtA.Text = "Fonts mở rộng A"
    Me.RB_fontsExtA.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
    Me.RB_fontsExtA.UseVisualStyleBackColor = True
    '
    'NumericFontSize
    '
    Me.NumericFontSize.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
    Me.NumericFontSize.Location = New System.Drawing.Point(464, 112)
    Me.NumericFontSize.Maximum = New Decimal(New Integer() {25, 0, 0, 0})
    Me.NumericFontSize.Minimum = New Decimal(New Integer() {10, 0, 0, 0})
    Me.NumericFontSize.Name = "NumericFontSize"
    Me.NumericFontSize.Size = New System.Drawing.Size(58, 23)
    Me.NumericFontSize.TabIndex = 1004
    Me.NumericFontSize.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    Me.NumericFontSize.Value = New Decimal(New Integer() {20, 0, 0, 0})
    '
    'Label2
    '
    Me.Label2.AutoSize = True
    Me.Label2.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
    Me.Label2.ForeColor = System.Drawing.Color.Green
    Me.Label2.Location = New System.Drawing.Point(400, 115)
    Me.Label2.Name = "Label2"
    Me.Label2.Size = New System.Drawing.Size(59, 16)
    Me.Label2.TabIndex = 1005
    Me.Label2.Text = "Font size"
    '
    'CB_PutFonts
    '
    Me.CB_PutFonts.AutoSize = True
    Me.CB_PutFonts.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.CB_PutFonts.Location = New System.Drawing.Point(13, 277)
    Me.CB_PutFonts.Name = "CB_PutFonts"
    Me.CB_PutFonts.Size = New System.Drawing.Size(124, 20)
    Me.CB_PutFonts.TabIndex = 1006
    Me.CB_PutFonts.Text = "Đặt font MsWord"
    Me.CB_PutFonts.UseVisualStyleBackColor = True
    '
    'frmSetFontPrint
    '
    Me.AcceptButton = Me.Cmd_Apply
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.CancelButton = Me.Cmd_Cancel
    Me.ClientSize = New System.Drawing.Size(530, 301)
    Me.Controls.Add(Me.CB_PutFonts)
    Me.Controls.Add(Me.Label2)
    Me.Controls.Add(Me.NumericFontSize)
    Me.Controls.Add(Me.RB_fontsExtA)
    Me.Controls.Add(Me.RB_fontsExtB)
    Me.Controls.Add(Me.RB_fontsBasic)
    Me.Controls.Add(Me.TB_FontName)
    Me.Controls.Add(Me.Cmd_Cancel)
    Me.Controls.Add(Me.cmdReset)
    Me.Controls.Add(Me.Cmd_Apply)
    Me.Controls.Add(Me.LBFontView)
    Me.Controls.Add(Me.Label3)
    Me.Controls.Add(Me.Label1)
    Me.Controls.Add(Me.ListBoxFonts)
    Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
    Me.MaximizeBox = False
    Me.MinimizeBox = False
    Me.Name = "frmSetFontPrint"
    Me.ShowInTaskbar = False
    Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
    Me.Text = "set fonts"
    CType(Me.NumericFontSize, System.ComponentModel.ISupportInitialize).EndInit()
    Me.ResumeLayout(False)
    Me.PerformLayout()

  End Sub
  Friend WithEvents ListBoxFonts As System.Windows.Forms.ListBox
  Friend WithEvents Label1 As System.Windows.Forms.Label
  Friend WithEvents LBFontView As System.Windows.Forms.Label
  Friend WithEvents Label3 As System.Windows.Forms.Label
  Friend WithEvents Cmd_Cancel As System.Windows.Forms.Button
  Friend WithEvents Cmd_Apply As System.Windows.Forms.Button
  Friend WithEvents FontDialog1 As System.Windows.Forms.FontDialog
  Friend WithEvents TB_FontName As System.Windows.Forms.TextBox
  Friend WithEvents RB_fontsBasic As System.Windows.Forms.RadioButton
  Friend WithEvents RB_fontsExtB As System.Windows.Forms.RadioButton
  Friend WithEvents cmdReset As System.Windows.Forms.Button
  Friend WithEvents RB_fontsExtA As System.Windows.Forms.RadioButton
  Friend WithEvents NumericFontSize As System.Windows.Forms.NumericUpDown
  Friend WithEvents Label2 As System.Windows.Forms.Label
  Friend WithEvents CB_PutFonts As System.Windows.Forms.CheckBox
End Class
