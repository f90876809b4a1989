Imports TraHanNom

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Class LookupTests
    <Fact>
    Public Sub Start_LoadsStemsBranchesNumeralsAndReplacements()
        Dim F = Strip.Main()
        UI.Run(Sub()
                   Assert.True(F.Visible)
                   Assert.Equal("TraHanNom: Nom - Viet", F.Text)
                   ' The stem and branch tables are indexed by year Mod 10 and year Mod 12. For
                   ' 2024 the indexes are 4 and 8, which hold 甲 and 辰.
                   Assert.Equal("甲", Main_s.NamAmLich_Can(2024 Mod 10))
                   Assert.Equal("辰", Main_s.NamAmLich_Chi(2024 Mod 12))
                   Assert.Equal("NMADP", modul_ketnoi.dt_Num_Repl.Rows(0)("ID_Str"))
                   Main_s.LoadNumber()
                   Assert.Equal("零", Number_HanNom.Khong)
                   Assert.Equal("秭", Number_HanNom.Ty)
                   F.LoadAutoReplace()
               End Sub)
    End Sub

    <Fact>
    Public Sub Lookup_ShowsTenAPageWithNextAndPrevious()
        Dim F = Strip.Main()
        Dim Page0 = Strip.Lookup(F, "nam")
        UI.Run(Sub()
                   Assert.Equal({"南", "喃", "婻", "枏", "柟", "楠", "湳", "男", "畘", "莮"}, Page0)
                   ' The label under a slot shows the character's hex code, 5357 for 南.
                   Assert.Equal("5357", F.LB_Put_1.Text)
                   Assert.True(F.cmd_Next.Enabled)
                   F.cmd_Next.PerformClick()
                   ' "nam" has twelve hits, ten on the first page and two on the next. Empty slots
                   ' are disabled, and Next is disabled on the last page.
                   Assert.Equal({"蝻", "諵", "", "", "", "", "", "", "", ""}, Strip.Slots(F))
                   Assert.False(F.TB_Put_3.Enabled)
                   Assert.False(F.cmd_Next.Enabled)
                   F.cmd_Previou.PerformClick()
                   Assert.Equal(Page0, Strip.Slots(F))
                   ' Previous is disabled again once the first page is shown.
                   Assert.False(F.cmd_Previou.Enabled)
               End Sub)
    End Sub

    <Fact>
    Public Sub HanAndNom_SwitchTheDictionaryAndTheTitle()
        Dim F = Strip.Main()
        UI.Run(Sub()
                   F.TB_InPut.Text = "nhân"
                   F.cmd_Han.PerformClick()
                   Assert.Equal("TraHanNom: Han - Viet", F.Text)
                   Assert.Equal({"人", "仁", "因", "姻"}, Strip.Slots(F).Take(4))
                   F.MNU_Nom.PerformClick()
                   Assert.Equal("TraHanNom: Nom - Viet", F.Text)
                   ' Switching back to Nom changes the table and the title and leaves the slots
                   ' empty.
                   Assert.Equal("", F.TB_Put_1.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub APositiveNumberWithNoHit_BecomesNumerals()
        Dim F = Strip.Main()
        ' With no dictionary hit, a positive number is written in numerals, and 105 puts 寜 in
        ' place of the zero tens digit. Zero and negative numbers give an empty slot.
        Assert.Equal("二十五", Strip.Lookup(F, "25")(0))
        Assert.Equal("一百寜五", Strip.Lookup(F, "105")(0))
        Assert.Equal("", Strip.Lookup(F, "0")(0))
        Assert.Equal("", Strip.Lookup(F, "-3")(0))
        Dim Bytes As Object = Nothing
        Number_HanNom.ToByte("AB", Bytes)
        ' ToByte fills the ByRef object with a byte array. For "AB", index 2 holds 66, the
        ' character code of B.
        Assert.Equal(CByte(66), Bytes(2))
    End Sub

    <Fact>
    Public Sub ChosenList_AndMarkingIsSavedToTheLibrary()
        Dim F = Strip.Main()
        Dim Marked As String = "SELECT [Check] FROM Nom_Viet WHERE Viet = 'nam' AND UniHex = '5A7B'"
        UI.Run(Sub()
                   F.CheckBox_Full.Checked = True
                   Strip.Lookup(F, "nam")
                   ' A right-button press on a slot makes it the target of the context menu.
                   ' ChonChu on slot 3, 婻 with hex 5A7B, marks that row in the library file.
                   UI.Raise(F.TB_Put_3, "OnMouseDown", New MouseEventArgs(MouseButtons.Right, 1, 5, 5, 0))
                   F.MNU_ChonChu.PerformClick()
               End Sub)
        Assert.Equal(True, Query("HanNomLib.dbf", Marked))
        UI.Run(Sub()
                   F.MNU_ShowFull.PerformClick()
                   Assert.False(F.CheckBox_Full.Checked)
                   ' ShowFull unticks Full and reruns the lookup with only marked characters, 南, 婻
                   ' and 男.
                   Assert.Equal({"南", "婻", "男", ""}, Strip.Slots(F).Take(4))
                   UI.Raise(F.TB_Put_2, "OnMouseDown", New MouseEventArgs(MouseButtons.Right, 1, 5, 5, 0))
                   F.MNU_ChonChu.PerformClick()
                   ' ChonChu on a character that is already marked unmarks it, so 婻 drops out of
                   ' the list.
                   Assert.Equal({"南", "男", ""}, Strip.Slots(F).Take(3))
                   F.CheckBox_Full.Checked = True
                   Strip.Lookup(F, "25")
                   UI.Raise(F.TB_Put_1, "OnMouseDown", New MouseEventArgs(MouseButtons.Right, 1, 5, 5, 0))
                   F.MNU_ChonChu.PerformClick()
                   ' A numeral result has no dictionary row, so ChonChu leaves it in its slot.
                   Assert.Equal("二十五", F.TB_Put_1.Text)
               End Sub)
        ' The check for 婻 reads False here because of the unmarking done above.
        Assert.Equal(False, Query("HanNomLib.dbf", Marked))
    End Sub

    <Fact>
    Public Sub CopyChu_PutsThePressedSlotOnTheClipboard()
        Dim F = Strip.Main()
        UI.Run(Sub()
                   Strip.Lookup(F, "nam")
                   UI.Raise(F.TB_Put_2, "OnMouseDown", New MouseEventArgs(MouseButtons.Right, 1, 5, 5, 0))
                   F.MNU_CopyChu.PerformClick()
                   ' CopyChu copies the slot that received the right-button press, here slot 2.
                   Assert.Equal("喃", Clipboard.GetText())
               End Sub)
    End Sub
End Class
