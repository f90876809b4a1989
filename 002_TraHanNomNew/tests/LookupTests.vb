Imports TraHanNomNew

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' The assembly attribute above makes tests run one at a time, because they share the registry, the
''' Main_s fields and the library files.
''' </summary>
Public Class LookupTests
    <Fact>
    Public Sub Start_OpensWithTheRememberedLibraryAndFonts_AndTheTrayIcon()
        Main_s.WReg("QLHS_pagoda\TraHanNom", "Lib_Sel", "1", Microsoft.Win32.RegistryValueKind.String)
        Main_s.WReg("fontSet", "HanaMinA|HanaMinA|HanaMinB")
        Main_s.WReg("QLHS_pagoda\TraHanNom", "SetFont_Size", "24", Microsoft.Win32.RegistryValueKind.String)
        ' The values are written before Restart so that the load reads them. Lib_Sel "1" picks
        ' Han_Viet, the three-part fontSet (UBound 2) supplies SetFont_ExtB, and the non-zero size
        ' 24 replaces the default of 20.
        Dim F = Strip.Restart()
        UI.Run(Sub()
                   Assert.Equal("TraHanNom: Han - Viet:@new", F.Text)
                   Assert.Equal("Han_Viet", Main_s.Table_Select)
                   Assert.Equal("HanaMinB", Main_s.SetFont_ExtB)
                   Assert.Equal(24, Main_s.SetFont_Size)
                   Assert.True(F.Tray.Visible)
                   Assert.Same(F.ContextMainMenu, F.Tray.ContextMenuStrip)
                   Assert.Equal("甲", Main_s.NamAmLich_Can(4))
                   ' cmd_Nom is clicked last to put the Nom library back for the tests that
                   ' follow.
                   F.cmd_Nom.PerformClick()
               End Sub)
    End Sub

    <Fact>
    Public Sub Lookup_PagesAndSwitchesLibrary_AndTheChoiceIsKeptForTheNextStart()
        Dim F = Strip.Main()
        UI.Run(Sub() F.cmd_Nom.PerformClick())
        Dim Page0 = Strip.Lookup(F, "nam")
        UI.Run(Sub()
                   ' A page for "nam" fills every slot. The next page leaves its third slot empty,
                   ' and Previous brings back the same page.
                   Assert.DoesNotContain("", Page0)
                   ' The order of the first two hits is not fixed, so they are sorted before
                   ' comparing.
                   Assert.Equal({"南", "男"}, Page0.Take(2).OrderBy(Function(c) c))
                   F.cmd_Next.PerformClick()
                   Assert.Equal("", F.TB_Put_3.Text)
                   F.cmd_Previou.PerformClick()
                   Assert.Equal(Page0, Strip.Slots(F))
                   F.cmd_Han.PerformClick()
                   Assert.Equal("Han_Viet", Main_s.Table_Select)
                   ' Khác switches to the ExtB file, where "đất" gives one glyph followed by an
                   ' empty slot, and the choice survives a restart.
                   F.cmd_Khac.PerformClick()
                   Assert.Equal("TraHanNom", F.Text)
                   Assert.EndsWith("HanNomLib_ExtB.mdb", modul_ketnoi.FileNameHamNomLib)
               End Sub)
        Assert.Equal({"𡐙", ""}, Strip.Lookup(F, "đất").Take(2))
        F = Strip.Restart()
        UI.Run(Sub()
                   Assert.Equal("Nôm(Khác)", F.LB_Tittle.Text)
                   F.cmd_Nom.PerformClick()
                   Assert.Equal("TraHanNom: Nom - Viet:@new", F.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub APositiveNumberWithNoHit_BecomesNumerals()
        Dim F = Strip.Main()
        ' A positive number with no hit is turned into numerals; "0" is not positive, so its first
        ' slot stays empty.
        Assert.Equal("二十五", Strip.Lookup(F, "25")(0))
        Assert.Equal("", Strip.Lookup(F, "0")(0))
    End Sub

    <Fact>
    Public Sub Marking_IsSavedToTheLibrary_AndMarkedSlotsTakeColorMark()
        Dim F = Strip.Main()
        UI.Run(Sub() F.cmd_Nom.PerformClick())
        Strip.Lookup(F, "người")
        Dim Marked As String = "SELECT [Check] FROM Nom_Viet WHERE UniHex = 'EXTA3775'"
        UI.Run(Sub()
                   Assert.Equal("EXTA3775", F.LB_Put_2.Text)
                   ' The right click picks slot 2, whose label holds the entry's UniHex key.
                   ' MNU_ChonChu then flips that entry's [Check] in the library and paints the box
                   ' in ColorMark.
                   UI.Raise(F.TB_Put_2, "OnMouseDown", New MouseEventArgs(MouseButtons.Right, 1, 5, 5, 0))
                   F.MNU_ChonChu.PerformClick()
                   Assert.Equal(Color.FromArgb(128, 255, 128), F.TB_Put_2.BackColor)
               End Sub)
        Assert.Equal(True, Query("HanNomLib.dbf", Marked))
        UI.Run(Sub()
                   UI.Raise(F.TB_Put_2, "OnMouseDown", New MouseEventArgs(MouseButtons.Right, 1, 5, 5, 0))
                   F.MNU_ChonChu.PerformClick()
                   Assert.NotEqual(Color.FromArgb(128, 255, 128), F.TB_Put_2.BackColor)
                   F.MNU_ShowFull.PerformClick()
                   Assert.Equal({"𠊛", ""}, Strip.Slots(F).Take(2))
                   ' A slot filled from a number has no library entry, and marking it leaves its
                   ' text as it is.
                   Strip.Lookup(F, "25")
                   UI.Raise(F.TB_Put_1, "OnMouseDown", New MouseEventArgs(MouseButtons.Right, 1, 5, 5, 0))
                   F.MNU_ChonChu.PerformClick()
                   Assert.Equal("二十五", F.TB_Put_1.Text)
               End Sub)
        Assert.Equal(False, Query("HanNomLib.dbf", Marked))
    End Sub

    <Fact>
    Public Sub ExtensionGlyphs_AreDrawnInTheOverlayInTheChosenFont()
        Dim F = Strip.Main()
        UI.Run(Sub() F.cmd_Nom.PerformClick())
        Strip.Lookup(F, "người")
        UI.Run(Sub()
                   ' Extension glyphs appear in the RT_Put overlay in the font for their block,
                   ' ExtB for slot 1 and ExtA for slot 2, while the box beneath shrinks to 2
                   ' points.
                   Assert.True(Main_s.Arr_RT_Put(1).Visible)
                   Assert.Equal("𠊛", Main_s.Arr_RT_Put(1).Text.Trim())
                   Assert.Equal(Main_s.SetFont_ExtB, Main_s.Arr_RT_Put(1).Font.Name)
                   Assert.Equal(2.0F, F.TB_Put_1.Font.Size)
                   Assert.True(Main_s.Arr_RT_Put(2).Visible)
                   Assert.Equal("㝵", Main_s.Arr_RT_Put(2).Text.Trim())
                   Assert.Equal(Main_s.SetFont_ExtA, Main_s.Arr_RT_Put(2).Font.Name)
               End Sub)
    End Sub
End Class
