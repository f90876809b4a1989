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
        Me.TB_Source = New System.Windows.Forms.TextBox()
        Me.TB_Destination = New System.Windows.Forms.TextBox()
        Me.Cmd_Add = New System.Windows.Forms.Button()
        Me.Cmd_Edit = New System.Windows.Forms.Button()
        Me.Cmd_Delete = New System.Windows.Forms.Button()
        Me.Cmd_Exit = New System.Windows.Forms.Button()
        Me.CB_Autocorrect = New System.Windows.Forms.CheckBox()
        CType(Me.DGV_Autocorrect, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DGV_Autocorrect
        '
        Me.DGV_Autocorrect.AllowUserToAddRows = False
        Me.DGV_Autocorrect.AllowUserToDeleteRows = False
        Me.DGV_Autocorrect.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DGV_Autocorrect.Location = New System.Drawing.Point(6, 7)
        Me.DGV_Autocorrect.Name = "DGV_Autocorrect"
        Me.DGV_Autocorrect.ReadOnly = True
        Me.DGV_Autocorrect.RowHeadersVisible = False
        Me.DGV_Autocorrect.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DGV_Autocorrect.Size = New System.Drawing.Size(400, 222)
        Me.DGV_Autocorrect.TabIndex = 0
        '
        'TB_Source
        '
        Me.TB_Source.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_Source.Location = New System.Drawing.Point(6, 235)
        Me.TB_Source.Name = "TB_Source"
        Me.TB_Source.Size = New System.Drawing.Size(197, 26)
        Me.TB_Source.TabIndex = 1
        '
        'TB_Destination
        '
        Me.TB_Destination.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_Destination.Location = New System.Drawing.Point(209, 235)
        Me.TB_Destination.Name = "TB_Destination"
        Me.TB_Destination.Size = New System.Drawing.Size(197, 26)
        Me.TB_Destination.TabIndex = 2
        '
        'Cmd_Add
        '
        Me.Cmd_Add.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.Cmd_Add.Location = New System.Drawing.Point(6, 262)
        Me.Cmd_Add.Name = "Cmd_Add"
        Me.Cmd_Add.Size = New System.Drawing.Size(96, 30)
        Me.Cmd_Add.TabIndex = 3
        Me.Cmd_Add.Text = "Thêm"
        '
        'Cmd_Edit
        '
        Me.Cmd_Edit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.Cmd_Edit.Location = New System.Drawing.Point(108, 262)
        Me.Cmd_Edit.Name = "Cmd_Edit"
        Me.Cmd_Edit.Size = New System.Drawing.Size(96, 30)
        Me.Cmd_Edit.TabIndex = 4
        Me.Cmd_Edit.Text = "Sửa"
        '
        'Cmd_Delete
        '
        Me.Cmd_Delete.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.Cmd_Delete.Location = New System.Drawing.Point(210, 262)
        Me.Cmd_Delete.Name = "Cmd_Delete"
        Me.Cmd_Delete.Size = New System.Drawing.Size(96, 30)
        Me.Cmd_Delete.TabIndex = 5
        Me.Cmd_Delete.Text = "Xóa"
        '
        'Cmd_Exit
        '
        Me.Cmd_Exit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.Cmd_Exit.Location = New System.Drawing.Point(312, 262)
        Me.Cmd_Exit.Name = "Cmd_Exit"
        Me.Cmd_Exit.Size = New System.Drawing.Size(96, 30)
        Me.Cmd_Exit.TabIndex = 6
        Me.Cmd_Exit.Text = "Thoát"
        '
        'CB_Autocorrect
        '
        Me.CB_Autocorrect.AutoSize = True
        Me.CB_Autocorrect.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.CB_Autocorrect.Location = New System.Drawing.Point(6, 300)
        Me.CB_Autocorrect.Name = "CB_Autocorrect"
        Me.CB_Autocorrect.Size = New System.Drawing.Size(130, 17)
        Me.CB_Autocorrect.TabIndex = 7
        Me.CB_Autocorrect.Text = "Tự động sửa lỗi"
        '
        'frmAutocorrect
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(412, 324)
        Me.Controls.Add(Me.CB_Autocorrect)
        Me.Controls.Add(Me.Cmd_Exit)
        Me.Controls.Add(Me.Cmd_Delete)
        Me.Controls.Add(Me.Cmd_Edit)
        Me.Controls.Add(Me.Cmd_Add)
        Me.Controls.Add(Me.TB_Destination)
        Me.Controls.Add(Me.TB_Source)
        Me.Controls.Add(Me.DGV_Autocorrect)
        Me.Name = "frmAutocorrect"
        Me.Text = "Autocorrect"
        Me.TopMost = True
        CType(Me.DGV_Autocorrect, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents DGV_Autocorrect As System.Windows.Forms.DataGridView
    Friend WithEvents TB_Source As System.Windows.Forms.TextBox
    Friend WithEvents TB_Destination As System.Windows.Forms.TextBox
    Friend WithEvents Cmd_Add As System.Windows.Forms.Button
    Friend WithEvents Cmd_Edit As System.Windows.Forms.Button
    Friend WithEvents Cmd_Delete As System.Windows.Forms.Button
    Friend WithEvents Cmd_Exit As System.Windows.Forms.Button
    Friend WithEvents CB_Autocorrect As System.Windows.Forms.CheckBox
End Class
