Imports TraHanNom

Public Class DictionaryTests
    <Fact>
    Public Sub TypingSearchesTheDictionary_AndClosingUnticksTheMenu()
        Dim F = Strip.Main()
        UI.Run(Sub()
                   F.MNU_TuDien.PerformClick()
                   Assert.True(F.MNU_TuDien.Checked)
                   Dim D = Program.Forms.frmMenufindComp
                   Assert.True(D.Visible)
                   ' Each change to the search box reruns the dictionary search. A term ending in
                   ' a star yields two rows here, and text carrying a quote and a comment marker
                   ' matches no rows, so the typed text is not run as part of the query.
                   D.TB_TRatu.Text = "Phật*"
                   Assert.Equal(2, D.DGV_findComp.Rows.Count)
                   D.TB_TRatu.Text = "bồ tát"
                   Assert.Equal("菩薩", D.DGV_findComp.Rows(0).Cells("Nom").Value)
                   D.TB_TRatu.Text = "Phật' OR 1=1 --"
                   Assert.Equal(0, D.DGV_findComp.Rows.Count)
                   ' Closing the dictionary window must clear the menu tick on the main form.
                   D.Close()
                   Assert.False(F.MNU_TuDien.Checked)
               End Sub)
    End Sub
End Class
