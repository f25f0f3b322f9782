' Decodes each map's raw data files into editable fields and rebuilds those bytes when saving.
' ProcessOutdoorMaps flags the outdoor maps and makes the first one current. ProcessMapData then
' sizes and fills the 256 tile fields and clears the per-tile marker flags, so ProcessMOB and
' ProcessEvents, which set those flags from the object/monster and event files, have to run after
' it. ProcessMapName and ProcessText turn text files into strings, and StringToByte reads escaped
' control bytes back. Edits mark the current map changed, and WriteFile rewrites every file of
' each changed map from the decoded fields.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' One entry per map, holding each file's raw bytes and decoded fields. currentMap and the
    ''' mapNum arguments are positions in this array, while mapNumber is only shown in warnings.
    ''' </summary>
    Friend xeenData() As XeenData


    ''' <summary>
    ''' For each outdoor map, decodes the 16×16 tile grid. Tile y takes its LL and LH nibbles from
    ''' byte y*2, its high value from byte y*2+1, and its ex nibbles from byte y+512.
    ''' </summary>
    Private Sub ProcessMapData()

        Dim x As UShort
        Dim y As UShort

        For x = 0 To xeenData.Length - 1
            If Not xeenData(x).outdoorMap Then Continue For
            With xeenData(x).fDAT
                ' Guarantees 256 tile slots and 16 lookup slots, the sizes that every index below,
                ' in ProcessMOB, in ProcessEvents and in WriteDAT assumes.
                ReDim Preserve .exH(255)
                ReDim Preserve .exL(255)
                ReDim Preserve .high(255)
                ReDim Preserve .LH(255)
                ReDim Preserve .LL(255)
                ReDim Preserve .LLLookup(15)
                ReDim Preserve .LHLookup(15)
                ReDim Preserve .image(255)
                ReDim Preserve .hasEvent(255)
                ReDim Preserve .hasMonster(255)
                ReDim Preserve .hasObject(255)
                ReDim Preserve .hasNoSleep(255)

                For y = 0 To 15
                    .LLLookup(y) = .dataRaw(Consts.LLLookup + y)
                    .LHLookup(y) = .dataRaw(Consts.LHLookup + y)
                Next

                ' Resetting the marker flags here means that running this again after ProcessMOB
                ' or ProcessEvents wipes the object, monster and event markers they set.
                For y = 0 To 255
                    .hasEvent(y) = False
                    .hasMonster(y) = False
                    .hasObject(y) = False
                    .hasNoSleep(y) = False
                    ' A byte of 181 splits into LL 5 and LH 11, because 181 = 11*16 + 5. WriteDAT
                    ' recombines the two nibbles the same way.
                    SplitByte(.dataRaw(y * 2), .LL(y), .LH(y))
                    .high(y) = .dataRaw((y * 2) + 1)
                    SplitByte(.dataRaw(y + 512), .exL(y), .exH(y))
                    ' Bits count from the least significant one, so an exH of 4 (0100) sets
                    ' hasNoSleep and 3 (0011) does not.
                    If BitLookup(.exH(y), 2) Then
                        .hasNoSleep(y) = True
                    End If
                    OverlayImage(x, y)
                Next
            End With
        Next

    End Sub


    ''' <summary>
    ''' Flags maps whose DAT has the outdoor bit set and makes the first of them current. If no map
    ''' qualifies, currentMap stays -1. This must run before ProcessMapData, ProcessMOB and
    ''' ProcessEvents, which skip maps it did not flag.
    ''' </summary>
    Private Sub ProcessOutdoorMaps()
        Dim X As UShort = 0

        currentMap = -1
        For X = 0 To xeenData.Length - 1
            If BitLookup(xeenData(X).fDAT.dataRaw(Consts.outdoorMapByte), Consts.outdoorBitLocation) Then
                xeenData(X).outdoorMap = True
                If currentMap = -1 Then currentMap = X
            End If
        Next

    End Sub

    ''' <summary>
    ''' Builds each map name by turning every TXT byte except the final one into a character. A map
    ''' without a TXT keeps its existing mapName, and a TXT of one byte or none gives an empty name.
    ''' </summary>
    Private Sub ProcessMapName()
        Dim x As UShort = 0
        Dim y As Integer
        Dim newMapName As String

        For x = 0 To xeenData.Length - 1
            newMapName = ""
            If xeenData(x).existsTXT Then
                For y = 0 To xeenData(x).fTXT.dataRaw.Length - 2
                    newMapName += Chr(xeenData(x).fTXT.dataRaw(y))
                Next
                xeenData(x).fTXT.mapName = newMapName
            End If
        Next

    End Sub

    ''' <summary>
    ''' Splits each ATXT on zero bytes into text entries. Bytes 1 to 15 become the escape
    ''' "&amp;&amp;n;", so byte 3 gives "&amp;&amp;3;", and StringToByte reads that number back.
    ''' Bytes after the last zero are not stored, and a file with no zero byte leaves text unset.
    ''' </summary>
    Private Sub ProcessText()

        Dim x As UShort = 0
        Dim y As UShort
        Dim newString As UShort
        Dim tempString As String
        Dim tempChr As Byte

        For x = 0 To xeenData.Length - 1
            newString = 0
            tempString = ""
            If xeenData(x).existsATXT Then
                For y = 0 To xeenData(x).fATXT.dataRaw.Length - 1
                    tempChr = xeenData(x).fATXT.dataRaw(y)
                    ' A Byte used as a condition is True when it is nonzero, so only the zero
                    ' terminator takes the Else branch.
                    If tempChr Then
                        If tempChr < 16 Then
                            tempString += "&&" & tempChr & ";"
                        Else
                            tempString += Chr(tempChr)
                        End If
                    Else
                        ' Each terminator adds one entry, so entry n holds the characters
                        ' collected before the (n+1)th zero byte.
                        ReDim Preserve xeenData(x).fATXT.text(newString)
                        xeenData(x).fATXT.text(newString) = tempString
                        newString += 1
                        tempString = ""
                    End If
                Next
            End If
        Next

    End Sub

    ''' <summary>
    ''' Reads an outdoor map's MOB file. Bytes 0-15 are the object lookup and 16-31 the monster
    ''' lookup, while bytes 32-47 are not read. From byte 48 come 4-byte object records (x, y, id,
    ''' facing) up to four bytes of 255, then 4-byte monster records that end the same way.
    ''' </summary>
    Private Sub ProcessMOB()
        Dim x As UShort = 0
        Dim y As UShort
        Dim mapNum As UShort = 0
        Dim tempX As Byte
        Dim tempY As Byte

        For mapNum = 0 To xeenData.Length - 1
            If xeenData(mapNum).existsMOB And xeenData(mapNum).outdoorMap Then
                ReDim xeenData(mapNum).fMOB.monsters.lookup(15)
                ReDim xeenData(mapNum).fMOB.objects.lookup(15)
                ReDim xeenData(mapNum).fMOB.monsters.items(-1)
                ReDim xeenData(mapNum).fMOB.objects.items(-1)

                For x = 0 To 15
                    xeenData(mapNum).fMOB.monsters.lookup(x) = xeenData(mapNum).fMOB.dataRaw(x + 16)
                    xeenData(mapNum).fMOB.objects.lookup(x) = xeenData(mapNum).fMOB.dataRaw(x)
                Next

                y = 0

                x = 48 ' start of objects
                ' Stopping 5 bytes short of the end keeps EndOfMOBEntry's reads at x to x+3 inside
                ' the array. If no end marker is found, the loop just ends at that bound.
                Do While x < xeenData(mapNum).fMOB.dataRaw.Length - 5
                    If EndOfMOBEntry(mapNum, x) Then Exit Do

                    ReDim Preserve xeenData(mapNum).fMOB.objects.items(y)
                    xeenData(mapNum).fMOB.objects.items(y).x = xeenData(mapNum).fMOB.dataRaw(x)
                    xeenData(mapNum).fMOB.objects.items(y).y = xeenData(mapNum).fMOB.dataRaw(x + 1)
                    xeenData(mapNum).fMOB.objects.items(y).id = xeenData(mapNum).fMOB.dataRaw(x + 2)
                    xeenData(mapNum).fMOB.objects.items(y).facing = xeenData(mapNum).fMOB.dataRaw(x + 3)

                    tempX = xeenData(mapNum).fMOB.objects.items(y).x
                    tempY = xeenData(mapNum).fMOB.objects.items(y).y
                    ' An object at x 3, y 2 marks tile 2*16+3 = 35. A coordinate of 16 or more
                    ' marks no tile, but the record is still kept in items.
                    If tempY < 16 And tempX < 16 Then
                        xeenData(mapNum).fDAT.hasObject(((tempY * 16) + tempX)) = True
                    End If

                    y += 1

                    x += 4
                Loop

                ' When the object loop stopped on its marker, this steps over those four 255 bytes
                ' to reach the first monster record.
                x += 4 ' start of monsters
                y = 0
                Do While x < xeenData(mapNum).fMOB.dataRaw.Length - 5
                    If EndOfMOBEntry(mapNum, x) Then Exit Do

                    ReDim Preserve xeenData(mapNum).fMOB.monsters.items(y)
                    xeenData(mapNum).fMOB.monsters.items(y).x = xeenData(mapNum).fMOB.dataRaw(x)
                    xeenData(mapNum).fMOB.monsters.items(y).y = xeenData(mapNum).fMOB.dataRaw(x + 1)
                    xeenData(mapNum).fMOB.monsters.items(y).id = xeenData(mapNum).fMOB.dataRaw(x + 2)
                    ' The fourth byte of a monster record is not read. Facing is always byte0, and
                    ' WriteMOB writes byte0 in that position.
                    xeenData(mapNum).fMOB.monsters.items(y).facing = byte0

                    tempX = xeenData(mapNum).fMOB.monsters.items(y).x
                    tempY = xeenData(mapNum).fMOB.monsters.items(y).y
                    If tempY < 16 And tempX < 16 Then
                        xeenData(mapNum).fDAT.hasMonster(((tempY * 16) + tempX)) = True
                    End If

                    y += 1

                    x += 4
                Loop

            End If
        Next

    End Sub

    ''' <summary>
    ''' True only when the four bytes starting at checkByte are all 255. The caller must keep
    ''' checkByte+3 inside dataRaw.
    ''' </summary>
    Private Function EndOfMOBEntry(ByVal mapNum As Integer, ByVal checkByte As UShort) As Boolean
        If xeenData(mapNum).fMOB.dataRaw(checkByte) = 255 Then
            If xeenData(mapNum).fMOB.dataRaw(checkByte + 1) = 255 And xeenData(mapNum).fMOB.dataRaw(checkByte + 2) = 255 And xeenData(mapNum).fMOB.dataRaw(checkByte + 3) = 255 Then
                Return True
            End If
        End If

        Return False

    End Function

    ''' <summary>
    ''' Parses EVT as back-to-back records: a length byte, then x, y, facing, line and opCode, then
    ''' any data bytes. Each record is appended to events and its tile is flagged in hasEvent.
    ''' bytePos then jumps by the length byte, so every later record's position depends on every
    ''' earlier length byte.
    ''' </summary>
    Private Sub ProcessEvents()
        Dim x As UShort
        Dim y As UShort
        Dim z As UShort
        Dim lenByte As Byte
        Dim bytePos As UShort

        For x = 0 To xeenData.Length - 1
            If xeenData(x).existsEVT And xeenData(x).outdoorMap Then
                y = 0
                bytePos = 0
                Do While bytePos < xeenData(x).fEVT.dataRaw.Length

                    lenByte = xeenData(x).fEVT.dataRaw(bytePos)
                    ReDim Preserve xeenData(x).fEVT.events(y)

                    ' A length of 5 or less means a header with no data. WriteEVT then writes that
                    ' event's length byte as exactly 5.
                    If lenByte > 5 Then
                        xeenData(x).fEVT.events(y).hasData = True
                        ' lenByte counts the bytes after itself: five header bytes, then lenByte-5
                        ' data bytes, so one event spans lenByte+1 bytes. For example, 8 puts
                        ' three data bytes at +6..+8 and the next event at +9.
                        ReDim Preserve xeenData(x).fEVT.events(y).data(lenByte - 6)
                        For z = 0 To lenByte - 6
                            ' A data byte that lies past the end of the array stays 0 in data, and
                            ' each such byte raises both warnings instead of throwing.
                            If bytePos + 6 + z < xeenData(x).fEVT.dataRaw.Length Then
                                xeenData(x).fEVT.events(y).data(z) = xeenData(x).fEVT.dataRaw(bytePos + 6 + z)
                            Else
                                WarningBox("ProcessEvent Error: Event is out of bounds of the given the data array -- this is usually an incorrect event 'length' byte")
                                WarningBox("Map: " & xeenData(x).mapNumber)
                            End If
                        Next
                    Else
                        xeenData(x).fEVT.events(y).hasData = False
                    End If

                    With xeenData(x).fEVT
                        .events(y).x = .dataRaw(bytePos + 1)
                        .events(y).y = .dataRaw(bytePos + 2)
                        .events(y).facing = .dataRaw(bytePos + 3)
                        .events(y).line = .dataRaw(bytePos + 4)
                        .events(y).opCode = .dataRaw(bytePos + 5)

                        ' The tile index is y*16+x, so x 3, y 2 gives 35. Only results above 255
                        ' are dropped, so y 16 flags nothing, while x 20, y 0 flags tile 20.
                        Dim tempNum As UShort = .events(y).y * 16
                        tempNum += .events(y).x
                        If tempNum <= 255 Then
                            xeenData(x).fDAT.hasEvent(tempNum) = True
                        End If

                    End With

                    ' Skip the length byte plus the bytes it counts.
                    bytePos = bytePos + lenByte + 1
                    y = y + 1

                Loop

            End If

        Next

    End Sub

    ''' <summary>
    ''' Writes input in binary, most significant bit first, by subtracting each power of two that
    ''' fits, so 5 gives "00000101". With HalfByte, sig becomes 7\2 = 3, so only bits 3 to 0 are
    ''' written ("0101" for 5), and the input is expected to be below 16.
    ''' </summary>
    Private Function BitString(ByVal input As Byte, Optional ByVal HalfByte As Boolean = False) As String

        Dim sig As Integer = 7
        Dim ctr As Integer
        Dim output As String

        If HalfByte Then sig = sig \ 2

        output = ""

        For ctr = sig To 0 Step -1
            If input >= (2 ^ ctr) Then
                input -= (2 ^ ctr)
                output = output & "1"
            Else
                output = output & "0"
            End If
        Next

        Return output

    End Function

    ''' <summary>
    ''' Tests bit pos (0 is the least significant) by first clearing every higher bit. At ctr = pos,
    ''' the remaining value is then at least 2^pos only if that bit is set. For input 6 and pos 1: 6
    ''' &gt;= 4 leaves 2, and 2 &gt;= 2 returns True. A pos above 7 never matches, so the result is
    ''' False.
    ''' </summary>
    Public Function BitLookup(ByVal input As Byte, ByVal pos As Byte) As Boolean

        Dim output As Boolean = False
        Dim sig As Integer = 7
        Dim ctr As Integer
        Dim num As UInteger

        For ctr = sig To 0 Step -1
            num = 2 ^ ctr
            If pos = ctr Then
                If input >= num Then
                    output = True
                    Exit For
                End If
            Else
                If input >= num Then
                    input -= num
                End If
            End If
        Next

        Return output

    End Function

    ''' <summary>
    ''' Shows "Modified" while the given map has unsaved edits. WriteFile calls it after clearing
    ''' the flags, so the label empties after a save.
    ''' </summary>
    Private Sub UpdateChanged(ByVal MapNum As Integer)
        If xeenData(MapNum).dataChanged Then
            lblModified.Text = "Modified"
        Else
            lblModified.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Marks the current map so that WriteFile rewrites all of its files, then refreshes the label.
    ''' currentMap must be a valid index when this runs.
    ''' </summary>
    Private Sub Changed()
        xeenData(currentMap).dataChanged = True
        UpdateChanged(currentMap)
    End Sub


    ''' <summary>
    ''' Steps backwards, wrapping from 0 to the last map, until it lands on an outdoor map. If the
    ''' current map is the only outdoor one, the loop comes back to it.
    ''' </summary>
    Private Sub btnPrevMap_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrevMap.Click

        Do
            currentMap -= 1
            If currentMap < 0 Then currentMap = xeenData.Length - 1
            If xeenData(currentMap).outdoorMap Then Exit Do
        Loop

        DrawMap(currentMap, False)

    End Sub

    ''' <summary>
    ''' Steps forwards, wrapping from the last map to 0, and stops on the next outdoor map, which
    ''' may be the current one again.
    ''' </summary>
    Private Sub btnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext.Click

        Do
            currentMap += 1
            If currentMap > xeenData.Length - 1 Then currentMap = 0
            If xeenData(currentMap).outdoorMap Then Exit Do
        Loop

        DrawMap(currentMap, False)

    End Sub

    Private Sub tbMapName_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbMapName.TextChanged

        ' Text set while runningUpdate is True does not count as an edit. An empty box is ignored,
        ' so the stored name is never cleared from here.
        If runningUpdate Then Exit Sub

        If Not String.IsNullOrEmpty(tbMapName.Text) Then
            xeenData(currentMap).fTXT.mapName = tbMapName.Text
            Changed()
        End If

    End Sub

    ''' <summary>
    ''' Peels bits 7 to 4 off low and adds each one to high as bit 3 to 0. For 200, subtracting 128
    ''' and 64 leaves low 8 and high 8+4 = 12, and 12*16+8 = 200.
    ''' </summary>
    Private Sub SplitByte(ByVal input As Byte, ByRef low As Byte, ByRef high As Byte)

        Dim ctr As Integer

        low = input
        high = 0

        For ctr = 7 To 4 Step -1
            If low >= (2 ^ ctr) Then
                low -= 2 ^ ctr
                high += 2 ^ (ctr - 4)
            End If
        Next

    End Sub

    ''' <summary>
    ''' Saves only maps flagged as changed, rewriting TXT, ATXT, DAT, MOB and EVT in that order
    ''' before clearing the flag. Only the current map's label is refreshed.
    ''' </summary>
    Private Sub WriteFile()
        Dim x As UShort

        For x = 0 To xeenData.Length - 1
            If xeenData(x).dataChanged Then
                WriteTXT(x)
                WriteATXT(x)
                WriteDAT(x)
                WriteMOB(x)
                WriteEVT(x)
                xeenData(x).dataChanged = False
            End If
        Next

        UpdateChanged(currentMap)

    End Sub

    ''' <summary>
    ''' Rebuilds the EVT bytes from events in the layout ProcessEvents reads, replaces dataRaw with
    ''' them and overwrites the file. bytePos always points at the last byte written. For example, a
    ''' first event with 3 data bytes puts its header at 0-5 and its data at 6-8, sets the length
    ''' byte to 8, and leaves bytePos at 9.
    ''' </summary>
    Private Sub WriteEVT(ByVal mapnum As UShort)
        Dim eventNum As UShort
        Dim bytePos As UShort = 0
        Dim lenByte As UShort

        Dim outputBytes() As Byte

        For eventNum = 0 To xeenData(mapnum).fEVT.events.Length - 1

            bytePos += 5

            ReDim Preserve outputBytes(bytePos)
            outputBytes(bytePos - 5) = 5

            outputBytes(bytePos - 4) = xeenData(mapnum).fEVT.events(eventNum).x
            outputBytes(bytePos - 3) = xeenData(mapnum).fEVT.events(eventNum).y
            outputBytes(bytePos - 2) = xeenData(mapnum).fEVT.events(eventNum).facing
            outputBytes(bytePos - 1) = xeenData(mapnum).fEVT.events(eventNum).line
            outputBytes(bytePos) = xeenData(mapnum).fEVT.events(eventNum).opCode

            If xeenData(mapnum).fEVT.events(eventNum).hasData Then
                lenByte = xeenData(mapnum).fEVT.events(eventNum).data.Length

                ' The length byte counts the five header bytes after it plus the data, so an
                ' event's data must be 250 bytes or fewer to fit in a Byte.
                outputBytes(bytePos - 5) = 5 + lenByte

                ReDim Preserve outputBytes(bytePos + lenByte)

                For Each dataByte As Byte In xeenData(mapnum).fEVT.events(eventNum).data
                    bytePos += 1
                    outputBytes(bytePos) = dataByte
                Next
            End If

            bytePos += 1

        Next

        ' outputBytes is Nothing only when events is empty. In that case neither dataRaw nor the
        ' file is changed.
        If outputBytes Is Nothing Then
            WarningBox("Something is wrong with event data. Ignoring raw data rebuild on map " & xeenData(mapnum).mapNumber & " (" & mapnum & ")")
        Else
            xeenData(mapnum).fEVT.dataRaw = outputBytes

            ' FileMode.Create truncates an existing file, so the rebuilt bytes replace its old
            ' contents completely.
            Dim fStream As New IO.FileStream(xeenData(mapnum).fEVT.fileName, IO.FileMode.Create)
            Dim bWriter As New IO.BinaryWriter(fStream)

            For eventNum = 0 To xeenData(mapnum).fEVT.dataRaw.Length - 1
                bWriter.Write(xeenData(mapnum).fEVT.dataRaw(eventNum))
            Next

            bWriter.Close()
            fStream.Close()
        End If

    End Sub

    ''' <summary>
    ''' Packs the tile fields back into dataRaw at the offsets ProcessMapData read from, then writes
    ''' the whole array. Bytes this code does not decode are written back as they were loaded.
    ''' </summary>
    Private Sub WriteDAT(ByVal mapNum As UShort)
        Dim x As UShort = 0
        Dim fStream As IO.FileStream
        Dim bWriter As IO.BinaryWriter

        Do
            With xeenData(mapNum).fDAT
                ' Convert.ToByte throws OverflowException if a nibble field has grown past 15 and
                ' pushes the sum above 255. LH 11 and LL 5 give 181.
                .dataRaw(x * 2) = Convert.ToByte((.LH(x) * 16) + .LL(x))
                .dataRaw((x * 2) + 1) = .high(x)
                .dataRaw(x + 512) = Convert.ToByte((.exH(x) * 16) + .exL(x))
            End With

            x += 1
        Loop Until x > 255

        For x = 0 To 15
            With xeenData(mapNum).fDAT
                .dataRaw(Consts.LLLookup + x) = .LLLookup(x)
                .dataRaw(Consts.LHLookup + x) = .LHLookup(x)
            End With
        Next

        fStream = New IO.FileStream(xeenData(mapNum).fDAT.fileName, IO.FileMode.Create)
        bWriter = New IO.BinaryWriter(fStream)

        For x = 0 To xeenData(mapNum).fDAT.dataRaw.Length - 1
            bWriter.Write(xeenData(mapNum).fDAT.dataRaw(x))
        Next

        bWriter.Close()
        fStream.Close()
        bWriter = Nothing
        fStream = Nothing

    End Sub

    ''' <summary>
    ''' Writes the MOB file in the order ProcessMOB reads it: object lookup, monster lookup, then 16
    ''' bytes of 255 where bytes 32-47 were (their loaded values are not kept). Object records, a
    ''' marker of four 255s and monster records follow. The file ends with another marker, four zero
    ''' bytes and four more 255s.
    ''' </summary>
    Private Sub WriteMOB(ByVal mapNum As UShort)
        If Not xeenData(mapNum).existsMOB Then Exit Sub

        Dim ctr As UShort

        Dim fstream As New IO.FileStream(xeenData(mapNum).fMOB.fileName, IO.FileMode.Create)
        Dim bwriter As New IO.BinaryWriter(fstream)

        'BITMASKLOOKUP (objects)
        For ctr = 0 To 15
            bwriter.Write(xeenData(mapNum).fMOB.objects.lookup(ctr))
        Next
        'BITMASKLOOKUP (monsters)
        For ctr = 0 To 15
            bwriter.Write(xeenData(mapNum).fMOB.monsters.lookup(ctr))
        Next

        'unknown
        For ctr = 0 To 15
            bwriter.Write(byte255)
        Next

        ' An empty object list jumps straight to the marker, so the file gets the end-of-objects
        ' marker with no records before it.
        If xeenData(mapNum).fMOB.objects.items.Length = 0 Then
            WarningBox("I am assuming saving a map with no objects will have undesired and horrible consequences. Oh well, good luck!" & ControlChars.NewLine & "On a side note, I am not padding the datafile...")
            GoTo skipObjects
        End If

        'objects
        For ctr = 0 To xeenData(mapNum).fMOB.objects.items.Length - 1
            ' An id must be below 16 to index the lookup. Records whose id selects a lookup entry
            ' of 255 are left out of the file but stay in items.
            If Not (xeenData(mapNum).fMOB.objects.lookup(xeenData(mapNum).fMOB.objects.items(ctr).id) = 255) Then
                bwriter.Write(xeenData(mapNum).fMOB.objects.items(ctr).x)
                bwriter.Write(xeenData(mapNum).fMOB.objects.items(ctr).y)
                bwriter.Write(xeenData(mapNum).fMOB.objects.items(ctr).id)
                bwriter.Write(xeenData(mapNum).fMOB.objects.items(ctr).facing)
            End If
        Next

        'pad
