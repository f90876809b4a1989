' Lets the user choose three font names (basic, ExtA, ExtB), a font size and a Word flag, working
' on private copies loaded from Main_s. The radio buttons pick which of the three font slots is
' being edited. Choosing a list item copies its name into TB_FontName, and TB_FontName's
' TextChanged stores that name in the active slot. Apply copies all five values back to Main_s and
' writes them through Main_s.WReg before closing; Cancel closes without copying anything back.
Imports System.Drawing.Text

Public Class frmSetFontPrint

  ''' <summary>
  ''' Working copies edited by the form's controls; Main_s is only updated in Cmd_Apply_Click.
  ''' </summary>
  Dim SetFont_Basic_ As String
  Dim SetFont_ExtA_ As String
  Dim SetFont_ExtB_ As String
  Dim SetFont_Size_ As String
  Dim PutFont_Word_ As Boolean

  Private Sub frmSetFontPrint_Load(ByVal sender As System.Object, ByVal e As _
  System.EventArgs) Handles MyBase.Load
    Dim oInstalledFontCollection As New InstalledFontCollection()
    For Each oFontFamily As FontFamily In oInstalledFontCollection.Families
    ListBoxFonts.Items.Add(oFontFamily.Name)
    Next oFontFamily
    SetFont_Basic_ = Main_s.SetFont_Basic
    SetFont_ExtA_ = Main_s.SetFont_ExtA
    SetFont_ExtB_ = Main_s.SetFont_ExtB
    SetFont_Size_ = Main_s.SetFont_Size
    PutFont_Word_ = Main_s.PutFont_Word
    ' Checking this raises RB_fontsBasic_CheckedChanged, so the list opens on the stored basic
    ' font rather than on nothing.
    RB_fontsBasic.Checked = True
    NumericFontSize.Value = SetFont_Size_
    CB_PutFonts.Checked = PutFont_Word_
  End Sub

  Private Sub ListBoxFonts_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As _
System.EventArgs) Handles ListBoxFonts.SelectedIndexChanged
    ' Assign the selected font name to the sample label.
    Dim fSz As Single
    Dim fSt As FontStyle
    TB_FontName.Text = ListBoxFonts.Text
    fSt = LBFontView.Font.Style
    fSz = LBFontView.Font.Size
    Try
      ' A name that cannot be built into a Font is ignored, and the preview keeps its previous
      ' font.
      LBFontView.Font = New Font(TB_FontName.Text, fSz, fSt)
    Catch ex As Exception
    End Try

  End Sub

  Private Sub Cmd_Apply_Click(ByVal sender As System.Object, ByVal e As _
System.EventArgs) Handles Cmd_Apply.Click
    Main_s.SetFont_Basic = SetFont_Basic_
    Main_s.SetFont_ExtA = SetFont_ExtA_
    Main_s.SetFont_ExtB = SetFont_ExtB_
    Main_s.SetFont_Size = SetFont_Size_
    Main_s.PutFont_Word = PutFont_Word_
    ' The three font names are joined into one value separated by "|", while size and flag go to
    ' separate string values.
    Main_s.WReg("fontSet", Main_s.SetFont_Basic & "|" & Main_s.SetFont_ExtA & "|" & Main_s.SetFont_ExtB)
    Main_s.WReg("QLHS_pagoda\TraHanNom", "SetFont_Size", Main_s.SetFont_Size.ToString, Microsoft.Win32.RegistryValueKind.String)
    Main_s.WReg("QLHS_pagoda\TraHanNom", "PutFont_Word", Main_s.PutFont_Word.ToString, Microsoft.Win32.RegistryValueKind.String)
    Me.Close()
  End Sub

  Private Sub TB_FontName_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TB_FontName.KeyUp
    Dim bIsEdit As Boolean
    Dim nCurr%
    Dim sTyped$

    Dim oThis As TextBox
    Dim m_oItem As Object, sItem As String
    oThis = sender

    'New edit of the list
    Select Case e.KeyCode
      ' Navigation, delete, Shift and Tab keys skip completion, otherwise Backspace would be
      ' undone by refilling the match.
      Case Keys.Back, Keys.Left, Keys.Right, Keys.Up, Keys.Delete, Keys.Down, Keys.Home, Keys.End, Keys.ShiftKey, Keys.Tab
      Case Else
        bIsEdit = True
    End Select
    If Not bIsEdit Then Exit Sub
    sTyped = oThis.Text
    ' FindString matches items that begin with the typed text, so typing "Ari" can find "Arial".
    nCurr = ListBoxFonts.FindString(sTyped)
    If nCurr >= 0 Then 'the list have item begin by the edit text
      m_oItem = ListBoxFonts.Items.Item(nCurr)
      sItem = ListBoxFonts.GetItemText(m_oItem)
      oThis.Text = sItem
      ' Continuing the "Ari" example, the text becomes "Arial" with "al" selected from position 3,
      ' so the next keystroke replaces the completed part.
      oThis.SelectionStart = sTyped.Length
      oThis.SelectionLength = oThis.Text.Length
      ListBoxFonts.Text = oThis.Text
    Else
      ' With no match the last typed character is removed, so only prefixes of installed font
      ' names can stay in the box.
      oThis.Text = oThis.Text.Substring(0, oThis.Text.Length - 1)
      oThis.SelectionStart = oThis.Text.Length
      ListBoxFonts.Text = oThis.Text
    End If

  End Sub

  Private Sub TB_FontName_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TB_FontName.TextChanged
    If RB_fontsBasic.Checked Then
      ' Whichever radio button is checked decides the slot; anything other than Basic or ExtA
      ' writes ExtB.
      SetFont_Basic_ = TB_FontName.Text
    ElseIf RB_fontsExtA.Checked Then
      SetFont_ExtA_ = TB_FontName.Text
    Else
      SetFont_ExtB_ = TB_FontName.Text
    End If
  End Sub

  Private Sub Cmd_Cancel_Click(ByVal sender As System.Object, ByVal e As _
System.EventArgs) Handles Cmd_Cancel.Click
    ' Size and the Word flag are not restored here, but closing without Apply leaves Main_s
    ' unchanged anyway.
    SetFont_Basic_ = Main_s.SetFont_Basic
    SetFont_ExtA_ = Main_s.SetFont_ExtA
    SetFont_ExtB_ = Main_s.SetFont_ExtB
    Me.Close()
  End Sub

  Private Sub RB_fontsBasic_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RB_fontsBasic.CheckedChanged
    If RB_fontsBasic.Checked Then
      ' Setting the list text selects the matching font, whose SelectedIndexChanged fills
      ' TB_FontName; because this radio is already checked, TextChanged writes the name back into
      ' this same slot.
      ListBoxFonts.Text = SetFont_Basic_
    End If
  End Sub

  Private Sub RB_fontsExtB_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RB_fontsExtB.CheckedChanged
    If RB_fontsExtB.Checked Then
      ListBoxFonts.Text = SetFont_ExtB_
    End If

  End Sub

  Private Sub RB_fontsExtA_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RB_fontsExtA.CheckedChanged
    If RB_fontsExtA.Checked Then
      ListBoxFonts.Text = SetFont_ExtA_
    End If
  End Sub

  ''' <summary>
  ''' Selects the active slot's font again once the form is visible.
  ''' </summary>
  Private Sub frmSetFontPrint_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Shown
    If RB_fontsBasic.Checked Then
      ListBoxFonts.Text = SetFont_Basic_
    ElseIf RB_fontsExtA.Checked Then
      ListBoxFonts.Text = SetFont_ExtA_
    Else
      ListBoxFonts.Text = SetFont_ExtB_
    End If
  End Sub

  Private Sub cmdReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdReset.Click
    SetFont_Basic_ = "HanNomTimes"
    SetFont_ExtB_ = "PMingLiU-ExtB"
    SetFont_ExtA_ = "HanNomTimes"
    ' Defaults are only held locally; they take effect only if Apply is pressed afterwards.
    SetFont_Size_ = 20
    If RB_fontsBasic.Checked Then
      ListBoxFonts.Text = SetFont_Basic_
    ElseIf RB_fontsExtA.Checked Then
      ListBoxFonts.Text = SetFont_ExtA_
    Else
      ListBoxFonts.Text = SetFont_ExtB_
    End If
    ' Changing the control raises NumericFontSize_ValueChanged, which stores the value again in
    ' SetFont_Size_.
    NumericFontSize.Value = SetFont_Size_
  End Sub

  Public Sub New()

    ' This call is required by the Windows Form Designer.
    InitializeComponent()
    Me.Icon = My.Resources.NomText
    ' Add any initialization after the InitializeComponent() call.

  End Sub

  Private Sub NumericFontSize_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericFontSize.ValueChanged
    SetFont_Size_ = NumericFontSize.Value
  End Sub

  Private Sub CB_PutFonts_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CB_PutFonts.CheckedChanged
    PutFont_Word_ = CB_PutFonts.Checked
  End Sub

End Class
