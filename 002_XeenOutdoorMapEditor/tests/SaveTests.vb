Imports XeenOutdoorMapEditor

Public Class SaveTests

    ''' <summary>
    ''' Selects the terrain button btnLL3 and left-clicks one tile with it. The first test expects
    ''' LL(17) to read 3 after Paint(f, 17). The other tests use it only to leave the map modified
    ''' before closing or saving.
    ''' </summary>
    Private Shared Sub Paint(f As Form1, index As Integer)
        CType(f.grpTerrain.Controls("btnLL3"), Button).PerformClick()
        Mouse(Tile(f, index), MouseButtons.Left)
    End Sub

    <Fact>
    Public Sub SaveWritesEveryEditAndReopeningShowsIt()
        Dim maps As String = Ui.NewFolder()
        WriteMap(maps, 5, name:="Five")
        Ui.Run(Sub()
                   Dim f As Form1 = Open(maps)
                   Paint(f, 17)
                   ' Picking ToolStripMenuItem5 from btnLL1's context menu is what the reopen
                   ' check expects to leave LLLookup(1) at 4.
                   Pick(f.contextLL, f.grpTerrain.Controls("btnLL1"), f.ToolStripMenuItem5)
                   f.TabControl1.SelectedTab = f.TabPage_Monsters
                   ' The monster and object buttons are chosen through OnMouseUp rather than a
                   ' click, then placed by clicking a tile on the same tab.
                   Mouse(f.TabPage_Monsters.Controls("btnMon0"), MouseButtons.Left, "OnMouseUp")
                   ' Judging by the positions asserted after reopening, a tile index counts 16
                   ' tiles per row: 40 becomes (8,2), 41 becomes (9,2) and 42 becomes (10,2).
                   Mouse(Tile(f, 40), MouseButtons.Left)
                   f.TabControl1.SelectedTab = f.TabPage_Objects
                   Mouse(f.TabPage_Objects.Controls("btnObj0"), MouseButtons.Left, "OnMouseUp")
                   Mouse(Tile(f, 41), MouseButtons.Left)
                   f.TabControl1.SelectedTab = f.TabPage_Flags
                   CType(f.grpFullMap.Controls("cbFMF2"), CheckBox).Checked = True
                   f.TabControl1.SelectedTab = f.TabPage_MapText
                   ' The &&9; escape is typed as it stands, and reopening must return the
                   ' identical string, so the escape survives both the write and the read.
                   Type(f.dgText, 0, 1, "Changed&&9;")
                   f.TabControl1.SelectedTab = f.TabPage_Events
                   ' btnEventAdd only arms adding. The event editor appears when tile 42 is
                   ' clicked below, and the lambda handles it by setting column 4, the opcode, to
                   ' 20 before Update/Close.
                   f.btnEventAdd.PerformClick()
                   Ui.Answer(New Action(Of Form)(Sub(d)
                                                     Type(CType(d, frmEventEditor).dgEvents, 0, 4, "20")
                                                     Ui.Click(d, "Update/Close")
                                                 End Sub))
                   Mouse(Tile(f, 42), MouseButtons.Left)
                   f.tbMapName.Text = "Renamed"
                   f.btnSave.PerformClick()
                   ' A successful save must reset both the label and the map's dataChanged flag.
                   Assert.Equal("", f.lblModified.Text)
                   Assert.False(Map(f).dataChanged)

                   ' Opening the folder again reads the map back from the files Save wrote, so
                   ' each assertion below checks what was saved.
                   f = Open(maps)
                   Assert.Equal({3, 4}, {Map(f).fDAT.LL(17), Map(f).fDAT.LLLookup(1)})
                   Assert.Contains(Map(f).fMOB.monsters.items, Function(m) m.x = 8 AndAlso m.y = 2)
                   Assert.Contains(Map(f).fMOB.objects.items, Function(o) o.x = 9 AndAlso o.y = 2)
                   Assert.True(CType(f.grpFullMap.Controls("cbFMF2"), CheckBox).Checked)
                   Assert.Equal({"Changed&&9;"}, Map(f).fATXT.text)
                   Assert.Contains(Map(f).fEVT.events, Function(ev) ev.x = 10 AndAlso ev.y = 2 AndAlso ev.opCode = 20)
                   Assert.Equal("Renamed", f.tbMapName.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub AMapSavedWithNoObjectsReopensRebuildsAnEmptyMiniMapAndTakesNewOnes()
        Dim maps As String = Ui.NewFolder()
        WriteMap(maps, 5)
        Ui.Run(Sub()
                   Dim f As Form1 = Open(maps)
                   f.TabControl1.SelectedTab = f.TabPage_Objects
                   ' Clearing at tile 34 removes the map's object, and after reopening the list
                   ' must be empty while the monster at (1,1) survives.
                   f.btnClearObject.PerformClick()
                   Mouse(Tile(f, 34), MouseButtons.Left)
                   f.TabControl1.SelectedTab = f.TabPage_Terrain
                   ' Painting btnHH5 on tile 0 changes the High layer that the later rebuild is
                   ' expected to clear.
                   CType(f.grpMM.Controls("btnHH5"), Button).PerformClick()
                   Mouse(Tile(f, 0), MouseButtons.Left)
                   f.btnSave.PerformClick()

                   f = Open(maps)
                   Assert.Empty(Map(f).fMOB.objects.items)
                   ' The object grid must come back empty too, not just the data.
                   Assert.Equal(0, f.dgObjects.Rows.Count)
                   Assert.Contains(Map(f).fMOB.monsters.items, Function(m) m.x = 1 AndAlso m.y = 1)
                   f.TabControl1.SelectedTab = f.TabPage_Objects
                   ' With no objects the rebuild clears the High layer, and Save writes it.
                   Ui.Answer("Yes")
                   f.btnRebuildMM.PerformClick()
                   Assert.Equal("Modified", f.lblModified.Text)
                   f.btnSave.PerformClick()
                   ' Byte 1 of the saved DAT must be 0 once the rebuilt High layer has been
                   ' written.
                   Assert.Equal(0, File.ReadAllBytes(Path.Combine(maps, "MAZE0005.DAT"))(1))
                   ' After the rebuild, the empty object list still accepts a new object at tile
                   ' 41, which is (9,2).
                   Mouse(f.TabPage_Objects.Controls("btnObj0"), MouseButtons.Left, "OnMouseUp")
                   Mouse(Tile(f, 41), MouseButtons.Left)
                   Assert.Contains(Map(f).fMOB.objects.items, Function(o) o.x = 9 AndAlso o.y = 2)
               End Sub)
    End Sub

    <Fact>
    Public Sub ClosingWithUnsavedChangesAsksFirst()
        Ui.Run(Sub()
                   Dim f As Form1 = Open(ThreeMaps())
                   f.TabControl1.SelectedTab = f.TabPage_MapText
                   ' Paint marks the map modified so closing has unsaved data to warn about.
                   ' Having the MapText tab selected first does not prevent the edit.
                   Paint(f, 0)
                   ' Declining the prompt cancels the close, so the form stays undisposed. The
                   ' second close, accepted, goes through.
                   Ui.Answer("No")
                   f.Close()
                   Assert.Equal("Unsaved Data: You have unsaved data -- close without saving?", Ui.Seen.Last)
                   Assert.False(f.IsDisposed)
                   Ui.Answer("Yes")
                   f.Close()
                   Assert.True(f.IsDisposed)
               End Sub)
    End Sub

    <Fact>
    Public Sub EventsSpanTheirLengthByteAndSaveWritesTheSameBytes()
        Dim maps As String = Ui.NewFolder()
        WriteMap(maps, 5)
        ' The EVT bytes are read before the editor opens the folder, so the final comparison is
        ' against the file as WriteMap produced it.
        Dim evt As Byte() = File.ReadAllBytes(Path.Combine(maps, "MAZE0005.EVT"))
        Ui.Run(Sub()
                   Dim f As Form1 = Open(maps)
                   Dim events As XeenEvent() = Map(f).fEVT.events
                   ' The three events of tile 2,2 parse with data sized per record: one byte for
                   ' opcode 1, three bytes for opcode 9 and none for opcode 18.
                   Assert.Equal({1, 9, 18}, events.Select(Function(ev) CInt(ev.opCode)))
                   Assert.Equal(New Byte() {0}, events(0).data)
                   Assert.Equal(New Byte() {44, 1, 4}, events(1).data)
                   Assert.False(events(2).hasData)
                   ' Paint gives Save unsaved data, yet the EVT file itself must come out
                   ' byte-for-byte unchanged.
                   Paint(f, 0)
                   f.btnSave.PerformClick()
               End Sub)
        Assert.Equal(evt, File.ReadAllBytes(Path.Combine(maps, "MAZE0005.EVT")))
    End Sub

    <Fact>
    Public Sub TheWarningBoxKeepsEachWarning()
        Dim maps As String = Ui.NewFolder()
        WriteMap(maps, 5)
        ' The EVT file is overwritten with records that make opening report an out-of-bounds
        ' event, which fills the warning box before any edit.
        File.WriteAllBytes(Path.Combine(maps, "MAZE0005.EVT"), {6, 2, 2, 4, 0, 1, 0, 8, 2, 2, 4, 1, 9, 44})
        Ui.Run(Sub()
                   Dim f As Form1 = Open(maps)
                   Dim box As frmWarningBox = Global.XeenOutdoorMapEditor.My.MyProject.Forms.frmWarningBox
                   Assert.True(box.Visible)
                   Assert.Contains("ProcessEvent Error: Event is out of bounds", box.tbText.Text)
                   Assert.Contains("Map: 5", box.tbText.Text)
                   f.TabControl1.SelectedTab = f.TabPage_Objects
                   f.btnClearObject.PerformClick()
                   Mouse(Tile(f, 34), MouseButtons.Left)
                   ' Saving with no objects adds a second warning, and the asserts check that the
                   ' first warning is still in the box rather than replaced.
                   f.btnSave.PerformClick()
                   Assert.Contains("ProcessEvent Error", box.tbText.Text)
                   Assert.Contains("saving a map with no objects", box.tbText.Text)
               End Sub)
    End Sub
End Class
