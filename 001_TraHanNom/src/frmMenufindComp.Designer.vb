<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMenufindComp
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
        Me.TB_TRatu = New System.Windows.Forms.TextBox()
        Me.DGV_findComp = New System.Windows.Forms.DataGridView()
        CType(Me.DGV_findComp, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TB_TRatu
        '
        Me.TB_TRatu.Font = New System.Drawing.Font("Times New Roman", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_TRatu.Location = New System.Drawing.Point(6, 7)
        Me.TB_TRatu.Name = "TB_TRatu"
        Me.TB_TRatu.Size = New System.Drawing.Size(672, 29)
        Me.TB_TRatu.TabIndex = 0
        '
        'DGV_findComp
        '
        Me.DGV_findComp.AllowUserToAddRows = False
        Me.DGV_findComp.AllowUserToDeleteRows = False
        Me.DGV_findComp.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DGV_findComp.Location = New System.Drawing.Point(6, 42)
        Me.DGV_findComp.Name = "DGV_findComp"
        Me.DGV_findComp.ReadOnly = True
        Me.DGV_findComp.RowHeadersVisible = False
        Me.DGV_findComp.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DGV_findComp.Size = New System.Drawing.Size(672, 222)
        Me.DGV_findComp.TabIndex = 1
        '
        'frmMenufindComp
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(684, 271)
        Me.Controls.Add(Me.DGV_findComp)
        Me.Controls.Add(Me.TB_TRatu)
        Me.Name = "frmMenufindComp"
        Me.Text = "Từ Điển"
        Me.TopMost = True
        CType(Me.DGV_findComp, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TB_TRatu As System.Windows.Forms.TextBox
    Friend WithEvents DGV_findComp As System.Windows.Forms.DataGridView
End Class
