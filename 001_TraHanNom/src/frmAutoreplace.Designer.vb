<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAutoreplace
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
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.DGV_AutoReplase = New System.Windows.Forms.DataGridView()
        Me.ContextMenuStripEdit = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.MNU_CopyNom = New System.Windows.Forms.ToolStripMenuItem()
        Me.MNU_CopyViet = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.MNU_Add = New System.Windows.Forms.ToolStripMenuItem()
        Me.MNU_Edit = New System.Windows.Forms.ToolStripMenuItem()
        Me.MNU_Del = New System.Windows.Forms.ToolStripMenuItem()
        Me.Cmd_Add = New System.Windows.Forms.Button()
        Me.Cmd_Edit = New System.Windows.Forms.Button()
        Me.Cmd_Delete = New System.Windows.Forms.Button()
        Me.Cmd_Exit = New System.Windows.Forms.Button()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        CType(Me.DGV_AutoReplase, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStripEdit.SuspendLayout()
        Me.SuspendLayout()
        '
        'DGV_AutoReplase
        '
        Me.DGV_AutoReplase.AllowUserToAddRows = False
        Me.DGV_AutoReplase.AllowUserToDeleteRows = False
        Me.DGV_AutoReplase.AllowUserToResizeRows = False
        Me.DGV_AutoReplase.BackgroundColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGV_AutoReplase.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.DGV_AutoReplase.ColumnHeadersHeight = 45
        Me.DGV_AutoReplase.ContextMenuStrip = Me.ContextMenuStripEdit
        Me.DGV_AutoReplase.Location = New System.Drawing.Point(6, 7)
        Me.DGV_AutoReplase.Name = "DGV_AutoReplase"
        Me.DGV_AutoReplase.ReadOnly = True
        Me.DGV_AutoReplase.RowHeadersVisible = False
        Me.DGV_AutoReplase.RowHeadersWidth = 50
        Me.DGV_AutoReplase.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DGV_AutoReplase.Size = New System.Drawing.Size(672, 222)
        Me.DGV_AutoReplase.TabIndex = 0
        '
        'ContextMenuStripEdit
        '
        Me.ContextMenuStripEdit.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MNU_CopyNom, Me.MNU_CopyViet, Me.ToolStripSeparator1, Me.MNU_Add, Me.MNU_Edit, Me.MNU_Del})
        Me.ContextMenuStripEdit.Name = "ContextMenuStripEdit"
        Me.ContextMenuStripEdit.Size = New System.Drawing.Size(208, 120)
        '
        'MNU_CopyNom
        '
        Me.MNU_CopyNom.Name = "MNU_CopyNom"
        Me.MNU_CopyNom.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me.MNU_CopyNom.Size = New System.Drawing.Size(207, 22)
        Me.MNU_CopyNom.Text = "Copy (Nôm)"
        '
        'MNU_CopyViet
        '
        Me.MNU_CopyViet.Name = "MNU_CopyViet"
        Me.MNU_CopyViet.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Shift) _
            Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me.MNU_CopyViet.Size = New System.Drawing.Size(207, 22)
        Me.MNU_CopyViet.Text = "Copy (Việt)"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(204, 6)
        '
        'MNU_Add
        '
        Me.MNU_Add.Name = "MNU_Add"
        Me.MNU_Add.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.A), System.Windows.Forms.Keys)
        Me.MNU_Add.Size = New System.Drawing.Size(207, 22)
        Me.MNU_Add.Text = "Thêm"
        '
        'MNU_Edit
        '
        Me.MNU_Edit.Name = "MNU_Edit"
        Me.MNU_Edit.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.E), System.Windows.Forms.Keys)
        Me.MNU_Edit.Size = New System.Drawing.Size(207, 22)
        Me.MNU_Edit.Text = "Chỉnh sửa"
        '
        'MNU_Del
        '
        Me.MNU_Del.Name = "MNU_Del"
        Me.MNU_Del.ShortcutKeys = System.Windows.Forms.Keys.Delete
        Me.MNU_Del.Size = New System.Drawing.Size(207, 22)
        Me.MNU_Del.Text = "Xóa"
        '
        'Cmd_Add
        '
        Me.Cmd_Add.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Cmd_Add.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.Cmd_Add.Location = New System.Drawing.Point(6, 235)
        Me.Cmd_Add.Name = "Cmd_Add"
        Me.Cmd_Add.Size = New System.Drawing.Size(164, 30)
        Me.Cmd_Add.TabIndex = 1
        Me.Cmd_Add.Text = "Thêm"
        '
        'Cmd_Edit
        '
        Me.Cmd_Edit.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Cmd_Edit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.Cmd_Edit.Location = New System.Drawing.Point(176, 235)
        Me.Cmd_Edit.Name = "Cmd_Edit"
        Me.Cmd_Edit.Size = New System.Drawing.Size(164, 30)
        Me.Cmd_Edit.TabIndex = 2
        Me.Cmd_Edit.Text = "Sửa"
        '
        'Cmd_Delete
        '
        Me.Cmd_Delete.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Cmd_Delete.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.Cmd_Delete.Location = New System.Drawing.Point(346, 235)
        Me.Cmd_Delete.Name = "Cmd_Delete"
        Me.Cmd_Delete.Size = New System.Drawing.Size(164, 30)
        Me.Cmd_Delete.TabIndex = 3
        Me.Cmd_Delete.Text = "Xóa"
        '
        'Cmd_Exit
        '
        Me.Cmd_Exit.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cmd_Exit.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Cmd_Exit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.Cmd_Exit.Location = New System.Drawing.Point(516, 235)
        Me.Cmd_Exit.Name = "Cmd_Exit"
        Me.Cmd_Exit.Size = New System.Drawing.Size(164, 30)
        Me.Cmd_Exit.TabIndex = 4
        Me.Cmd_Exit.Text = "Thoát"
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(638, 209)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(40, 20)
        Me.TextBox1.TabIndex = 231
        Me.TextBox1.Visible = False
        '
        'frmAutoreplace
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cmd_Exit
        Me.ClientSize = New System.Drawing.Size(687, 269)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.DGV_AutoReplase)
        Me.Controls.Add(Me.Cmd_Add)
        Me.Controls.Add(Me.Cmd_Edit)
        Me.Controls.Add(Me.Cmd_Exit)
        Me.Controls.Add(Me.Cmd_Delete)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAutoreplace"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Insert Auto Replace"
        CType(Me.DGV_AutoReplase, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStripEdit.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents DGV_AutoReplase As System.Windows.Forms.DataGridView
    Friend WithEvents Cmd_Add As System.Windows.Forms.Button
    Friend WithEvents Cmd_Edit As System.Windows.Forms.Button
    Friend WithEvents Cmd_Delete As System.Windows.Forms.Button
    Friend WithEvents Cmd_Exit As System.Windows.Forms.Button

    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents ContextMenuStripEdit As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents MNU_Add As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MNU_Edit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MNU_Del As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MNU_CopyNom As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MNU_CopyViet As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
End Class
