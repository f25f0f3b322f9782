Imports XeenOutdoorMapEditor

''' <summary>
''' Each test writes map files to a fresh folder, opens Form1 on them through Maps.Open, and drives
''' the form inside Ui.Run; Map(f) reads back the shown map's XeenData.
''' </summary>
Public Class EditTests

    <Fact>
    Public Sub PrevAndNextStepThroughTheOutdoorMapsAndWrapRound()
        Dim maps As String = ThreeMaps()
        ' Map 6 is indoor and is skipped, so the order holds 5 and 7 as GetFiles lists them; the
        ' editor opens on order(0).
        Dim order() As Integer = OutdoorOrder(maps)
        Ui.Run(Sub()
                   Dim f As Form1 = Open(maps)
                   ' With two outdoor maps, Next goes to order(1) and a second Next wraps back to
                   ' order(0).
                   For Each expected As Integer In {order(1), order(0)}
                       f.btnNext.PerformClick()
                       Assert.Equal(CStr(expected), f.tbMapNumber.Text)
                   Next
                   ' Prev from order(0) wraps backwards to order(1), and the name box shows that
                   ' map's DARK TXT text.
                   f.btnPrevMap.PerformClick()
                   Assert.Equal(CStr(order(1)), f.tbMapNumber.Text)
                   Assert.Equal(If(order(1) = 5, "Five", "Seven"), f.tbMapName.Text)
                   Assert.Equal(order(1), Map(f).mapNumber)
                   ' The label holds the very bitmap stored in fDAT.image, so Assert.Same shows
                   ' the tiles were swapped to the new map's images.
                   Assert.Same(Map(f).fDAT.image(200), Tile(f, 200).Image)
               End Sub)
    End Sub

    <Fact>
    Public Sub PaletteThenLeftClickPaintsTheTile()
        Ui.Run(Sub()
                   Dim f As Form1 = Open(ThreeMaps())
                   For Each pick As String In {"btnLL3", "btnLH5", "btnHH7"}
                       ' The button's prefix picks its palette group: btnLL in grpTerrain, btnLH
                       ' in grpLH, btnHH in grpMM.
                       Dim palette As Control = If(pick.StartsWith("btnLL"), f.grpTerrain, If(pick.StartsWith("btnLH"), CType(f.grpLH, Control), f.grpMM))
                       CType(palette.Controls(pick), Button).PerformClick()
                       Dim old As Image = Tile(f, 17).Image
                       Mouse(Tile(f, 17), MouseButtons.Left)
                       Assert.NotSame(old, Tile(f, 17).Image)
                   Next
                   Assert.Equal("High" & vbCrLf & "MiniMap", f.lblCategory.Text)
                   ' Each palette wrote only its own part of tile 17; neighbour 16 keeps
                   ' WriteMap's ground 1, terrain 0 and high 0.
                   Assert.Equal({3, 5, 7}, {Map(f).fDAT.LL(17), Map(f).fDAT.LH(17), Map(f).fDAT.high(17)})
                   Assert.Equal({1, 0, 0}, {Map(f).fDAT.LL(16), Map(f).fDAT.LH(16), Map(f).fDAT.high(16)})
                   Assert.Equal("Modified", f.lblModified.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub PaletteMenuRemapsASlotAndRedrawsItsTiles()
        Ui.Run(Sub()
                   Dim f As Form1 = Open(ThreeMaps())
                   Dim old As Image = Tile(f, 255).Image
                   ' Item 5 of the ground menu on slot 1 sets LLLookup(1) to 4; every tile uses
                   ' ground slot 1, so tile 255 gets a new image.
                   Pick(f.contextLL, f.grpTerrain.Controls("btnLL1"), f.ToolStripMenuItem5)
                   Assert.Equal(4, Map(f).fDAT.LLLookup(1))
                   Assert.NotSame(old, Tile(f, 255).Image)
                   Assert.Equal("Modified", f.lblModified.Text)

                   ' Answering No to the second question opens the other world, whose terrain
                   ' palette uses contextLHc.
                   f = Open(ThreeMaps(), "OK", "No")
                   Dim slot As Control = f.grpLH.Controls("btnLH3")
                   ' Item 37 picks 3, which slot 3 already held from WriteMap's 0-15 tables, and
                   ' the map stays unmodified; item 38 then sets 5.
                   Pick(f.contextLHc, slot, f.ToolStripMenuItem37)
                   Assert.Equal(3, Map(f).fDAT.LHLookup(3))
                   Assert.Equal("", f.lblModified.Text)
                   Pick(f.contextLHc, slot, f.ToolStripMenuItem38)
                   Assert.Equal(5, Map(f).fDAT.LHLookup(3))
               End Sub)
    End Sub

    <Fact>
    Public Sub RightClickOnATileShowsTheInspector()
        Ui.Run(Sub()
                   Dim f As Form1 = Open(ThreeMaps())
                   ' The no-sleep tool puts 4 into tile 18's exH before the inspector reads it.
                   f.TabControl1.SelectedTab = f.TabPage_Flags
                   f.btnNoSleepFlag.PerformClick()
                   Mouse(Tile(f, 18), MouseButtons.Left)
                   Ui.Answer("OK")
                   Mouse(Tile(f, 18), MouseButtons.Right)
                   ' Tile 18 is x 2, y 1 because the index is y * 16 + x; each flag nibble prints
                   ' as four binary digits, so exH 4 shows as 0100.
                   Assert.Equal("Inspector: 2,1" & vbNewLine & "LL (ground): 1" & vbNewLine & "LH (terrain): 0" & vbNewLine &
                                "_H (mini-map): 0" & vbNewLine & vbNewLine & "Ext (tile flags):" & vbNewLine & "H: 0100" & vbNewLine &
                                "L: 0000" & vbNewLine, Ui.Seen.Last)
               End Sub)
    End Sub

    <Fact>
    Public Sub MonsterTemplatesArePickedPlacedAndCleared()
        Ui.Run(Sub()
                   Dim f As Form1 = Open(ThreeMaps())
                   f.TabControl1.SelectedTab = f.TabPage_Monsters
                   ' Slot 1 holds 255 in WriteMap's table, so the chooser opens with no row
                   ' selected.
                   Dim slot As Control = f.TabPage_Monsters.Controls("btnMon1")
                   Ui.Answer(New Action(Of Form)(Sub(d)
                                                     Dim chooser As MonsterChooser = CType(d, MonsterChooser)
                                                     Assert.Equal(-1, chooser.lstNames.SelectedIndex)
                                                     chooser.lstNames.SelectedIndex = 23
                                                     Ui.Click(chooser, "OK")
                                                 End Sub))
                   ' Right mouse-up on a slot opens MonsterChooser; row 23 becomes the slot's
                   ' template and names the button.
                   Mouse(slot, MouseButtons.Right, "OnMouseUp")
                   Assert.Equal("Goblin", slot.Text)
                   Assert.Equal(23, Map(f).fMOB.monsters.lookup(1))

                   ' Left mouse-up makes slot 1 the brush; the label shows the slot number, while
                   ' the grid later shows the template number.
                   Mouse(slot, MouseButtons.Left, "OnMouseUp")
                   Assert.Equal("Goblin (1)", f.lblValue.Text)
                   ' Four clicks on tile 40 (x 8, y 2) leave three entries there, each with slot 1
                   ' as its id.
                   For i As Integer = 1 To 4
                       Mouse(Tile(f, 40), MouseButtons.Left)
                   Next
                   Assert.Equal(3, Map(f).fMOB.monsters.items.Count(Function(m) m.x = 8 AndAlso m.y = 2 AndAlso m.id = 1))
                   Assert.Equal(4, f.dgMonsters.Rows.Count)
                   Assert.Equal("Goblin (23)", f.dgMonsters.Rows(3).Cells(2).Value)

                   ' In clear mode one click removes every monster on the tile and its hasMonster
                   ' flag; only the monster at 1,1 stays.
                   f.btnClearMonster.PerformClick()
                   Mouse(Tile(f, 40), MouseButtons.Left)
                   Assert.Single(Map(f).fMOB.monsters.items)
                   Assert.False(Map(f).fDAT.hasMonster(40))
                   Assert.Equal(1, f.dgMonsters.Rows.Count)
               End Sub)
    End Sub

    <Fact>
    Public Sub ObjectTemplatesArePickedPlacedWithTheirMiniMapAndCleared()
        Ui.Run(Sub()
                   Dim f As Form1 = Open(ThreeMaps())
                   f.TabControl1.SelectedTab = f.TabPage_Objects
                   Dim slot As Control = f.TabPage_Objects.Controls("btnObj2")
                   Ui.Answer(New Action(Of Form)(Sub(d)
                                                     CType(d, ObjectChooser).lstNames.SelectedIndex = 24
                                                     Ui.Click(d, "OK")
                                                 End Sub))
                   Mouse(slot, MouseButtons.Right, "OnMouseUp")
                   Assert.Equal(24, Map(f).fMOB.objects.lookup(2))
                   Mouse(slot, MouseButtons.Left, "OnMouseUp")
                   ' Direction index 2 is stored as facing 2 and shown as North; with chkAutoObjMM
                   ' checked, placing the object also sets high(40) to 17.
                   f.cbDirection.SelectedIndex = 2
                   f.chkAutoObjMM.Checked = True
                   Mouse(Tile(f, 40), MouseButtons.Left)
                   ' A second click on the same tile still leaves a single object there, as Single
                   ' checks.
                   Mouse(Tile(f, 40), MouseButtons.Left)
                   Dim placed As XeenObject = Map(f).fMOB.objects.items.Single(Function(o) o.x = 8 AndAlso o.y = 2)
                   Assert.Equal({2, 2}, {placed.id, placed.facing})
                   Assert.Equal(17, Map(f).fDAT.high(40))
                   Assert.Equal("North", f.dgObjects.Rows(1).Cells(2).Value)

                   f.TabControl1.SelectedTab = f.TabPage_Terrain
                   CType(f.grpMM.Controls("btnHH5"), Button).PerformClick()
                   ' Tile 0 gets a hand-painted mini-map value 5 so the rebuild has something to
                   ' clear.
                   Mouse(Tile(f, 0), MouseButtons.Left)
                   f.TabControl1.SelectedTab = f.TabPage_Objects
                   ' Map(f) returns a copy of the structure, but fDAT.high is an array shared with
                   ' the editor, so this write reaches the shown map.
                   Map(f).fDAT.high(40) = 0
                   Ui.Answer("Yes")
                   ' After Yes, the rebuild clears tile 0's painted 5 and puts 17 back on tile 40
                   ' from its object.
                   f.btnRebuildMM.PerformClick()
                   Assert.Equal({0, 17}, {Map(f).fDAT.high(0), Map(f).fDAT.high(40)})

                   f.btnClearObject.PerformClick()
                   Mouse(Tile(f, 40), MouseButtons.Left)
                   Assert.Single(Map(f).fMOB.objects.items)
                   Assert.False(Map(f).fDAT.hasObject(40))
               End Sub)
    End Sub

    <Fact>
    Public Sub MapFlagBoxesSetTheirBitsAndFollowTheMap()
        Ui.Run(Sub()
                   Dim f As Form1 = Open(ThreeMaps())
                   f.TabControl1.SelectedTab = f.TabPage_Flags
                   ' Boxes 0, 7, 8, 9 and 10 stay checked and write straight into dataRaw: two
                   ' bits each in bytes 778 and 779, and bit 6 of byte 781 beside WriteMap's
                   ' outdoor bit 7.
                   For Each n As Integer In {0, 4, 7, 8, 9, 10}
                       CType(f.grpFullMap.Controls("cbFMF" & n), CheckBox).Checked = True
                   Next
                   CType(f.grpFullMap.Controls("cbFMF4"), CheckBox).Checked = False
                   Assert.Equal({&H81, &HC0, &HC0}, {Map(f).fDAT.dataRaw(779), Map(f).fDAT.dataRaw(778), Map(f).fDAT.dataRaw(781)})
                   Assert.Equal("Modified", f.lblModified.Text)

                   ' The other map's bytes lack these bits, so its box 10 is clear; going back
                   ' reloads the boxes from the first map's edited bytes.
                   f.btnNext.PerformClick()
                   Assert.False(CType(f.grpFullMap.Controls("cbFMF10"), CheckBox).Checked)
                   f.btnPrevMap.PerformClick()
                   Assert.Equal({True, False, True, True, True, True},
                                {0, 4, 7, 8, 9, 10}.Select(Function(n) CType(f.grpFullMap.Controls("cbFMF" & n), CheckBox).Checked))
               End Sub)
    End Sub

    <Fact>
    Public Sub TileFlagsNoSleepAutomagicAndAutoEvent()
        Ui.Run(Sub()
                   Dim f As Form1 = Open(ThreeMaps())
                   f.TabControl1.SelectedTab = f.TabPage_Flags
                   f.btnNoSleepFlag.PerformClick()
                   Mouse(Tile(f, 3), MouseButtons.Left)
                   Assert.Equal(4, Map(f).fDAT.exH(3))
                   f.btnNoSleepFlag_Remove.PerformClick()
                   Mouse(Tile(f, 3), MouseButtons.Left)
                   Assert.Equal(0, Map(f).fDAT.exH(3))

                   ' Tile 9 gets ground 0 while every other tile keeps ground 1, and tile 3 is
                   ' flagged by hand before automagic runs.
                   CType(f.grpTerrain.Controls("btnLL0"), Button).PerformClick()
                   Mouse(Tile(f, 9), MouseButtons.Left)
                   f.btnNoSleepFlag.PerformClick()
                   Mouse(Tile(f, 3), MouseButtons.Left)
                   ' After Yes, automagic flags only tile 9 and drops tile 3's hand-set flag.
                   Ui.Answer("Yes")
                   f.btnAutoSleep.PerformClick()
                   Assert.Equal({9}, Enumerable.Range(0, 256).Where(Function(t) Map(f).fDAT.hasNoSleep(t)))
                   Assert.Equal({4, 0}, {Map(f).fDAT.exH(9), Map(f).fDAT.exH(3)})

                   ' Auto-event puts 1 into exH only on a tile holding events; tile 34 (2,2) has
                   ' WriteMap's three, and the summary's fifth column reads Yes.
                   f.btnAutoEvent.PerformClick()
                   Mouse(Tile(f, 34), MouseButtons.Left)
                   Assert.Equal(1, Map(f).fDAT.exH(34))
                   Assert.Equal("Yes", f.dgEventsSummary.Rows(0).Cells(4).Value)
                   ' Tile 35 has no events, so exH stays 0 and the warning is set and appended to
                   ' frmWarningBox.
                   Mouse(Tile(f, 35), MouseButtons.Left)
                   Assert.Equal(0, Map(f).fDAT.exH(35))
                   Assert.StartsWith("There is no event on the selected tile.", f.strWarningMessage)
                   Assert.Contains("There is no event", Global.XeenOutdoorMapEditor.My.MyProject.Forms.frmWarningBox.tbText.Text)
                   f.btnAutoEventRemove.PerformClick()
                   Mouse(Tile(f, 34), MouseButtons.Left)
                   Assert.Equal(0, Map(f).fDAT.exH(34))
               End Sub)
    End Sub

    <Fact>
    Public Sub ShowOnMapColoursTheMatchingTiles()
        Ui.Run(Sub()
                   Dim f As Form1 = Open(ThreeMaps())
                   f.TabControl1.SelectedTab = f.TabPage_Flags
                   f.btnNoSleepFlag.PerformClick()
                   Mouse(Tile(f, 3), MouseButtons.Left)
                   f.cbShowEvents.Checked = True
                   ' Events alone colour tile 34 DarkTurquoise; with every option on, tile 34
                   ' (events and an object) is Fuchsia, tile 17 (monster) Red, tile 3 (no-sleep)
                   ' DeepPink, and bare tile 4 keeps the form's colour.
                   Assert.Equal(Color.DarkTurquoise, Tile(f, 34).BackColor)
                   f.cbShowObjects.Checked = True
                   f.cbShowMonsters.Checked = True
                   f.cbShowSleep.Checked = True
                   Assert.Equal({Color.Fuchsia, Color.Red, Color.DeepPink, f.BackColor},
                                {Tile(f, 34).BackColor, Tile(f, 17).BackColor, Tile(f, 3).BackColor, Tile(f, 4).BackColor})
                   For Each box As CheckBox In {f.cbShowEvents, f.cbShowObjects, f.cbShowMonsters, f.cbShowSleep}
                       box.Checked = False
                   Next
                   Assert.All({34, 17, 3}, Sub(t) Assert.Equal(f.BackColor, Tile(f, t).BackColor))
               End Sub)
    End Sub
End Class