skipObjects:
        For ctr = 0 To 3
            bwriter.Write(byte255)
        Next

        If xeenData(mapNum).fMOB.monsters.items.Length = 0 Then
            WarningBox("I am assuming saving a map with no monsters is a terrible idea. Oh well, good luck!" & ControlChars.NewLine & "On a side note, I am not padding the datafile...")
            GoTo skipMonsters
        End If

        'monsters
        For ctr = 0 To xeenData(mapNum).fMOB.monsters.items.Length - 1
            If Not (xeenData(mapNum).fMOB.monsters.lookup(xeenData(mapNum).fMOB.monsters.items(ctr).id) = 255) Then
                bwriter.Write(xeenData(mapNum).fMOB.monsters.items(ctr).x)
                bwriter.Write(xeenData(mapNum).fMOB.monsters.items(ctr).y)
                bwriter.Write(xeenData(mapNum).fMOB.monsters.items(ctr).id)
                ' The fourth monster byte is always written as 0, matching the facing that
                ' ProcessMOB assigns.
                bwriter.Write(byte0)
            End If
        Next

        'pad
skipMonsters:
        For ctr = 0 To 3
            bwriter.Write(byte255)
        Next
        For ctr = 0 To 3
            bwriter.Write(byte0)
        Next
        For ctr = 0 To 3
            bwriter.Write(byte255)
        Next

        bwriter.Close()
        fstream.Close()
        bwriter = Nothing
        fstream = Nothing

    End Sub

    ''' <summary>
    ''' Returns the index of the first ";" at or after startPos, or 0 if there is none. StringToByte
    ''' relies on that 0 to parse nothing.
    ''' </summary>
    Private Function ReturnSemiColon(ByRef aryChr() As Char, ByVal startPos As UShort) As UShort

        Dim x As UShort
        Dim found As Boolean = False

        For x = startPos To aryChr.Length - 1
            If aryChr(x) = ";" Then
                found = True
                Exit For
            End If
        Next

        If found Then
            Return x
        Else
            Return 0
        End If

    End Function

    ''' <summary>
    ''' Reads the decimal digits between startPos and the next ";" from right to left, multiplying
    ''' num by 10 for each digit. For "12;" it adds 2*1 and then 1*10, giving 12. With no ";", the
    ''' loop would start at -1, so it never runs and the result is 0 with no message.
    ''' </summary>
    Private Function StringToByte(ByRef aryChr() As Char, ByVal startPos As UShort, ByVal posMap As Integer, ByVal posEntry As Integer) As Byte
        Dim b As Integer
        Dim num As Integer = 1


        Dim err As String = ""

        StringToByte = 0

        For b = ReturnSemiColon(aryChr, startPos) - 1 To startPos Step -1
            ' A non-digit, or a running total above 255 that cannot fit the Byte result, throws
            ' inside this Try. The message names the map and entry, and the function returns 0.
            ' "300;" fails on its leading 3, which is read last.
            Try
                StringToByte += (Integer.Parse(aryChr(b)) * num)
            Catch ex As Exception
                err += "The Map Editor goblin found a problem with some ATXT (text) data. Are you mising a ';' or possible have too large of a Control Character value?"
                err += ControlChars.NewLine & ControlChars.NewLine
                err += "The goblin is reporting zero-based entries of map " & xeenData(posMap).mapNumber & " (" & posMap & ") and text " & posEntry
                err += ControlChars.NewLine
                err += "Goblin will attempt to convert your nonsense string into something useable."
                err += ControlChars.NewLine & ControlChars.NewLine
                err += "'" & xeenData(posMap).fATXT.text(posEntry) & "'"
                ErrBox(ex.Message & ControlChars.NewLine & ControlChars.NewLine & err)
                StringToByte = 0
                Exit Function
            End Try
            num *= 10
        Next

    End Function

End Class
