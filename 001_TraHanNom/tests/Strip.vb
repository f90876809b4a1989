Imports TraHanNom

''' <summary>
''' The main strip, shown once on the window thread as My.Application shows it.
''' </summary>
Public Module Strip
    Public Function Main() As frmTraHanNom
        Return UI.Run(Function()
                          Dim F As frmTraHanNom = Global.TraHanNom.My.MyProject.Forms.frmTraHanNom
                          If Not F.Visible Then F.Show()
                          F.WindowState = FormWindowState.Normal
                          Return F
                      End Function)
    End Function

    ''' <summary>
    ''' Types a syllable into the input box, with the full list shown, and returns the ten slots'
    ''' characters.
    ''' </summary>
    Public Function Lookup(ByVal F As frmTraHanNom, ByVal Syllable As String) As String()
        Return UI.Run(Function()
                          F.CheckBox_Full.Checked = True
                          F.TB_InPut.Text = Syllable
                          Return Slots(F)
                      End Function)
    End Function

    Public Function Slots(ByVal F As frmTraHanNom) As String()
        Return {F.TB_Put_1, F.TB_Put_2, F.TB_Put_3, F.TB_Put_4, F.TB_Put_5, F.TB_Put_6, F.TB_Put_7, F.TB_Put_8, F.TB_Put_9, F.TB_Put_10}.Select(Function(b) b.Text).ToArray()
    End Function
End Module
