Imports XeenOutdoorMapEditor

Public Class TextAndEventTests

    ''' <summary>
    ''' Builds map 5, named Five, with an AAZE0005.TXT whose texts each end in a NUL byte. By
    ''' default it holds two texts, and the first carries the control character 3.
    ''' </summary>
    Private Shared Function OneMap(Optional texts As String = "Nice" & ChrW(3) & "Melons" & vbNullChar & "Two" & vbNullChar) As String
        Dim maps As String = Ui.NewFolder()
        WriteMap(maps, 5, name:="Five")
        File.WriteAllBytes(Path.Combine(maps, "AAZE0005.TXT"), Text.Encoding.ASCII.GetBytes(texts))
        Return maps
    End Function

    <Fact>
    Public Sub TextTabEditsAddsDeletesAndSavesTheMapsTexts()
        Dim maps As String = OneMap()
        Ui.Run(Sub()
                   Dim f As Form1 = Open(maps)
                   f.TabControl1.SelectedTab = f.TabPage_MapText
                   Assert.Equal("", f.lblModified.Text)
                   ' Row 0 shows index 0 and the text with its control character written as &&3;,
                   ' so "Nice", char 3, "Melons" reads Nice&&3;Melons.
                   Assert.Equal({"0", "Nice&&3;Melons"}, {CStr(f.dgText.Rows(0).Cells(0).Value), CStr(f.dgText.Rows(0).Cells(1).Value)})
                   ' Typing in row 1 replaces Two, and typing in row 2, past the last text,
                   ' appends a third text. Either edit marks the map modified.
                   Type(f.dgText, 1, 1, "Deux")
                   Type(f.dgText, 2, 1, "Third&&7;")
                   Assert.Equal({"Nice&&3;Melons", "Deux", "Third&&7;"}, Map(f).fATXT.text)
                   Assert.Equal("Modified", f.lblModified.Text)
                   ' Deleting a grid row deletes its text and shifts the rest down, so Deux
                   ' becomes text 0.
                   f.dgText.Rows.RemoveAt(0)
                   Assert.Equal({"Deux", "Third&&7;"}, Map(f).fATXT.text)
                   ' Emptying Deux keeps it as an empty entry, so the saved file starts with a
                   ' bare NUL. Third&&7; is written as Third followed by byte 7.
                   Type(f.dgText, 0, 1, "")
                   f.btnSave.PerformClick()
                   Assert.Equal("", f.lblModified.Text)
               End Sub)
        Assert.Equal(Text.Encoding.ASCII.GetBytes(vbNullChar & "Third" & ChrW(7) & vbNullChar), File.ReadAllBytes(Path.Combine(maps, "AAZE0005.TXT")))
    End Sub

    <Fact>
    Public Sub BadTextCodesGetTheGoblinsErrorBox()
        Dim maps As String = OneMap()
        Ui.Run(Sub()
                   Dim f As Form1 = Open(maps)
                   f.TabControl1.SelectedTab = f.TabPage_MapText
                   ' Both texts hold codes that the save rejects, one with a letter inside and one
                   ' with 300. Each brings up a box saying the Map Editor goblin found a problem.
                   Type(f.dgText, 0, 1, "A&&3x;B")
                   Type(f.dgText, 1, 1, "&&300;")
                   Ui.Answer("OK", "OK")
                   f.btnSave.PerformClick()
                   Assert.All(Ui.Seen.Skip(2), Sub(s) Assert.Contains("The Map Editor goblin found a problem", s))
                   Assert.Equal(4, Ui.Seen.Count)
               End Sub)
        ' Despite the errors both texts are still saved, written literally with their && codes
        ' rather than converted to bytes.
        Assert.Equal(Text.Encoding.ASCII.GetBytes("A&&3x;B" & vbNullChar & "&&300;" & vbNullChar), File.ReadAllBytes(Path.Combine(maps, "AAZE0005.TXT")))
    End Sub

    <Fact>
    Public Sub TextCodesHelpAndTheHexConverterOpen()
        Ui.Run(Sub()
                   Dim f As Form1 = Open(OneMap())
                   f.TabControl1.SelectedTab = f.TabPage_MapText
                   f.btnTextCodes.PerformClick()
                   Dim codes As frmTextCodes = Global.XeenOutdoorMapEditor.My.MyProject.Forms.frmTextCodes
                   Assert.True(codes.Visible)
                   ' The codes help must list the &&N; form that the text grid uses.
                   Assert.Contains("&&N;", codes.tbText.Text)
                   f.btnHex.PerformClick()
                   Dim hex As frmHexConvert = Global.XeenOutdoorMapEditor.My.MyProject.Forms.frmHexConvert
                   Assert.True(hex.Visible)
                   ' The converter updates each box as the other changes: 255 shows as ff, and 1F
                   ' shows as 31.
                   hex.tbDecimal.Text = "255"
                   Assert.Equal("ff", hex.tbHex.Text)
                   hex.tbHex.Text = "1F"
                   Assert.Equal("31", hex.tbDecimal.Text)
                   ' An oversize decimal is cut back to 9999, whose hex is 270f.
                   hex.tbDecimal.Text = "99999999999999999999"
                   Assert.Equal({"9999", "270f"}, {hex.tbDecimal.Text, hex.tbHex.Text})
               End Sub)
    End Sub

    <Fact>
    Public Sub AddEventOpensTheEditorForTheTileAndTakesItsLines()
        Ui.Run(Sub()
                   Dim f As Form1 = Open(OneMap())
                   f.TabControl1.SelectedTab = f.TabPage_Events
                   ' Tile 2,2 is the only event tile, summarized as x, y, opcode 1 with the name
                   ' Display0x01, and No in the last column.
                   Assert.Equal(1, f.dgEventsSummary.Rows.Count)
                   Assert.Equal({"2", "2", "1", "Display0x01", "No"}, f.dgEventsSummary.Rows(0).Cells.Cast(Of DataGridViewCell).Select(Function(c) CStr(c.Value)))
                   ' The editor opens for the tile clicked afterwards, 40, which is (8,2), and
                   ' starts with one line.
                   f.btnEventAdd.PerformClick()
                   Ui.Answer(New Action(Of Form)(Sub(d)
                                                     Dim ed As frmEventEditor = CType(d, frmEventEditor)
                                                     Assert.Equal(1, ed.dgEvents.Rows.Count)
                                                     Type(ed.dgEvents, 0, 4, "20")
                                                     Type(ed.dgEvents, 0, 5, "1, 2, 3")
                                                     Type(ed.dgEvents, 1, 4, "300")
                                                     Assert.Equal({"8", "2", "0", "1", "255", "[??]"}, {0, 1, 2, 3, 4, 6}.Select(Function(c) CStr(ed.dgEvents.Rows(1).Cells(c).Value)))
                                                     Assert.Equal("GiveExtended", ed.dgEvents.Rows(0).Cells(6).Value)
                                                     ' Double-clicking the header of column 2, with =3 as
                                                     ' the reply, sets the facing of every line to 3.
                                                     ' That is why both added events end with facing 3.
                                                     Ui.Answer("=3")
                                                     Dim header As Rectangle = ed.dgEvents.GetCellDisplayRectangle(2, -1, False)
                                                     Raise(ed.dgEvents, "OnMouseDoubleClick", New MouseEventArgs(MouseButtons.Left, 2, header.X + 5, header.Y + 5, 0))
                                                     ed.dgEvents.CurrentCell = ed.dgEvents.Rows(1).Cells(4)
                                                     Ui.Click(ed, "/\")
                                                     ed.cbAuto.Checked = True
                                                     Ui.Click(ed, "Update/Close")
                                                 End Sub))
                   Mouse(Tile(f, 40), MouseButtons.Left)
                   Dim added As XeenEvent() = Map(f).fEVT.events.Where(Function(ev) ev.x = 8 AndAlso ev.y = 2).ToArray
                   Assert.Equal({255, 20}, added.Select(Function(ev) CInt(ev.opCode)))
                   Assert.Equal({0, 1}, added.Select(Function(ev) CInt(ev.line)))
                   Assert.All(added, Sub(ev) Assert.Equal(3, ev.facing))
                   Assert.Equal(New Byte() {1, 2, 3}, added(1).data)
                   Assert.False(added(0).hasData)
                   ' Tile 2,2 keeps its three events, and the exH entry at 40 becomes 1.
                   Assert.Equal(3, Map(f).fEVT.events.Count(Function(ev) ev.x = 2))
                   Assert.Equal(1, Map(f).fDAT.exH(40))
                   ' The summary gains a row. Row 0 now describes the new tile, with Yes in column
                   ' 4 after cbAuto was checked.
                   Assert.Equal({"8", "2", "255", "Yes"}, {0, 1, 2, 4}.Select(Function(c) CStr(f.dgEventsSummary.Rows(0).Cells(c).Value)))
                   Assert.Equal(2, f.dgEventsSummary.Rows.Count)
                   Assert.Equal("Modified", f.lblModified.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub SummaryDoubleClickEditsClearEventRemovesAndOpCodeSearchFinds()
        Ui.Run(Sub()
                   Dim f As Form1 = Open(OneMap())
                   f.TabControl1.SelectedTab = f.TabPage_Events
                   Ui.Answer(New Action(Of Form)(Sub(d)
                                                     Dim ed As frmEventEditor = CType(d, frmEventEditor)
                                                     ' Double-clicking summary row 0 opens tile 2,2,
                                                     ' whose lines hold opcodes 1, 9 and 18, the second
                                                     ' line with data 44, 1, 4.
                                                     Assert.Equal({"1", "9", "18"}, ed.dgEvents.Rows.Cast(Of DataGridViewRow).Take(3).Select(Function(r) CStr(r.Cells(4).Value)))
                                                     Assert.Equal("44, 1, 4", ed.dgEvents.Rows(1).Cells(5).Value)
                                                     ed.dgEvents.CurrentCell = ed.dgEvents.Rows(0).Cells(4)
                                                     Ui.Click(ed, "\/")
                                                     Ui.Click(ed, "Update/Close")
                                                 End Sub))
                   Raise(f.dgEventsSummary, "OnCellDoubleClick", New DataGridViewCellEventArgs(0, 0))
                   Assert.Equal({9, 1, 18}, Map(f).fEVT.events.Select(Function(ev) CInt(ev.opCode)))
                   Assert.Equal({0, 1, 2}, Map(f).fEVT.events.Select(Function(ev) CInt(ev.line)))
                   Assert.Equal(New Byte() {44, 1, 4}, Map(f).fEVT.events(0).data)

                   Ui.Answer("=9", "OK")
                   ' Searching for opcode 9 reports each map and tile that uses it, here only map
                   ' 5 at 2,2.
                   f.btnOpCodeSearch.PerformClick()
                   Assert.Equal("OpCode 9: Map 5 2,2" & vbNewLine, Ui.Seen.Last)

                   ' Clearing tile 34, the only tile with events, is refused. All three events
                   ' stay, and strWarningMessage explains why.
                   f.btnEventClear.PerformClick()
                   Mouse(Tile(f, 34), MouseButtons.Left)
                   Assert.Equal(3, Map(f).fEVT.events.Length)
                   Assert.StartsWith("I apologize, but I can't remove the only event.", f.strWarningMessage)

                   ' Once tile 0 has its own event with opcode 5, clearing 34 removes all its
                   ' lines, its hasEvent flag and its summary row.
                   f.btnEventAdd.PerformClick()
                   Ui.Answer(New Action(Of Form)(Sub(d)
                                                     Type(CType(d, frmEventEditor).dgEvents, 0, 4, "5")
                                                     Ui.Click(d, "Update/Close")
                                                 End Sub))
                   Mouse(Tile(f, 0), MouseButtons.Left)
                   f.btnEventClear.PerformClick()
                   Mouse(Tile(f, 34), MouseButtons.Left)
                   Assert.Equal({5}, Map(f).fEVT.events.Select(Function(ev) CInt(ev.opCode)))
                   Assert.False(Map(f).fDAT.hasEvent(34))
                   Assert.Equal(1, f.dgEventsSummary.Rows.Count)
               End Sub)
    End Sub

    <Fact>
    Public Sub ANewLineTakesTheFacingOfItsTilesFirstLine()
        Dim maps As String = OneMap()
        ' Two tiles get one line each, 2,2 and 5,5, and the assertion below shows that 5,5's line
        ' has facing 2.
        File.WriteAllBytes(Path.Combine(maps, "MAZE0005.EVT"), {5, 2, 2, 4, 0, 18, 5, 5, 5, 2, 0, 18})
        Ui.Run(Sub()
                   Dim f As Form1 = Open(maps)
                   f.TabControl1.SelectedTab = f.TabPage_Events
                   Ui.Answer(New Action(Of Form)(Sub(d)
                                                     Type(CType(d, frmEventEditor).dgEvents, 1, 4, "7")
                                                     Ui.Click(d, "Update/Close")
                                                 End Sub))
                   ' Row 1 of the summary is tile 5,5. Typing opcode 7 in the editor's second row
                   ' adds a line, which must take facing 2 from that tile's first line.
                   Raise(f.dgEventsSummary, "OnCellDoubleClick", New DataGridViewCellEventArgs(0, 1))
                   Assert.Equal({2, 2}, Map(f).fEVT.events.Where(Function(ev) ev.x = 5).Select(Function(ev) CInt(ev.facing)))
               End Sub)
    End Sub

    <Fact>
    Public Sub TypingAMapNameChangesItAndSaveWritesIt()
        Dim maps As String = OneMap()
        ' DARK0005.TXT holding a single NUL is the empty-name case.
        File.WriteAllBytes(Path.Combine(maps, "DARK0005.TXT"), {0})
        Ui.Run(Sub()
                   Dim f As Form1 = Open(maps)
                   ' A map whose name is empty opens and saves with its name still empty.
                   Assert.Equal("", f.tbMapName.Text)
                   f.TabControl1.SelectedTab = f.TabPage_MapText
                   Type(f.dgText, 0, 1, "Hi")
                   ' Saving after a text edit still writes DARK0005.TXT as one NUL.
                   f.btnSave.PerformClick()
                   Assert.Equal(New Byte() {0}, File.ReadAllBytes(Path.Combine(maps, "DARK0005.TXT")))
                   ' Typing the name updates fTXT.mapName at once and marks the map modified. Save
                   ' then writes the name followed by a NUL.
                   f.tbMapName.Text = "Renamed"
                   Assert.Equal("Renamed", Map(f).fTXT.mapName)
                   Assert.Equal("Modified", f.lblModified.Text)
                   f.btnSave.PerformClick()
               End Sub)
        Assert.Equal(Text.Encoding.ASCII.GetBytes("Renamed" & vbNullChar), File.ReadAllBytes(Path.Combine(maps, "DARK0005.TXT")))
    End Sub
End Class
