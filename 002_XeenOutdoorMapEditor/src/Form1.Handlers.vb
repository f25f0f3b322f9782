' Edits one outdoor map of the loaded game data, xeenData(currentMap), through a 16 by 16 grid of
' tile labels whose index, the box number, is y * 16 + x. Palette buttons set selectedCategory and
' selectedValue as the current brush, with 255 meaning removal. The add and remove routines then
' change the monster, object and event arrays together with the per-tile hasMonster, hasObject,
' hasEvent and hasNoSleep flags that highlightTiles colours. Changes to ground and terrain lookup
' slots redraw all 256 tiles, and edits call Changed so that FormClosing can warn about unsaved
' maps.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    'details for the map-time buttons

    'stores graphic lookup for light images
    Friend MOBValue As Byte
    ''' <summary>
    ''' Supplies display names and mini-map values per lookup value, with the C tables used on
    ''' Clouds and the D tables on Darkside, chosen by isClouds.
    ''' </summary>
    Friend MOBNames As XeenMOBNames
    Friend evtOpCodeLookup() As XeenOpCode
    Friend aryMonImgXRef() As Integer
    'Handles MOB selection dialog
    Friend evtBoxNumber As Byte
    ''' <summary>
    ''' Current brush category, one of the Consts category values; category 0 shows "[none]" and
    ''' forces selectedValue to 0.
    ''' </summary>
    Dim selectedCategory As Integer
    ''' <summary>
    ''' For monsters and objects this is a palette slot 0..15 and for the flag categories 0 means
    ''' add; in every category 255 means remove.
    ''' </summary>
    Dim selectedValue As Integer
    'holds the current editing category and value displayed on the right side of the screen

    'true if isClouds, false = Darkside

    Friend strWarningMessage As String
    'a string that gets passed to the warning message

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Appends a monster from palette slot monsterNumber to a tile. Slot 255 is the clear-monster
    ''' brush and goes to RemoveMonster, while a slot whose lookup holds 255 is empty and is refused
    ''' with a warning.
    ''' </summary>
    Private Sub AddMonster(ByVal boxNumber As Byte, ByVal monsterNumber As Byte)
        If monsterNumber = 255 Then
            RemoveMonster(boxNumber)
            Exit Sub
        End If
        If xeenData(currentMap).fMOB.monsters.lookup(monsterNumber) = 255 Then
            WarningBox("It isn't possible to 'Add (none) Monsters.' " & _
                     "Please don't do that as it confuses the AddMonster function." & vbNewLine & _
                      "If you need to remove a monster from the map, just use the 'Clear Monster' button.")
            Exit Sub

        End If

        Dim xCoord As Byte
        Dim yCoord As Byte
        ' Example: box 37 gives 37 / 16 = 2.3125, floored to y = 2, and x = 37 - 2 * 16 = 5.
        yCoord = Math.Floor(boxNumber / 16)
        xCoord = boxNumber - (yCoord * 16)

        'nest counter
        Dim x As Integer
        Dim nestCount As Integer = 0
        For x = 0 To xeenData(currentMap).fMOB.monsters.items.Length - 1
            If xeenData(currentMap).fMOB.monsters.items(x).x = xCoord And _
            xeenData(currentMap).fMOB.monsters.items(x).y = yCoord Then
                nestCount += 1
            End If
        Next
        ' nestCount is the number of monsters already on this tile, so up to three may share it
        ' and any further add is dropped without a message.
        If nestCount > 2 Then Exit Sub

        Dim xLen As Integer = xeenData(currentMap).fMOB.monsters.items.Length
        ' ReDim Preserve grows the array by one element, so index xLen is the new last entry.
        ReDim Preserve xeenData(currentMap).fMOB.monsters.items(xLen)

        With xeenData(currentMap).fMOB.monsters.items(xLen)
            .x = xCoord
            .y = yCoord
            ' New monsters always start facing 0; only objects take a facing from the caller.
            .facing = 0
            .id = monsterNumber
        End With
        ' hasMonster is the per-tile flag that highlightMonsters and RemoveMonster test, kept in
        ' step with the monsters array here.
        xeenData(currentMap).fDAT.hasMonster(boxNumber) = True
        If cbShowMonsters.Checked Then highlightTiles()

        'fix datagrid
        Dim dgRow As Integer
        ' The row count taken before Rows.Add is the index of the row Add creates; the grid gets
        ' one appended row instead of a full redraw.
        dgRow = dgMonsters.Rows.Count
        dgMonsters.Rows.Add()
        dgMonsters.Rows(dgRow).Cells(0).Value = xCoord
        dgMonsters.Rows(dgRow).Cells(1).Value = yCoord
        ' The cell shows the name for the slot's lookup value followed by that value, for example
        ' "Name (12)".
        If isClouds Then
            dgMonsters.Rows(dgRow).Cells(2).Value = MOBNames.monNameC(xeenData(currentMap).fMOB.monsters.lookup(monsterNumber)) & _
                " (" & CStr(xeenData(currentMap).fMOB.monsters.lookup(monsterNumber)) & ")"
        Else
            dgMonsters.Rows(dgRow).Cells(2).Value = MOBNames.monNameD(xeenData(currentMap).fMOB.monsters.lookup(monsterNumber)) & _
            " (" & CStr(xeenData(currentMap).fMOB.monsters.lookup(monsterNumber)) & ")"
        End If
    End Sub

    ''' <summary>
    ''' Returns a new array one shorter than ary with the element at index left out and the order
    ''' kept; a one-element input gives a zero-length array (upper bound -1). ary itself is not
    ''' changed, so callers assign the result back.
    ''' </summary>
    Private Function RemoveAt(ByVal ary As XeenObject(), _
                    ByVal index As UInt16) As XeenObject()

        Dim result(ary.Length - 2) As XeenObject
        Dim newIndex As UInt16 = 0
        Dim oldIndex As UInt16
        For oldIndex = 0 To ary.Length - 1
            ' Skipping the removed position without advancing newIndex closes the gap.
            If oldIndex = index Then Continue For
            result(newIndex) = ary(oldIndex)
            newIndex = newIndex + 1
        Next
        Return result
    End Function


    ''' <summary>
    ''' Removes every object on the tile, not only the first match, then clears hasObject and
    ''' redraws the object list.
    ''' </summary>
    Private Sub RemoveObject(ByVal BoxNumber As Byte)
        Dim xCoord As Byte
        Dim yCoord As Byte
        yCoord = Math.Floor(BoxNumber / 16)
        xCoord = BoxNumber - (yCoord * 16)
        Dim arrayPos As UInt16 = 0

        ' A tile without the hasObject flag returns before the array is scanned.
        If xeenData(currentMap).fDAT.hasObject(BoxNumber) = False Then Exit Sub
        While arrayPos < xeenData(currentMap).fMOB.objects.items.Length
            If xCoord = xeenData(currentMap).fMOB.objects.items(arrayPos).x And _
               yCoord = xeenData(currentMap).fMOB.objects.items(arrayPos).y Then
                ' After a removal the next element has moved into arrayPos, so the index stays
                ' put; advancing here would skip an adjacent match.
                xeenData(currentMap).fMOB.objects.items = RemoveAt(xeenData(currentMap).fMOB.objects.items, arrayPos)
            Else
                arrayPos = arrayPos + 1
            End If
        End While
        xeenData(currentMap).fDAT.hasObject(BoxNumber) = False

        DrawObjects(currentMap)

        If cbShowObjects.Checked Then highlightTiles()
    End Sub

    ''' <summary>
    ''' Works like RemoveObject on the monsters array, so all monsters on the tile go, including the
    ''' up to three that AddMonster allows.
    ''' </summary>
    Private Sub RemoveMonster(ByVal BoxNumber As Byte)
        Dim xCoord As Byte
        Dim yCoord As Byte
        yCoord = Math.Floor(BoxNumber / 16)
        xCoord = BoxNumber - (yCoord * 16)
        Dim arrayPos As UInt16 = 0
        If xeenData(currentMap).fDAT.hasMonster(BoxNumber) = False Then Exit Sub
        While arrayPos < xeenData(currentMap).fMOB.monsters.items.Length
            If xCoord = xeenData(currentMap).fMOB.monsters.items(arrayPos).x And _
               yCoord = xeenData(currentMap).fMOB.monsters.items(arrayPos).y Then
                xeenData(currentMap).fMOB.monsters.items = RemoveAt(xeenData(currentMap).fMOB.monsters.items, arrayPos)
            Else
                arrayPos = arrayPos + 1
            End If
        End While
        xeenData(currentMap).fDAT.hasMonster(BoxNumber) = False
        ' DrawMonsters rebuilds the monster list from the shortened array, whereas AddMonster only
        ' appends one row.
        DrawMonsters(currentMap)

        If cbShowMonsters.Checked Then highlightTiles()
    End Sub

    ''' <summary>
    ''' Places an object from palette slot objectNumber on a tile with the given facing; 255 and
    ''' empty slots are handled as in AddMonster, but only one object per tile is allowed.
    ''' </summary>
    Private Sub AddObject(ByVal boxNumber As Byte, ByVal objectNumber As Byte, ByVal facingByte As Byte)
        If objectNumber = 255 Then
            RemoveObject(boxNumber)
            Exit Sub
        End If
        If xeenData(currentMap).fMOB.objects.lookup(objectNumber) = 255 Then
            WarningBox("It isn't possible to 'Add (none) Objects.' " & _
                       "Please don't do this as it confuzzels the AddObject function." & vbNewLine & _
                       "If you need to remove an object from the map, just use the 'Clear Object' button.")
            Exit Sub
        End If

        Dim xCoord As Byte
        Dim yCoord As Byte
        yCoord = Math.Floor(boxNumber / 16)
        xCoord = boxNumber - (yCoord * 16)

        'make sure not to add dupe MOBs to the same space
        Dim x As Integer
        For x = 0 To xeenData(currentMap).fMOB.objects.items.Length - 1
            If xeenData(currentMap).fMOB.objects.items(x).x = xCoord And _
               xeenData(currentMap).fMOB.objects.items(x).y = yCoord Then
                ' An object already at this x,y ends the call with no change.
                Exit Sub
            End If
        Next

        Dim xLen As Integer = xeenData(currentMap).fMOB.objects.items.Length
        ReDim Preserve xeenData(currentMap).fMOB.objects.items(xLen)

        With xeenData(currentMap).fMOB.objects.items(xLen)
            .x = xCoord
            .y = yCoord
            .facing = facingByte
            .id = objectNumber
        End With

        xeenData(currentMap).fDAT.hasObject(boxNumber) = True

        If cbShowObjects.Checked Then highlightTiles()

        'MM
        If chkAutoObjMM.Checked Then
            If isClouds Then
                ' With the auto mini-map box ticked, the tile's mini-map byte high is set from the
                ' object's lookup value through objLookC or objLookD.
                xeenData(currentMap).fDAT.high(boxNumber) = MOBNames.objLookC(xeenData(currentMap).fMOB.objects.lookup(objectNumber))
            Else
                xeenData(currentMap).fDAT.high(boxNumber) = MOBNames.objLookD(xeenData(currentMap).fMOB.objects.lookup(objectNumber))
            End If
        End If

        'fix datagrid
        Dim dgRow As Integer
        dgRow = dgObjects.Rows.Count
        dgObjects.Rows.Add()
        dgObjects.Rows(dgRow).Cells(0).Value = xCoord
        dgObjects.Rows(dgRow).Cells(1).Value = yCoord
        ' directionLookup turns the facing byte into the text shown in the direction column.
        dgObjects.Rows(dgRow).Cells(2).Value = directionLookup(facingByte)
        If isClouds Then
            dgObjects.Rows(dgRow).Cells(3).Value = MOBNames.objNameC(xeenData(currentMap).fMOB.objects.lookup(objectNumber)) & _
                " (" & CStr(xeenData(currentMap).fMOB.objects.lookup(objectNumber)) & ")"
        Else
            dgObjects.Rows(dgRow).Cells(3).Value = MOBNames.objNameD(xeenData(currentMap).fMOB.objects.lookup(objectNumber)) & _
            " (" & CStr(xeenData(currentMap).fMOB.objects.lookup(objectNumber)) & ")"
        End If
    End Sub

    ''' <summary>
    ''' Lists the tile's coordinates, ground, terrain and mini-map bytes and both extension flag
    ''' bytes as bit strings, with the tile painted red while the box is open.
    ''' </summary>
    Private Sub DisplayMapInfo(ByVal pos As Byte)
        Dim info As String = ""
        Dim oldColor As Color
        Dim xCoord As Byte
        Dim yCoord As Byte
        yCoord = Math.Floor(pos / 16)
        xCoord = pos - (yCoord * 16)

        info &= CStr(xCoord) & "," & CStr(yCoord) & vbNewLine
        info &= "LL (ground): " & CStr(xeenData(currentMap).fDAT.LL(pos)) & vbNewLine
        info &= "LH (terrain): " & CStr(xeenData(currentMap).fDAT.LH(pos)) & vbNewLine
        info &= "_H (mini-map): " & CStr(xeenData(currentMap).fDAT.high(pos)) & vbNewLine & vbNewLine
        info &= "Ext (tile flags):" & vbNewLine
        info &= "H: " & BitString(xeenData(currentMap).fDAT.exH(pos), True) & vbNewLine
        info &= "L: " & BitString(xeenData(currentMap).fDAT.exL(pos), True) & vbNewLine

        oldColor = mapLabel(pos).BackColor
        ' MessageBox.Show blocks until OK, so the saved colour, which may be a highlight, is put
        ' back only after the box closes.
        mapLabel(pos).BackColor = Color.Red
        MessageBox.Show(info, "Inspector", MessageBoxButtons.OK)
        mapLabel(pos).BackColor = oldColor
    End Sub

    ''' <summary>
    ''' Copies the texts from dgText into the map's text array, then clears the grid and refills it
    ''' from that array.
    ''' </summary>
    Private Sub TextModified()
        ' The guard is needed because clearing and refilling the grid below raise its change
        ' events, which would call this method again. Mono also raises RowsRemoved while the
        ' grid's window is made and while it is disposed; only a created grid holds user edits.
        If runningUpdate = True Or Not dgText.Created Then Exit Sub
        ' Mono raises CellValueChanged while it still commits the edit, when a row being added
        ' reads empty and the grid must not be rebuilt: the texts are taken once it is done.
        If dgText.IsCurrentCellInEditMode Then
            BeginInvoke(New MethodInvoker(AddressOf TextModified))
            Exit Sub
        End If
        runningUpdate = True

        ' RowCount includes the trailing empty row for new entries, so there are rowCount - 1
        ' texts: 4 rows give indices 0..2.
        Dim rowCount As Integer = dgText.RowCount
        If rowCount < 2 Then
            ' When only the new-entry row is left the map still keeps one entry, so the text array
            ' is never empty.
            ReDim Preserve xeenData(currentMap).fATXT.text(0)
            xeenData(currentMap).fATXT.text(0) = "Default Text"
        Else
            Dim x As Integer
            ReDim Preserve xeenData(currentMap).fATXT.text(rowCount - 2)
            For x = 0 To rowCount - 2
                ' CStr turns an empty cell into an empty string, so a blank row is stored as an
                ' empty text.
                xeenData(currentMap).fATXT.text(x) = CStr(dgText.Rows(x).Cells(1).Value)
            Next
        End If

        Changed() 'alert that Data has been changed
        dgText.Rows.Clear() 'wipe Data grid to prevent bizarre ghost entries
        DrawText(currentMap) 'redraw Data grid

        ' runningUpdate is reset only here, so the change events raised by Clear and DrawText
        ' above return early.
        runningUpdate = False
    End Sub

    ''' <summary>
    ''' The menu is shared by the ground slot buttons, so SourceControl names the button whose
    ''' numeric suffix is the lookup slot; the item's numeric suffix minus 1 is the ground value,
    ''' e.g. ToolStripMenuItem5 gives 4.
    ''' </summary>
    Private Sub contextLL_ItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) _
    Handles contextLL.ItemClicked
        Dim mapPos As UInt16
        ' Convert.ToByte throws if the name holds anything but a number after the prefix is
        ' removed.
        Dim valuePos As Byte = Convert.ToByte(contextLL.SourceControl.Name.Replace("btnLL", ""))
        'the byte value for the array, matching the name of the button pressed

        Dim replacementLL As Byte = Convert.ToByte(Convert.ToUInt16(e.ClickedItem.Name.Replace("ToolStripMenuItem", "")) - 1)
        'for LL, removes characters up to the number (subtracted one)

        If isClouds = True And (replacementLL = 11 Or replacementLL = 12) Then Exit Sub
        'Encompasses both Clouds and Darkside invalid LL ground tiles

        xeenData(currentMap).fDAT.LLLookup(valuePos) = replacementLL
        btnLL(valuePos).Image = picsLL(xeenData(currentMap).fDAT.LLLookup(valuePos))
        ' mapPos is UInt16 because a Byte loop to 255 would overflow on its last increment. Every
        ' tile is redrawn because any tile using this lookup slot now shows a different image.
        For mapPos = 0 To 255
            OverlayImage(currentMap, mapPos)
        Next

        ' With every tile overlay rebuilt, DrawMap repaints the grid and Changed marks the map as
        ' modified.
        DrawMap(currentMap, True)
        Changed()
    End Sub
    ''' <summary>
    ''' Terrain menu with the same scheme as contextLL, but its item numbers start at 17, so
    ''' ToolStripMenuItem20 stores terrain value 3; no value is refused here.
    ''' </summary>
    Private Sub contextLH_ItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) _
    Handles contextLH.ItemClicked
        Dim mapPos As UInt16
        Dim valuePos As Byte = Convert.ToByte(contextLH.SourceControl.Name.Replace("btnLH", ""))

        xeenData(currentMap).fDAT.LHLookup(valuePos) = Convert.ToByte(Convert.ToInt16(e.ClickedItem.Name.Replace("ToolStripMenuItem", "")) - 17)
        btnLH(valuePos).Image = picsLH(xeenData(currentMap).fDAT.LHLookup(valuePos))
        ' Same full 256-tile redraw as for ground slots; the UInt16 counter lets the loop end at
        ' 255.
        For mapPos = 0 To 255
            OverlayImage(currentMap, mapPos)
        Next

        DrawMap(currentMap, True)
        Changed()
    End Sub
    ''' <summary>
    ''' Second terrain menu whose item numbers start at 33, e.g. ToolStripMenuItem37 gives 4; on
    ''' Clouds the values 4, 6 and 12 are refused with no change.
    ''' </summary>
    Private Sub contextLHc_ItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) _
    Handles contextLHc.ItemClicked
        Dim mapPos As UInt16
        Dim valuePos As Byte = Convert.ToByte(contextLHc.SourceControl.Name.Replace("btnLH", ""))
        Dim replacementLH As Byte = Convert.ToByte(Convert.ToInt16(e.ClickedItem.Name.Replace("ToolStripMenuItem", "")) - 33)

        If isClouds = True And (replacementLH = 4 Or replacementLH = 6 Or replacementLH = 12) Then Exit Sub

        xeenData(currentMap).fDAT.LHLookup(valuePos) = replacementLH
        btnLH(valuePos).Image = picsLH(xeenData(currentMap).fDAT.LHLookup(valuePos))
        For mapPos = 0 To 255
            OverlayImage(currentMap, mapPos)
        Next

        DrawMap(currentMap, True)
        Changed()
    End Sub

    'UI 
    Private Sub ErrBox(ByVal msg As String)
        MessageBox.Show(msg, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Sub


    ''' <summary>
    ''' Called with no argument it disables every listed control, and LockForm(True) enables them;
    ''' the map name box is only touched on Darkside, so on Clouds it keeps its state.
    ''' </summary>
    Private Sub LockForm(Optional ByVal unlock As Boolean = False)
        pnlMapArea.Enabled = unlock
        grpTerrain.Enabled = unlock
        btnNext.Enabled = unlock
        btnPrevMap.Enabled = unlock
        btnSave.Enabled = unlock
        TabControl1.Enabled = unlock
        If isClouds = False Then tbMapName.Enabled = unlock
        grpShow.Enabled = unlock
    End Sub
    ''' <summary>
    ''' Shows the brush in lblCategory and lblValue. For monsters and objects, slots 0..15 take the
    ''' palette button text, e.g. "Name (3)", 255 reads as a removal, and any other value shows an
    ''' error label.
    ''' </summary>
    Private Sub UpdateSelectedCategory()
        lblCategory.Text = categoryLookup(selectedCategory)
        If selectedCategory = 0 Then
            selectedValue = 0
            lblValue.Text = "[none]"
        Else
            lblValue.Text = CStr(selectedValue)
        End If

        Select Case selectedCategory
            Case Consts.category4Monster
                If selectedValue < 16 Then
                    lblValue.Text = btnMonsters(selectedValue).Text & " (" & CStr(selectedValue) & ")"
                ElseIf selectedValue = 255 Then
                    lblValue.Text = "Remove Monster"
                Else
                    lblValue.Text = "?? Error ??"
                End If
            Case Consts.category5Object
                If selectedValue < 16 Then
                    lblValue.Text = btnObjects(selectedValue).Text & " (" & CStr(selectedValue) & ")"
                ElseIf selectedValue = 255 Then
                    lblValue.Text = "Remove Object"
                Else
                    lblValue.Text = "?? Error ??"
                End If
            Case Consts.category6NoSleep
                ' For the flag categories only 0 and 255 get a label; another value keeps the
                ' number set above.
                If selectedValue = 0 Then lblValue.Text = "Add Sleep Restriction"
                If selectedValue = 255 Then lblValue.Text = "Remove Sleep Restriction"
            Case Consts.category7Event
                If selectedValue = 0 Then lblValue.Text = "Add Event"
                If selectedValue = 255 Then lblValue.Text = "Remove Event"
            Case Consts.category8AutoEvent
                If selectedValue = 0 Then lblValue.Text = "Add Auto Event"
                If selectedValue = 255 Then lblValue.Text = "Remove Auto Event"
        End Select
    End Sub

    ''' <summary>
    ''' Resets every tile to the form colour, then paints layers in the order events, objects,
    ''' monsters, no-sleep, so on a tile with several flags the last enabled layer wins.
    ''' </summary>
    Private Sub highlightTiles()
        highlightRemove()
        If cbShowEvents.Checked Then highlightEvents()
        If cbShowObjects.Checked Then highlightObjects()
        If cbShowMonsters.Checked Then highlightMonsters()
        If cbShowSleep.Checked Then highlightSleep()

    End Sub

    Private Sub highlightRemove()
        Dim x As Integer
        For x = 0 To 255
            ' The form's own BackColor is the unhighlighted state of a tile.
            mapLabel(x).BackColor = BackColor
        Next
    End Sub
    Private Sub highlightObjects()
        Dim x As Integer
        For x = 0 To 255
            If xeenData(currentMap).fDAT.hasObject(x) Then
                mapLabel(x).BackColor = Color.Fuchsia
            End If
        Next
    End Sub
    Private Sub highlightMonsters()
        Dim x As Integer
        For x = 0 To 255
            If xeenData(currentMap).fDAT.hasMonster(x) Then
                mapLabel(x).BackColor = Color.Red
            End If
        Next
    End Sub


    Private Sub highlightEvents()
        Dim x As Integer
        For x = 0 To 255
            If xeenData(currentMap).fDAT.hasEvent(x) Then
                mapLabel(x).BackColor = Color.DarkTurquoise
            End If
        Next
    End Sub

    Private Sub highlightSleep()
        Dim x As Integer
        For x = 0 To 255
            If xeenData(currentMap).fDAT.hasNoSleep(x) Then
                mapLabel(x).BackColor = Color.DeepPink
            End If
        Next
    End Sub

    '**************************************************
    ' Form Event Subs
    '**************************************************

    '================================================
    ' EVENTS: Main Window
    '================================================

    Private Sub btnConnect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConnect.Click
        ' When no map was loaded, ReadFiles leaves currentMap at -1 and drawing is skipped.
        ReadFiles()
        If currentMap = -1 Then Exit Sub
        DrawMap(currentMap, False)
    End Sub
    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged
        If runningUpdate = True Then Exit Sub
    End Sub

    Private Sub dgEvents_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgEvents.CellClick
        ' The edit column is found by its header text, ignoring case; e.ColumnIndex is -1 on the
        ' row header, which the first test excludes.
        If e.ColumnIndex >= 0 AndAlso dgEvents.Columns(e.ColumnIndex).HeaderText.ToLower = "edit" Then
            MessageBox.Show("Edit Button!")
        End If
    End Sub
    ''' <summary>
    ''' Shared by the monster and object palette buttons, told apart by the btnMon or btnObj name
    ''' prefix, whose number is the palette slot.
    ''' </summary>
    Private Sub Click_MOB(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Dim tmpBtn As Button = sender
        Dim lookupValue As Byte
        Dim MOBbyte As Byte
        Dim isMonster As Boolean = True
        If tmpBtn.Name.StartsWith("btnMon") Then
            MOBbyte = Convert.ToByte(tmpBtn.Name.Replace("btnMon", ""))
            lookupValue = xeenData(currentMap).fMOB.monsters.lookup(MOBbyte)
        Else
            MOBbyte = Convert.ToByte(tmpBtn.Name.Replace("btnObj", ""))
            lookupValue = xeenData(currentMap).fMOB.objects.lookup(MOBbyte)
            isMonster = False
        End If

        ' A right click opens the chooser to change which lookup value the slot holds; MOBValue
        ' carries the current value into the dialog and the chosen one back, and is written to the
        ' slot only on OK.
        If e.Button = Windows.Forms.MouseButtons.Right Then
            'change template
            If isMonster Then
                MOBValue = xeenData(currentMap).fMOB.monsters.lookup(MOBbyte)
                If MonsterChooser.ShowDialog = DialogResult.OK Then
                    xeenData(currentMap).fMOB.monsters.lookup(MOBbyte) = MOBValue
                    DrawMonsters(currentMap)
                Else
                    Exit Sub
                End If

            Else
                MOBValue = xeenData(currentMap).fMOB.objects.lookup(MOBbyte)
                If ObjectChooser.ShowDialog = DialogResult.OK Then
                    xeenData(currentMap).fMOB.objects.lookup(MOBbyte) = MOBValue
                    DrawObjects(currentMap)
                Else
                    Exit Sub
                End If
            End If
            ' The brush label is refreshed because the changed slot may be the current brush.
            Changed()
            UpdateSelectedCategory()
        Else

            'update lookup button only if the MOB is actually valid monster/object
            If lookupValue = 255 Then Exit Sub
            If isMonster = True Then
                selectedCategory = Consts.category4Monster
            Else
                selectedCategory = Consts.category5Object
            End If
            ' A left click makes the slot the brush; selectedValue holds the slot number, not its
            ' lookup value.
            selectedValue = MOBbyte
            UpdateSelectedCategory()
        End If
    End Sub

    Private Sub cbTemplate_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cbTemplate.MouseClick


    End Sub

    Private Sub btnRebuildMM_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRebuildMM.Click
        If MessageBox.Show("Rebuild MiniMap?", "Rebuild MiniMap?", MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> Windows.Forms.DialogResult.Yes Then
            Exit Sub
        End If
        ' RebuildMM runs only after the user answers Yes.
        RebuildMM()
    End Sub

    '================================================
    ' EVENTS: Warning Box
    '================================================

    Private Sub WarningBox(ByVal msg As String)
        ' The text goes to the form through strWarningMessage before WarningUpdate is called; Show
        ' is modeless, so the caller carries on at once.
        strWarningMessage = msg
        frmWarningBox.Show()
        frmWarningBox.WarningUpdate()
        frmWarningBox.BringToFront()
    End Sub

    '================================================
    '   EVENTS: Monster Clear All
    '================================================
    Private Sub btnClearMonster_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClearMonster.Click
        ' Only sets the brush to monster value 255, which AddMonster treats as removal.
        selectedCategory = Consts.category4Monster
        selectedValue = 255
        UpdateSelectedCategory()
    End Sub

    '================================================
    ' EVENTS: Object Clear All
    '================================================

    Private Sub btnClearObject_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClearObject.Click
        ' Only sets the brush to object value 255, which AddObject treats as removal.
        selectedCategory = Consts.category5Object
        selectedValue = 255
        UpdateSelectedCategory()
    End Sub


    '================================================
    ' EVENTS: Auto Sleep Rebuild
    '================================================

    Private Sub btnAutoSleep_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAutoSleep.Click
        ' Recomputes the no-sleep flag of all 256 tiles from their ground and terrain lookup
        ' values, after a confirmation.
        If MessageBox.Show("Automagic (ReBuild) the Sleep Restriction flags?" & vbNewLine & vbNewLine & _
                           "(this will add 'no sleep' flags to common tiles " & _
                           "[water, desert, lava, etc.] and remove from others " & _
                           "[grass, dirt, etc.])", "Automagic?", _
                   MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> Windows.Forms.DialogResult.Yes Then
            Exit Sub
        End If
        Dim xLH, xLL As Byte
        Dim mapPos As UInt16
        For mapPos = 0 To 255 'y * 16 + x
            ' In exH the no-sleep flag has weight 4: it is subtracted when set and added back
            ' below, so the bit is never added twice.
            If BitLookup(xeenData(currentMap).fDAT.exH(mapPos), 2) = True Then
                xeenData(currentMap).fDAT.exH(mapPos) -= 4
            End If
            xeenData(currentMap).fDAT.hasNoSleep(mapPos) = False
            ' LL and LH hold slot indices; the lookup tables give the ground and terrain values
            ' that are tested.
            xLL = xeenData(currentMap).fDAT.LLLookup(xeenData(currentMap).fDAT.LL(mapPos))
            xLH = xeenData(currentMap).fDAT.LHLookup(xeenData(currentMap).fDAT.LH(mapPos))
            ' And binds tighter than Or, so the last term is ground 6 on any terrain but 11;
            ' ground 0, 3, 5, 8 and 14 always get the flag, while ground 6 with terrain 11 goes on
            ' to the terrain tests.
            If xLL = 0 Or _
                  xLL = 3 Or _
                  xLL = 5 Or _
                  xLL = 8 Or _
                  xLL = 14 Or _
                  xLL = 6 And xLH <> 11 Then
                xeenData(currentMap).fDAT.exH(mapPos) += 4
                xeenData(currentMap).fDAT.hasNoSleep(mapPos) = True

            ElseIf isClouds = True Then
                ' On Clouds terrain 1, 3, 7, 9 or 10 sets the flag; Darkside also flags 5, 6 and
                ' 12.
                If xLH = 1 Or _
                    xLH = 3 Or _
                    xLH = 7 Or _
                    xLH = 9 Or _
                    xLH = 10 Then

                    xeenData(currentMap).fDAT.exH(mapPos) += 4
                    xeenData(currentMap).fDAT.hasNoSleep(mapPos) = True
                End If
            Else
                If xLH = 1 Or _
                    xLH = 3 Or _
                    xLH = 5 Or _
                    xLH = 6 Or _
                    xLH = 7 Or _
                    xLH = 9 Or _
                    xLH = 10 Or _
                    xLH = 12 Then
                    xeenData(currentMap).fDAT.exH(mapPos) = xeenData(currentMap).fDAT.exH(mapPos) + 4
                    xeenData(currentMap).fDAT.hasNoSleep(mapPos) = True
                End If
            End If

            '| 0,  3,  5,  8, 14 | 6
            '|, 1, 11
        Next
        ' Changed marks the map modified even if no flag ended up different.
        Changed()
        If cbShowSleep.Checked Then highlightTiles()

    End Sub

    ''' <summary>
    ''' Shared by both sleep buttons: btnNoSleepFlag sets the add brush 0, any other sender the
    ''' remove brush 255.
    ''' </summary>
    Private Sub btnNoSleep(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim tmpButton As Button = sender
        selectedCategory = Consts.category6NoSleep
        If tmpButton.Name = "btnNoSleepFlag" Then
            selectedValue = 0
        Else
            selectedValue = 255
        End If
        UpdateSelectedCategory()
    End Sub

    '================================================
    ' EVENTS: Events (rargh!)
    '================================================
    Private Sub btnAutoEventClick(ByVal sender As Object, ByVal e As System.EventArgs)
        ' btnAutoEventRemove selects removal (255); any other sender selects add (0).
        Dim tmpButton As Button = sender
        selectedCategory = Consts.category8AutoEvent
        selectedValue = 0
        If tmpButton.Name = "btnAutoEventRemove" Then selectedValue = 255
        UpdateSelectedCategory()
    End Sub


    Private Sub btnEvents_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ' btnEventClear selects removal (255); any other sender selects add (0).
        Dim tmpButton As Button = sender
        selectedCategory = Consts.category7Event
        selectedValue = 0
        If tmpButton.Name = "btnEventClear" Then selectedValue = 255
        UpdateSelectedCategory()

    End Sub
    '================================================
    '================================================
    Private Sub btnTextCodes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTextCodes.Click
        frmTextCodes.Show()
        frmTextCodes.BringToFront()
    End Sub

    '================================================
    ' EVENTS: Save Data
    '================================================
    Private Sub Form1_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Nothing is asked before any data has been loaded.
        If xeenData Is Nothing Then Exit Sub
        Dim x As Integer
        For x = 0 To xeenData.Length - 1
            If xeenData(x).dataChanged = True Then
                ' One prompt covers all maps: the loop stops at the first changed map, and any
                ' answer but Yes cancels the close.
                If MessageBox.Show("You have unsaved data -- close without saving?", "Unsaved Data", _
                                   MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> _
                                   Windows.Forms.DialogResult.Yes Then
                    e.Cancel = True
                End If
                Exit For
            End If
        Next
    End Sub

    '================================================
    ' EVENTS: Event Summary
    '================================================
    Private Sub dgEventsSummary_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgEventsSummary.CellDoubleClick
        ' RowIndex is -1 for the header row.
        If e.RowIndex < 0 Then Exit Sub
        'Exit if a header cell
        Dim evtBoxX As Byte = Convert.ToByte(dgEventsSummary.Rows(e.RowIndex).Cells(0).Value)
        Dim evtBoxY As Byte = Convert.ToByte(dgEventsSummary.Rows(e.RowIndex).Cells(1).Value)
        ' This local evtBoxNumber shadows the form field of the same name; the field itself is set
        ' inside AddRemoveEvent.
        Dim evtBoxNumber As Byte
        ' Tiles run 0..15 on both axes, so larger coordinates have no box number y * 16 + x.
        If evtBoxX > 15 Or evtBoxY > 15 Then
            WarningBox("I apologize, but I can't deal with events in locations " & _
                       "greater than 15. :-(")
            Exit Sub
        End If

        evtBoxNumber = evtBoxX
        ' Example: x 5, y 2 gives box 37; setting the add brush below makes AddRemoveEvent open
        ' the editor rather than remove.
        evtBoxNumber += evtBoxY * 16

        selectedCategory = Consts.category7Event
        selectedValue = 0

        UpdateSelectedCategory()
        AddRemoveEvent(evtBoxNumber)
    End Sub


    ''' <summary>
    ''' Applies the event brush to a tile: value 255 removes all events at that tile, and any other
    ''' value opens the event editor for it.
    ''' </summary>
    Private Sub AddRemoveEvent(ByVal boxNumber As Byte)
        Dim evtPos As UInt16 'iterator
        Dim evtCount As UInt16 = 0 'new event array iterator
        Dim evtBuffer() As XeenEvent

        Dim posY As Byte = Math.Floor(boxNumber / 16)
        Dim posX As Byte

        posX = boxNumber - (posY * 16)

        If selectedValue = 255 Then
            'clear selected event (and optionally deny any but the last)
            If xeenData(currentMap).fDAT.hasEvent(boxNumber) = False Then Exit Sub 'no event here to clear
            'We HAVE a bonified event here, and need to clear it
            xeenData(currentMap).fDAT.hasEvent(boxNumber) = False

            For evtPos = 0 To xeenData(currentMap).fEVT.events.Length - 1
                If xeenData(currentMap).fEVT.events(evtPos).x <> posX Or _
                    xeenData(currentMap).fEVT.events(evtPos).y <> posY Then
                    ' Events not on this tile are copied one by one into a new array grown with
                    ' ReDim Preserve, keeping their order.
                    ReDim Preserve evtBuffer(evtCount)
                    evtBuffer(evtCount) = xeenData(currentMap).fEVT.events(evtPos)
                    evtCount += 1
                End If
            Next
            ' When no events would remain, the array is left unchanged and the tile flag restored,
            ' so the map keeps at least one event.
            If evtCount = 0 Then
                WarningBox("I apologize, but I can't remove the only event. " & _
                           "Please add a new event before removing this one.")
                'can't leave a map with no events
                xeenData(currentMap).fDAT.hasEvent(boxNumber) = True
            Else
                xeenData(currentMap).fEVT.events = evtBuffer 'save reduced event array to main data
            End If

        Else
            'edit currentEvent
            'we can set something here to look into the array and edit the box number
            evtBoxNumber = boxNumber
            ' The form field evtBoxNumber, set just above, holds the tile for the event editor;
            ' the helper forms are closed before the modal editor opens.
            frmHexConvert.Close()
            frmWarningBox.Close()
            frmEventEditor.ShowDialog()
            Changed()
        End If
        ' Both paths end by refreshing the highlights and the event list.
        If cbShowEvents.Checked Then highlightTiles()
        DrawEvents(currentMap)
    End Sub

    '================================================
    ' EVENTS: OpCode Search
    '================================================
    Private Sub btnOpCodeSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOpCodeSearch.Click
        Dim mp As UInt16
        Dim ev As UInt16
        Dim mapList As String = ""
        Dim buffer As String = InputBox("Enter OpCode (decimal):", "OpCode Search")
        ' InputBox returns an empty string on Cancel, which ends the search.
        If String.IsNullOrEmpty(buffer) Then Exit Sub

        ' Input longer than four characters is cut to its first three; the number is then rounded
        ' and clamped to 0..255, so "300" becomes 255, "-4" becomes 0 and "12.6" becomes 13.
        If buffer.Length > 4 Then buffer = buffer.Substring(0, 3)
        If IsNumeric(buffer) = False Then Exit Sub
        Dim tmpInt As Integer = Convert.ToInt32(Math.Round(Convert.ToDouble(buffer)))
        If tmpInt < 0 Then tmpInt = 0
        If tmpInt > 255 Then tmpInt = 255

        Dim OpCodeFind As Byte = Convert.ToByte(tmpInt)

        ' Only outdoor maps that have an event file are scanned; each matching event adds a line
        ' with the map number and its x,y.
        For mp = 0 To xeenData.Length - 1
            If xeenData(mp).outdoorMap Then
                If xeenData(mp).existsEVT = True Then
                    For ev = 0 To xeenData(mp).fEVT.events.Length - 1
                        If xeenData(mp).fEVT.events(ev).opCode = OpCodeFind Then
                            mapList &= "Map " & xeenData(mp).mapNumber & " "
                            mapList &= xeenData(mp).fEVT.events(ev).x & "," & xeenData(mp).fEVT.events(ev).y
                            mapList &= vbNewLine
                        End If
                    Next
                End If
            End If
        Next
        ' With no match the box is shown with empty text.
        MessageBox.Show(mapList, "OpCode " & OpCodeFind)
    End Sub
    '================================================
    ' EVENTS: Open Hex Converter
    '================================================
    Private Sub btnHex_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHex.Click
        frmHexConvert.Show()
        frmHexConvert.BringToFront()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' components holds the designer-created components; MyBase.Dispose runs in Finally so
            ' the form is still disposed if that call throws.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
