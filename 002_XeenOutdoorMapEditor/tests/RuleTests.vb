Imports XeenOutdoorMapEditor

''' <summary>The file layouts and tile rules the editing jobs rest on.</summary>
Public Class RuleTests

    <Fact>
    Public Sub MobLoadsBothListsAndSaveDropsEntriesOfEmptySlots()
        Dim maps As String = Ui.NewFolder()
        WriteMap(maps, 5)
        ' The 48-byte head holds the object table (slot 0 = 31), the monster table (slot 0 = 23)
        ' and 16 more bytes; every other byte is 255.
        Dim head As New List(Of Byte) From {&H1F}
        head.AddRange(Enumerable.Repeat(CByte(255), 15))
        head.Add(&H17)
        head.AddRange(Enumerable.Repeat(CByte(255), 31))
        Dim mob As New List(Of Byte)(head)
        ' Object, monster and a third list follow in that order, each ended by four 255 bytes; the
        ' second object uses slot 5 and the second monster slot 7, both empty.
        mob.AddRange({2, 2, 0, 3, 3, 3, 5, 1, 255, 255, 255, 255, 1, 1, 0, 9, 4, 4, 7, 0, 255, 255, 255, 255, 0, 0, 0, 0, 255, 255, 255, 255})
        File.WriteAllBytes(Path.Combine(maps, "MAZE0005.MOB"), mob.ToArray)
        Ui.Run(Sub()
                   Dim f As Form1 = Open(maps)
                   Assert.Equal({31, 23}, {Map(f).fMOB.objects.lookup(0), Map(f).fMOB.monsters.lookup(0)})
                   ' Loading keeps entries of empty slots; tile 51 is x 3, y 3 and tile 68 is x 4,
                   ' y 4.
                   Assert.Equal(2, Map(f).fMOB.objects.items.Length)
                   Assert.Equal({3, 3, 5, 1}, {Map(f).fMOB.objects.items(1).x, Map(f).fMOB.objects.items(1).y, Map(f).fMOB.objects.items(1).id, Map(f).fMOB.objects.items(1).facing})
                   Assert.Equal(2, Map(f).fMOB.monsters.items.Length)
                   Assert.True(Map(f).fDAT.hasObject(51))
                   Assert.True(Map(f).fDAT.hasMonster(68))
                   ' Painting tile 0 changes the map before btnSave writes it.
                   CType(f.grpTerrain.Controls("btnLL2"), Button).PerformClick()
                   Mouse(Tile(f, 0), MouseButtons.Left)
                   f.btnSave.PerformClick()
               End Sub)
        Dim saved As New List(Of Byte)(head)
        ' Saving drops the entries of empty slots 5 and 7, keeps the object's fourth byte 3,
        ' writes the monster's fourth byte as 0 and leaves the head as read.
        saved.AddRange({2, 2, 0, 3, 255, 255, 255, 255, 1, 1, 0, 0, 255, 255, 255, 255, 0, 0, 0, 0, 255, 255, 255, 255})
        Assert.Equal(saved, File.ReadAllBytes(Path.Combine(maps, "MAZE0005.MOB")))
    End Sub

    <Fact>
    Public Sub DatSplitsTileNibblesAndSaveJoinsThemWithTheLookups()
        Dim maps As String = Ui.NewFolder()
        WriteMap(maps, 5)
        Dim datPath As String = Path.Combine(maps, "MAZE0005.DAT")
        Dim dat As Byte() = File.ReadAllBytes(datPath)
        ' Tile bytes hold LL in the low nibble and LH in the high one, then high; byte 512 holds
        ' exL low and exH high; LHLookup starts at 782 and LLLookup ends at 813.
        dat(0) = &HB7 : dat(1) = 3 : dat(512) = &H5A : dat(782) = 9 : dat(813) = 12
        File.WriteAllBytes(datPath, dat)
        Ui.Run(Sub()
                   Dim f As Form1 = Open(maps)
                   With Map(f).fDAT
                       Assert.Equal({7, 11, 3, 10, 5}, {.LL(0), .LH(0), .high(0), .exL(0), .exH(0)})
                       Assert.Equal({9, 12}, {.LHLookup(0), .LLLookup(15)})
                   End With
                   ' Menu item 10 sets ground slot 2's lookup to 9, stored at byte 798 + 2 = 800.
                   Pick(f.contextLL, f.grpTerrain.Controls("btnLL2"), f.ToolStripMenuItem10)
                   CType(f.grpLH.Controls("btnLH4"), Button).PerformClick()
                   Mouse(Tile(f, 1), MouseButtons.Left)
                   f.btnSave.PerformClick()
               End Sub)
        ' Painting terrain 4 on tile 1 keeps its ground 1, so byte 2 becomes &H41; no other byte
        ' changes.
        dat(2) = &H41 : dat(800) = 9
        Assert.Equal(dat, File.ReadAllBytes(datPath))
    End Sub

    <Fact>
    Public Sub AutomagicSleepFollowsTheGroundAndTheWorldsTerrain()
        ' Tiles 1-4 get ground 0, 6, 6 and 1 with terrain 0, 11, 5 and 5 (the lookups are 0-15).
        Dim flagged As Func(Of String, Integer()) =
            Function(darkside)
                Dim result() As Integer = Nothing
                Ui.Run(Sub()
                           Dim f As Form1 = Open(ThreeMaps(), "OK", darkside)
                           ' Each triple is ground slot, terrain slot and tile; ground is painted
                           ' first, then terrain on the same tile.
                           For Each paint As Integer() In {New Integer() {0, 0, 1}, New Integer() {6, 11, 2}, New Integer() {6, 5, 3}, New Integer() {1, 5, 4}}
                               CType(f.grpTerrain.Controls("btnLL" & paint(0)), Button).PerformClick()
                               Mouse(Tile(f, paint(2)), MouseButtons.Left)
                               CType(f.grpLH.Controls("btnLH" & paint(1)), Button).PerformClick()
                               Mouse(Tile(f, paint(2)), MouseButtons.Left)
                           Next
                           Ui.Answer("Yes")
                           f.TabControl1.SelectedTab = f.TabPage_Flags
                           f.btnAutoSleep.PerformClick()
                           result = Enumerable.Range(0, 256).Where(Function(t) Map(f).fDAT.hasNoSleep(t)).ToArray
                       End Sub)
                Return result
            End Function
        ' On Darkside, tile 1 (ground 0) and tiles 3 and 4 (terrain 5) are flagged; in the other
        ' world tile 4 (ground 1) is not, while tile 3 (ground 6) is, and tile 2 is in neither.
        Assert.Equal({1, 3, 4}, flagged("Yes"))
        Assert.Equal({1, 3}, flagged("No"))
    End Sub
End Class
