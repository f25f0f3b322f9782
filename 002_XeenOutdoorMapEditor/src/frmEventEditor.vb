Public Class frmEventEditor
    Dim runningUpdate As Boolean = True
    Dim locX As Byte    'location x
    Dim locY As Byte  'location y
    Dim facing As Byte  'facing
    Dim aryEvent() As XeenEvent

    '####################################################################################################################
    ' control/read in data & display data
    Private Sub frmEventEditor_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Kept True while rows are filled, so RowsAdded and CellValueChanged ignore the load. It
        ' must be cleared at the end of Load or later edits are ignored.
        runningUpdate = True

        lblOpCodeInfo.Text = ""
        dgEvents.Rows.Clear()

        ' The map is 16 tiles wide. For box 37, y = 2 and x = 37 - 32 = 5. BuildEvents rebuilds
        ' the same index as x + y*16.
        locY = Math.Floor(Form1.evtBoxNumber / 16)    'row
        locX = Form1.evtBoxNumber - (locY * 16)            'col

        Dim i As UInt16
        Dim j As UInt16
        Dim dgRow As UInt16 = 0
        Dim dataList As String

        For i = 0 To Form1.xeenData(Form1.currentMap).fEVT.events.Length - 1
            With Form1.xeenData(Form1.currentMap).fEVT.events(i)
                If .x = locX And .y = locY Then
                    dgEvents.Rows.Add()
                    dgEvents.Rows(dgRow).Cells(Consts.evt0X).Value = .x        'x
                    dgEvents.Rows(dgRow).Cells(Consts.evt1Y).Value = .y        'y
                    dgEvents.Rows(dgRow).Cells(Consts.evt2Facing).Value = .facing   'facing
                    dgEvents.Rows(dgRow).Cells(Consts.evt3Line).Value = .line     'line
                    dgEvents.Rows(dgRow).Cells(Consts.evt4OpCode).Value = .opCode   'temp opcode
                    dgEvents.Rows(dgRow).Cells(Consts.evt5Data).Value = ""        'temp data

                    OpCodeDisplay(dgRow)    'display the kiddie OpCode

                    If dgRow = 0 Then facing = .facing  'store the facing value to make my life easier

                    'do we have data?
                    If .hasData Then
                        For j = 0 To .data.Length - 1
                            ' Bytes are shown joined by ", ", and the trailing ", " is trimmed
                            ' off. {3, 10} shows as "3, 10".
                            dgEvents.Rows(dgRow).Cells(Consts.evt5Data).Value &= .data(j) & ", "
                        Next j
                        dataList = dgEvents.Rows(dgRow).Cells(Consts.evt5Data).Value
                        dataList = dataList.TrimEnd(" ")
                        dataList = dataList.TrimEnd(",")
                        dgEvents.Rows(dgRow).Cells(Consts.evt5Data).Value = dataList
                    End If

                    dgRow += 1
                End If
            End With
        Next i

        'should we have the 'auto event' checked?
        If Form1.BitLookup(Form1.xeenData(Form1.currentMap).fDAT.exH(Form1.evtBoxNumber), 0) Then
            cbAuto.Checked = True
        Else : cbAuto.Checked = False
        End If

        runningUpdate = False
    End Sub
    Private Sub OpCodeDisplay(ByVal row As UInt16)
        'displays the OpCode name, if possible, in the right hand column, just to give another UI clue
        Dim num As Byte

        Try
            num = Convert.ToByte(dgEvents.Rows(row).Cells(Consts.evt4OpCode).Value)
        Catch ex As Exception
            dgEvents.Rows(row).Cells(Consts.evt6OpCodeInfo).Value = "--ERROR--"
            Exit Sub
        End Try
        ' Opcode n is named by evtOpCodeLookup(n - 1), so 0 has no entry and the info column is
        ' left as it is.
        If num = 0 Then Exit Sub
        If (num - 1) > Form1.evtOpCodeLookup.Length - 1 Then
            dgEvents.Rows(row).Cells(Consts.evt6OpCodeInfo).Value = "[??]"
            Exit Sub
        End If

        dgEvents.Rows(row).Cells(Consts.evt6OpCodeInfo).Value = Form1.evtOpCodeLookup(num - 1).name
    End Sub

    '####################################################################################################################
    ' "opcode info" display area
    Private Sub UpdateOpCodeInfo(ByVal row As Integer)
        'updates the info section just above the "commit" button that displays the applicable opcode info
        Dim info As String
        Dim opCode As Byte

        If row = -1 Then Exit Sub
        info = ""

        If dgEvents.Rows(row).Cells(Consts.evt4OpCode).Value Is Nothing Then Exit Sub
        opCode = Convert.ToByte(dgEvents.Rows(row).Cells(Consts.evt4OpCode).Value)
        ' The same n - 1 mapping as OpCodeDisplay. Values outside 1..Length leave the label
        ' unchanged.
        If opCode = 0 OrElse opCode > Form1.evtOpCodeLookup.Length Then Exit Sub

        ' Shows the opcode in decimal and as two hex digits, e.g. 10 gives "10 / 0x0a".
        info &= Form1.evtOpCodeLookup(opCode - 1).name & " (" & opCode & " / 0x" & String.Format("{0:x}", opCode).PadLeft(2, "0") & "): "
        info &= Form1.evtOpCodeLookup(opCode - 1).arguments

        lblOpCodeInfo.Text = info
    End Sub
    Private Sub dgEvents_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgEvents.CellEnter
        'when a cell is selected, update the info box
        UpdateOpCodeInfo(e.RowIndex)
    End Sub

    '####################################################################################################################
    ' routines to maintain the proper line numbering upkeep and value assignment for row add/del
    Private Sub dgEvents_RowsRemoved(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsRemovedEventArgs) Handles dgEvents.RowsRemoved
        'update line numbers when a row is deleted
        If runningUpdate Then Exit Sub
        If dgEvents.Rows.Count < 2 Then Exit Sub

        Dim i As UInt16
        ' Stops at Count - 2 to skip the new-row placeholder. Lines are renumbered 0, 1, 2... in
        ' grid order.
        For i = 0 To dgEvents.Rows.Count - 2
            dgEvents.Rows(i).Cells(Consts.evt3Line).Value = i
        Next i
    End Sub
    Private Sub dgEvents_RowsAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsAddedEventArgs) Handles dgEvents.RowsAdded
        'update line numbers when row added
        If runningUpdate Then Exit Sub
        ' Set so the cell writes below don't re-enter this handler or CellValueChanged.
        runningUpdate = True

        If dgEvents.Rows.Count < 2 Then Exit Sub

        ' When the user starts typing in the placeholder row, a fresh placeholder is added at
        ' e.RowIndex. The row just begun is the one above it, and it takes this tile's x, y and
        ' current facing.
        Dim rowAdd As UInt16 = e.RowIndex - 1
        Dim i As Integer

        For i = 0 To dgEvents.Rows.Count - 2
            dgEvents.Rows(i).Cells(Consts.evt3Line).Value = i
        Next i

        dgEvents.Rows(rowAdd).Cells(Consts.evt0X).Value = locX
        dgEvents.Rows(rowAdd).Cells(Consts.evt1Y).Value = locY
        dgEvents.Rows(rowAdd).Cells(Consts.evt2Facing).Value = facing

        runningUpdate = False
    End Sub
    Private Sub dgEvents_UserAddedRow(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowEventArgs) Handles dgEvents.UserAddedRow
        ' Mono adds the line the user typed without raising RowsAdded: it raises this as the current
        ' cell moves on to the next new row, so the line just added, still without its x, is above it.
        If e.Row.Index < 1 OrElse dgEvents.Rows(e.Row.Index - 1).Cells(Consts.evt0X).Value IsNot Nothing Then Exit Sub
        dgEvents_RowsAdded(sender, New DataGridViewRowsAddedEventArgs(e.Row.Index, 1))
        dgEvents_CellValueChanged(sender, New DataGridViewCellEventArgs(4, e.Row.Index - 1))
    End Sub
    Private Sub dgEvents_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgEvents.CellValueChanged
        'when a value in a cell is changed, check it out
        If runningUpdate Then Exit Sub
        ' Mono reads a line still being added as empty; dgEvents_UserAddedRow handles it once added.
        If e.RowIndex < 0 OrElse dgEvents.Rows(e.RowIndex).IsNewRow Then Exit Sub
        Dim val As Integer

        'check for a non-numeric value in the "OpCode" row. first column = 0
        If e.ColumnIndex = Consts.evt4OpCode Then
            ' A non-numeric opcode becomes 1, then the value is clamped to 1..255. It is written back
            ' while runningUpdate is True, as Mono raises CellValueChanged again for every write.
            runningUpdate = True
            If Not IsNumeric(dgEvents.Rows(e.RowIndex).Cells(e.ColumnIndex).Value) Then dgEvents.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = 1

            val = Convert.ToDouble(dgEvents.Rows(e.RowIndex).Cells(e.ColumnIndex).Value)
            If val < 1 Then val = 1
            If val > 255 Then val = 255

            dgEvents.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = val
            runningUpdate = False
        End If

        OpCodeDisplay(e.RowIndex)   'display the kiddie OpCode
    End Sub

    Private Sub btnUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpdate.Click
        'done updating this script
        BuildEvents()
    End Sub

    '####################################################################################################################
    ' code to put the event list back together
    Private Sub BuildEvents()
        Dim i As Integer
        Dim findLoc As Integer

        'can't do lists with < 2 rows
        i = dgEvents.Rows.Count
        ' Count includes the placeholder row, so below 2 means no real event lines.
        If i < 2 Then
            MessageBox.Show("The event editor should not be used to to destroy events. Use the button instead.", "Warning", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Me.Close()
            Exit Sub
        End If

        'set up array
        ReDim aryEvent(i - 2)

        'rebuild data points
        For i = 0 To dgEvents.Rows.Count - 2
            ' Only rows up to Count - 2 are read, because the last grid row is the empty new-row
            ' placeholder. The upper bound i - 2 gives one slot per real row.
            aryEvent(i).x = ReturnByte(dgEvents.Rows(i).Cells(Consts.evt0X).Value)         'x
            aryEvent(i).y = ReturnByte(dgEvents.Rows(i).Cells(Consts.evt1Y).Value)         'y
            aryEvent(i).facing = ReturnByte(dgEvents.Rows(i).Cells(Consts.evt2Facing).Value)    'facing
            aryEvent(i).line = ReturnByte(dgEvents.Rows(i).Cells(Consts.evt3Line).Value)      'line
            aryEvent(i).opCode = ReturnByte(dgEvents.Rows(i).Cells(Consts.evt4OpCode).Value)    'opcode

            'do we have any data?
            If hasData(dgEvents.Rows(i).Cells(Consts.evt5Data).Value) Then
                aryEvent(i).hasData = True
                ObtainData(i)
            End If
        Next i

        'add it to the EVT file
        For i = 0 To Form1.xeenData(Form1.currentMap).fEVT.events.Length - 1
            With Form1.xeenData(Form1.currentMap).fEVT.events(i)
                ' This tile's old events are dropped, and the edited rows fill the front of the
                ' array. Events for every other tile are appended after them in their original
                ' order.
                If .x = locX And .y = locY Then
                    'do nothing, do not copy
                Else
                    ' Grows the array by one slot per kept event, so aryEvent.Length - 1 is always
                    ' the new slot.
                    ReDim Preserve aryEvent(aryEvent.Length)   'add a slot
                    findLoc = aryEvent.Length - 1       'array be 0-based
                    aryEvent(findLoc).x = .x
                    aryEvent(findLoc).y = .y
                    aryEvent(findLoc).line = .line
                    aryEvent(findLoc).facing = .facing
                    aryEvent(findLoc).opCode = .opCode
                    aryEvent(findLoc).hasData = .hasData
                    If .hasData Then
                        aryEvent(findLoc).data = .data
                    End If
                End If
            End With
        Next

        'asert this box has an event
        Form1.xeenData(Form1.currentMap).fDAT.hasEvent(locX + (locY * 16)) = True

        'set the array to the EVT file
        Form1.xeenData(Form1.currentMap).fEVT.events = aryEvent

        'change auto bit
        If cbAuto.Checked Then
            'set bit
            If Not Form1.BitLookup(Form1.xeenData(Form1.currentMap).fDAT.exH(Form1.evtBoxNumber), 0) Then Form1.xeenData(Form1.currentMap).fDAT.exH(Form1.evtBoxNumber) += 1
        Else
            'remove bit
            If Form1.BitLookup(Form1.xeenData(Form1.currentMap).fDAT.exH(Form1.evtBoxNumber), 0) Then Form1.xeenData(Form1.currentMap).fDAT.exH(Form1.evtBoxNumber) -= 1
        End If

        Me.Close()
    End Sub
    Private Sub ObtainData(ByVal evtNum As Integer)
        Dim c() As Char
        Dim i As UInt16 = 0
        Dim digits() As Byte
        Dim bFound As Boolean = False
        Dim dataBytes() As Byte
        Dim tempVal As Integer
        Dim mult As Integer
        Dim pos As Integer

        'parse string into byte arrays
        c = dgEvents.Rows(evtNum).Cells(Consts.evt5Data).Value  'convert string to char array
        Dim j As UInt16 = 0

        'deal with char array, parsing through it to pull out byte values
        For Each d As Char In c
            If IsNumeric(d) And d <> "," Then
                If bFound Then
                    j += 1
                    If j < 3 Then
                        ReDim Preserve digits(j)
                        digits(j) = Convert.ToByte(Integer.Parse(d))   'convert char to string then to byte int
                    End If
                Else
                    bFound = True
                    ReDim digits(0)
                    digits(0) = Convert.ToByte(Integer.Parse(d))
                    j = 0
                End If
            Else
                If bFound Then
                    bFound = False
                    'calculate value
                    tempVal = 0
                    mult = 1
                    ' Rebuilds the number from its digits, last digit first. For {3,0,7}: 7*1 +
                    ' 0*10 + 3*100 = 307.
                    For pos = digits.Length - 1 To 0 Step -1   'rip through the array backwards
                        tempVal += digits(pos) * mult
                        mult *= 10
                    Next pos
                    If tempVal < 0 Then tempVal = 0
                    If tempVal > 255 Then tempVal = 255
                    ReDim Preserve dataBytes(i)
                    dataBytes(i) = Convert.ToByte(tempVal)
                    i += 1
                End If
            End If
        Next
        ' A number at the very end of the string has no separator after it, so it is flushed here.
        If bFound Then
            bFound = False
            'calculate value
            tempVal = 0
            mult = 1
            For pos = digits.Length - 1 To 0 Step -1   'rip through the array backwards
                tempVal += digits(pos) * mult
                mult *= 10
            Next pos
            If tempVal < 0 Then tempVal = 0
            If tempVal > 255 Then tempVal = 255
            ReDim Preserve dataBytes(i)
            dataBytes(i) = Convert.ToByte(tempVal)
            i += 1
        End If

        ' Called only when hasData found a digit, so dataBytes has at least one element.
        aryEvent(evtNum).data = dataBytes
    End Sub
    Private Function hasData(ByVal input As String) As Boolean
        'determine if this string has data. looking for anything that is numeric
        Dim charArray() As Char
        Dim result As Boolean = False

        If String.IsNullOrEmpty(input) Then Return result

        ' Returns True on the first digit found. A cell with only commas or spaces counts as no
        ' data.
        charArray = input.ToCharArray
        For Each i As Char In charArray
            If IsNumeric(i) Then
                result = True
                Exit For
            End If
        Next

        Return result
    End Function
    ''' <summary>
    ''' Empty or non-numeric input returns min. Numbers are rounded to an integer on assignment,
    ''' then clamped to 0..255 and raised to at least min.
    ''' </summary>
    Private Function ReturnByte(ByVal input As String, Optional ByVal min As Byte = 0) As Byte
        Dim result As Byte = min
        Dim tempVal As Integer

        If String.IsNullOrEmpty(input) Then Return result

        If IsNumeric(input) Then
            'convert to int
            tempVal = Convert.ToDouble(input)

            'bounds checking
            If tempVal > 255 Then tempVal = 255
            If tempVal < 0 Then tempVal = 0
            If tempVal < min Then tempVal = min

            'send it back
            result = Convert.ToByte(tempVal)
        End If

        Return result
    End Function

    Private Sub dgEvents_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dgEvents.MouseDoubleClick
        ' A double-click on a column header arrives here: Mono raises no ColumnHeaderMouseDoubleClick
        ' (Windows raises both, so only this one is handled).
        Dim hit As DataGridView.HitTestInfo = dgEvents.HitTest(e.X, e.Y)
        If hit.Type = DataGridViewHitTestType.ColumnHeader Then dgEvents_ColumnHeaderMouseDoubleClick(sender, New DataGridViewCellMouseEventArgs(hit.ColumnIndex, -1, e.X, e.Y, e))
    End Sub

    Private Sub dgEvents_ColumnHeaderMouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs)
        'if it's the facing column, let's update things
        Dim input As String
        Dim value As Integer

        ' Only the Facing column header opens the prompt. Accepted values are 0..4.
        If e.ColumnIndex <> Consts.evt2Facing Then Exit Sub
        input = InputBox("Enter new 'facing' value:" & vbCrLf & "0: South" & vbCrLf & "1: West" & vbCrLf & "2: North" & vbCrLf & "3: East" & vbCrLf & "4: All", _
                         "Facing", "4")

        'input checking
        If String.IsNullOrEmpty(input) Then Exit Sub
        If input.Length > 4 Then input = input.Substring(0, 3)
        If Not IsNumeric(input) Then Exit Sub
        value = Convert.ToDouble(input)
        If value < 0 Or value > 4 Then Exit Sub

        ' Stored as well as written to the rows, so rows added later by RowsAdded take the new
        ' facing.
        facing = Convert.ToByte(value)
        If dgEvents.Rows.Count < 2 Then Exit Sub

        For value = 0 To dgEvents.Rows.Count - 2
            dgEvents.Rows(value).Cells(Consts.evt2Facing).Value = facing
        Next value
    End Sub

    Private Sub btnHex_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHex.Click
        frmHexConvert.Show()
        frmHexConvert.BringToFront()
    End Sub

    Private Sub btnUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUp.Click
        'move a row up
        runningUpdate = True

        Dim mover As DataGridViewRow
        Dim row As Integer = dgEvents.CurrentCellAddress.Y
        Dim column As Integer = dgEvents.CurrentCellAddress.X

        'sanity checking before moving a row
        If row < 1 Or row >= dgEvents.Rows.Count - 1 Then
            runningUpdate = False
            Exit Sub
        End If

        'let's move the fucker
        mover = dgEvents.Rows(row)      'grabbing the row to move
        dgEvents.Rows.RemoveAt(row)     'delete it from the list
        ' The same row object is re-inserted, so its cell values travel with it.
        dgEvents.Rows.Insert(row - 1, mover)    'inject it back in
        dgEvents.ClearSelection()       'clear out any grid selected
        dgEvents.CurrentCell = dgEvents(column, (row - 1))    'set the highlight on the moved row

        RebuildLine()
        runningUpdate = False
    End Sub
    Private Sub btnDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDown.Click
        'move a row down
        runningUpdate = True

        Dim mover As DataGridViewRow
        Dim row As Integer = dgEvents.CurrentCellAddress.Y
        Dim column As Integer = dgEvents.CurrentCellAddress.X

        'sanity checking before moving a row
        If row < 0 Or row >= dgEvents.Rows.Count - 2 Then
            runningUpdate = False
            Exit Sub
        End If

        'let's move the fucker
        mover = dgEvents.Rows(row)      'grabbing the row to move
        dgEvents.Rows.RemoveAt(row)     'delete it from the list
        dgEvents.Rows.Insert(row + 1, mover)    'inject it back in
        dgEvents.ClearSelection()       'clear out any grid selected
        dgEvents.CurrentCell = dgEvents(column, (row + 1))    'set the highlight on the moved row

        RebuildLine()
        runningUpdate = False
    End Sub
    Private Sub RebuildLine()
        Dim i As Integer = 0

        ' Line numbers follow grid order and skip the placeholder row.
        For i = 0 To dgEvents.Rows.Count - 2
            dgEvents.Rows(i).Cells(Consts.evt3Line).Value = i
        Next i
    End Sub
End Class
