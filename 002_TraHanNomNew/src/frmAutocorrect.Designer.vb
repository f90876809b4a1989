<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAutocorrect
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
        Me.DGV_Autocorrect = New System.Windows.Forms.DataGridView()
        Me.CB_Autocorrect = New System.Windows.Forms.CheckBox()
        Me.Cmd_Save = New System.Windows.Forms.Button()
        Me.Cmd_Exit = New System.Windows.Forms.Button()
        CType(Me.DGV_Autocorrect, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DGV_Autocorrect
        '
        Me.DGV_Autocorrect.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DGV_Autocorrect.Location = New System.Drawing.Point(6, 7)
        Me.DGV_Autocorrect.Name = "DGV_Autocorrect"
        Me.DGV_Autocorrect.Size = New System.Drawing.Size(400, 222)
        Me.DGV_Autocorrect.TabIndex = 0
        '
        'CB_Autocorrect
        '
        Me.CB_Autocorrect.AutoSize = True
        Me.CB_Autocorrect.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.CB_Autocorrect.Location = New System.Drawing.Point(6, 241)
        Me.CB_Autocorrect.Name = "CB_Autocorrect"
        Me.CB_Autocorrect.Size = New System.Drawing.Size(130, 17)
        Me.CB_Autocorrect.TabIndex = 1
        Me.CB_Autocorrect.Text = "Tự động sửa lỗi"
        '
        'Cmd_Save
        '
        Me.Cmd_Save.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.Cmd_Save.Location = New System.Drawing.Point(176, 235)
        Me.Cmd_Save.Name = "Cmd_Save"
        Me.Cmd_Save.Size = New System.Drawing.Size(112, 30)
        Me.Cmd_Save.TabIndex = 2
        Me.Cmd_Save.Text = "Lưu"
        '
        'Cmd_Exit
        '
        Me.Cmd_Exit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.Cmd_Exit.Location = New System.Drawing.Point(294, 235)
        Me.Cmd_Exit.Name = "Cmd_Exit"
        Me.Cmd_Exit.Size = New System.Drawing.Size(112, 30)
        Me.Cmd_Exit.TabIndex = 3
        Me.Cmd_Exit.Text = "Thoát"
        '
        'frmAutocorrect
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(412, 271)
        Me.Controls.Add(Me.Cmd_Exit)
        Me.Controls.Add(Me.Cmd_Save)
        Me.Controls.Add(Me.CB_Autocorrect)
        Me.Controls.Add(Me.DGV_Autocorrect)
        Me.Name = "frmAutocorrect"
        Me.Text = "Autocorrect"
        Me.TopMost = True
        CType(Me.DGV_Autocorrect, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents DGV_Autocorrect As System.Windows.Forms.DataGridView
    Friend WithEvents CB_Autocorrect As System.Windows.Forms.CheckBox
    Friend WithEvents Cmd_Save As System.Windows.Forms.Button
    Friend WithEvents Cmd_Exit As System.Windows.Forms.Button
End Class
