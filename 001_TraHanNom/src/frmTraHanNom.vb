' Holds the designer-managed half of the form: the control fields, the component container and the
' private state fields the form's other code works with. Dispose releases the designer's
' components first and then hands off to the base form. Result buttons and labels are kept in
' fixed arrays rather than individual fields.
Imports System.Threading
Imports Microsoft.Win32
Imports System.Runtime.InteropServices
Imports System.Drawing

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmTraHanNom
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes the base Dispose run even if releasing the components throws.
        Try
            ' The container is released only on an explicit Dispose, not on the finalizer path,
            ' and only if the designer created one.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Declaring the control fields WithEvents lets Handles clauses bind to them, and handlers
    ''' follow a field when it is reassigned.
    ''' </summary>
    Friend WithEvents TB_InPut As System.Windows.Forms.TextBox
    Friend WithEvents cmd_Option As System.Windows.Forms.Button
    Friend WithEvents Cmd_Exit As System.Windows.Forms.Button
    Friend WithEvents MNU_Replace As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MNU_TuDien As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MNU_Han As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MNU_Nom As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MNU_ShowFull As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MNU_ConvertNumber As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents ContextMenuStripChonChu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents MNU_ShowFull_1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MNU_ChonChu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MNU_Exit_1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MNU_Tasbar_1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MNU_AutoIns As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MNU_CopyChu As System.Windows.Forms.ToolStripMenuItem

    'Form MouseDown
    Private IsFormBeingDragged As Boolean
    Private MouseDownX As Integer
    Private MouseDownY As Integer
    Private MeLocation As Point

    Private Check_Option As String

    Private Const ConCMD_Add_MENU As String = "Add to Short"
    Private Const ConCMD_Remove_MENU As String = "Remove from Short"

    Private ExitMain As Boolean
    Private ParenthWndOpened As IntPtr

    'lap bat di du phong
    Private KeyEntered As Boolean

    ''' <summary>
    ''' Slots 1 to 10 hold the result controls; Asign_BT_TB_LB fills them.
    ''' </summary>
    Private Arr_Cmd_Put(10) As Button
    ''' <summary>
    ''' Like Arr_Cmd_Put, this array is declared with upper bound 10, so it has 11 elements indexed
    ''' 0 to 10. Index 0 lies outside the 1 to 10 slots the summary describes.
    ''' </summary>
    Private Arr_TB_Put(10) As Button
    Private Arr_LB_Put(10) As Label

    Private MouseButtonsClick As MouseButtons

    Private Cmd_Id As Integer

    Private UniHexChecked As String

    Private ConvertArr As Boolean

    ' Choose a number that works well with your environment
    ' Limit the maximum opacity, so that the window never becomes invisible
    Private Const OpacityValueTop As Integer = 100
    ''' <summary>
    ''' Multiplying by OpacityStep, the top value 100 gives 1.0, the fully opaque end of
    ''' Form.Opacity's 0 to 1 range. The bottom value -10 gives -0.1, which is below that range.
    ''' </summary>
    Private Const OpacityValueBottom As Integer = -10
    Private OpacityTime As Integer
    Private Const OpacityStep As Double = 0.01

End Class
