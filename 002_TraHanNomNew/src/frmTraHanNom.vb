Imports System.Management
Imports Microsoft.VisualBasic.CompilerServices
Imports Microsoft.Win32

Partial Public Class frmTraHanNom
#Region "Variable"
    Dim IsFormBeingDragged As Boolean
    Dim MouseDownX As Integer
    Dim MouseDownY As Integer
    ''' <summary>
    ''' Point is a structure, so this keeps a copy that later form moves do not update.
    ''' </summary>
    Dim MeLocation As System.Drawing.Point
    Dim Check_Option As String
    Dim ColorMark As System.Drawing.Color

    Const ConCMD_Add_MENU As String = "Add to Short"
    Const ConCMD_Remove_MENU As String = "Remove from Short"
#End Region

    Friend WithEvents Tray As NotifyIcon
    Public ExitMain As Boolean
    Private ParenthWndOpened As IntPtr
    ''' <summary>
    ''' Hook event handlers fire only while this field holds an instance.
    ''' </summary>
    Friend WithEvents globalHooks As New GlobalHook
    Private KeyEntered As Boolean
    Dim Arr_Cmd_Put() As Button
    Dim Arr_TB_Put() As Button
    Dim Arr_LB_Put() As Label
    Dim MouseButtonsClick As MouseButtons
    Dim UniHexChecked As String
    Dim ConvertArr As Boolean

    'Note: ko sua thong so nay vi day la kit do cua phan Fade text
    'setup this value acording to your "OpacityValueTop" and "OpacityValueBottom" value
    Dim OpacityTime As Integer
    'this value can be >= 0.01, meaning that if this value is bigger, the Fade text speed is faster
    Const OpacityStep As Double = 0.01

End Class
