<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEditAuto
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
        Me.LB_Stt = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TB_ID = New System.Windows.Forms.TextBox()
        Me.TB_ThayThe = New System.Windows.Forms.TextBox()
        Me.TB_Nom = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TB_Detail = New System.Windows.Forms.TextBox()
        Me.cmd_Cancel = New System.Windows.Forms.Button()
        Me.cmd_Ok = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'LB_Stt
        '
        Me.LB_Stt.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.LB_Stt.Location = New System.Drawing.Point(7, 4)
        Me.LB_Stt.Name = "LB_Stt"
        Me.LB_Stt.Size = New System.Drawing.Size(53, 20)
        Me.LB_Stt.TabIndex = 18
        Me.LB_Stt.Text = "STT"
        Me.LB_Stt.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.Label1.Location = New System.Drawing.Point(66, 4)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(107, 20)
        Me.Label1.TabIndex = 18
        Me.Label1.Text = "Thay thế"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.Label2.Location = New System.Drawing.Point(179, 4)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(409, 20)
        Me.Label2.TabIndex = 18
        Me.Label2.Text = "Câu thay thế"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TB_ID
        '
        Me.TB_ID.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.TB_ID.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TB_ID.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_ID.Location = New System.Drawing.Point(7, 24)
        Me.TB_ID.Multiline = True
        Me.TB_ID.Name = "TB_ID"
        Me.TB_ID.Size = New System.Drawing.Size(53, 33)
        Me.TB_ID.TabIndex = 0
        Me.TB_ID.Text = "99"
        Me.TB_ID.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_ThayThe
        '
        Me.TB_ThayThe.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.TB_ThayThe.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TB_ThayThe.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_ThayThe.Location = New System.Drawing.Point(66, 24)
        Me.TB_ThayThe.Multiline = True
        Me.TB_ThayThe.Name = "TB_ThayThe"
        Me.TB_ThayThe.Size = New System.Drawing.Size(110, 33)
        Me.TB_ThayThe.TabIndex = 1
        Me.TB_ThayThe.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_Nom
        '
        Me.TB_Nom.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.TB_Nom.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TB_Nom.Font = New System.Drawing.Font("Chu Nom Khai", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_Nom.Location = New System.Drawing.Point(182, 24)
        Me.TB_Nom.Multiline = True
        Me.TB_Nom.Name = "TB_Nom"
        Me.TB_Nom.Size = New System.Drawing.Size(406, 33)
        Me.TB_Nom.TabIndex = 2
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.Label3.Location = New System.Drawing.Point(6, 60)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(54, 36)
        Me.Label3.TabIndex = 18
        Me.Label3.Text = "Ghi chú"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TB_Detail
        '
        Me.TB_Detail.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.TB_Detail.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TB_Detail.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_Detail.Location = New System.Drawing.Point(66, 63)
        Me.TB_Detail.Multiline = True
        Me.TB_Detail.Name = "TB_Detail"
        Me.TB_Detail.Size = New System.Drawing.Size(380, 33)
        Me.TB_Detail.TabIndex = 3
        '
        'cmd_Cancel
        '
        Me.cmd_Cancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmd_Cancel.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmd_Cancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.cmd_Cancel.Location = New System.Drawing.Point(523, 63)
        Me.cmd_Cancel.Name = "cmd_Cancel"
        Me.cmd_Cancel.Size = New System.Drawing.Size(65, 33)
        Me.cmd_Cancel.TabIndex = 5
        Me.cmd_Cancel.Text = "Cancel"
        '
        'cmd_Ok
        '
        Me.cmd_Ok.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmd_Ok.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.cmd_Ok.Location = New System.Drawing.Point(452, 63)
        Me.cmd_Ok.Name = "cmd_Ok"
        Me.cmd_Ok.Size = New System.Drawing.Size(65, 33)
        Me.cmd_Ok.TabIndex = 4
        Me.cmd_Ok.Text = "OK"
        '
        'frmEditAuto
        '
        Me.AcceptButton = Me.cmd_Ok
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmd_Cancel
        Me.ClientSize = New System.Drawing.Size(596, 103)
        Me.Controls.Add(Me.cmd_Cancel)
        Me.Controls.Add(Me.cmd_Ok)
        Me.Controls.Add(Me.TB_Detail)
        Me.Controls.Add(Me.TB_Nom)
        Me.Controls.Add(Me.TB_ThayThe)
        Me.Controls.Add(Me.TB_ID)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.LB_Stt)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmEditAuto"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Edit Auto"
        Me.TopMost = True
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LB_Stt As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents TB_ID As System.Windows.Forms.TextBox
    Public WithEvents TB_ThayThe As System.Windows.Forms.TextBox
    Public WithEvents TB_Nom As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents TB_Detail As System.Windows.Forms.TextBox
    Friend WithEvents cmd_Cancel As System.Windows.Forms.Button
    Friend WithEvents cmd_Ok As System.Windows.Forms.Button
End Class
