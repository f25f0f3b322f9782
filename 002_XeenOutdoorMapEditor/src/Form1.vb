' Drives the main window of an outdoor map editor. It loads a folder of MAZE*.DAT files and their
' companion files into xeenData, then shows one map entry in a 16×16 tile grid, palette buttons,
' data grids and flag checkboxes. ReadFiles fills xeenData from disk, asks whether the data is
' Darkside or Clouds, runs the Process routines and calls LockForm(True). DrawMap then pushes a
' map into the controls through the Draw* helpers. The runningUpdate field is shared by all of
' these: while it is set, change handlers such as UpdateFlags ignore the events that filling the
' controls raises.
Imports System.Drawing
Imports System.Drawing.Imaging
Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Resources

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Upper bound 255 gives 256 labels, one per tile of the 16×16 map, indexed as x + y * 16 as in
    ''' DrawEvents.
    ''' </summary>
    Dim mapLabel(255) As Label
    ''' <summary>
    ''' VB array bounds are inclusive, so these hold 16 palette and slot buttons each and 18 btnH
    ''' buttons (indices 14 to 17 are shown or hidden by UpdateFormForClouds).
    ''' </summary>
    Dim btnLL(15), btnLH(15), btnH(17), btnMonsters(15), btnObjects(15) As Button
    ''' <summary>
    ''' Eleven checkboxes, one per flagsLookup entry. DrawFlags and UpdateFlags tie each index to
    ''' one bit of the map's raw data.
    ''' </summary>
    Dim cbFullMapFlags(10) As CheckBox
    ''' <summary>
    ''' Stays -1 until a load finds an outdoor map. ReadFiles treats -1 after ProcessOutdoorMaps as
    ''' "no outdoor maps".
    ''' </summary>
    Friend currentMap As Integer = -1
    ''' <summary>
    ''' Starts True so that events raised while the form is being built and filled are ignored by
    ''' handlers that check it.
    ''' </summary>
    Dim runningUpdate As Boolean = True
    Friend picsLL(15) As Drawing.Bitmap
    Dim picsLH(15) As Drawing.Bitmap
    ''' <summary>
    ''' Alternative LH pictures, used in place of picsLH when isClouds is set.
    ''' </summary>
    Dim picsLHc(15) As Drawing.Bitmap
    Dim picsHigh(17) As Drawing.Bitmap
    ''' <summary>
    ''' Typed Byte values, so comparisons against lookup bytes such as the 255 "empty slot" marker
    ''' stay Byte-to-Byte.
    ''' </summary>
    Dim byte0 As Byte = 0, byte255 As Byte = 255
    Friend toolStripNames(15) As String
    Dim flagsLookup() As String = {"No Town Portal", "No Super Shelter", "No Time Distortion", "No Lloyd's Beacon", "No Teleport", "[??]", _
                                   "No Resting", "No Saving", "No Etheralize", "[??]", "Is Dark Map"}
    ''' <summary>
    ''' Indexed by an object's facing value 0–3. DrawObjects shows larger values as raw numbers.
    ''' </summary>
    Dim directionLookup() As String = {"South", "West", "North", "East"}
    Dim categoryLookup() As String = {"[none]", "LL" & vbCrLf & "Ground", "LH" & vbCrLf & "Terrain", "High" & vbCrLf & "MiniMap", "Monsters", _
                                      "Objects", "No Sleep Flag", "Events", "Auto Event"}
    ''' <summary>
    ''' Set by the Darkside prompt in ReadFiles. It selects the name tables, LH pictures and context
    ''' menus used by every draw routine.
    ''' </summary>
    Friend isClouds As Boolean = False

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Setup order matters: controls are built first, and PrevDirRead runs before the connect
    ''' button's click so FolderBrowserDialog1 already holds the saved folder when that click is
    ''' handled.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        FormSetup()
        LockForm(False)
        PrevDirRead()
        btnConnect.PerformClick()
    End Sub

    ''' <summary>
    ''' Fills the controls from xeenData(mapNum). With JustMap set, only the tile grid, neighbour
    ''' numbers and palette buttons are refreshed, and the text, events, monsters, objects, flags
    ''' and changed state are left as they were.
    ''' </summary>
    Private Sub DrawMap(ByVal mapNum As Integer, Optional ByRef JustMap As Boolean = False)
        ' Raised for the whole redraw and cleared at the end, so checkbox and cell handlers do not
        ' write the values being loaded back into the map.
        runningUpdate = True

        tbMapNumber.Text = xeenData(mapNum).mapNumber

        ' The name box is editable only when a name file was found and the data is not Clouds.
        If xeenData(mapNum).existsTXT And isClouds = False Then 'is/cloud probably isn't the way to go.
            tbMapName.Text = xeenData(mapNum).fTXT.mapName
            tbMapName.Enabled = True
        Else
            tbMapName.Text = "N/A"
            tbMapName.Enabled = False
        End If

        ' DrawOtherMaps reads currentMap rather than mapNum, so callers set currentMap before
        ' drawing.
        DrawOtherMaps()
        For x = 0 To 255
            mapLabel(x).Image = xeenData(mapNum).fDAT.image(x)
            mapLabel(x).BackColor = Me.BackColor
        Next

        ' Each of the 16 palette slots holds an index into the picture arrays. For example,
        ' LLLookup(3) = 7 shows picsLL(7) on btnLL(3).
        For x = 0 To 15
            btnLL(x).Image = picsLL(xeenData(mapNum).fDAT.LLLookup(x))
            If isClouds = True Then
                btnLH(x).Image = picsLHc(xeenData(mapNum).fDAT.LHLookup(x))
            Else
                btnLH(x).Image = picsLH(xeenData(mapNum).fDAT.LHLookup(x))
            End If

        Next
        If JustMap = True Then
        ''do nothing
        Else
            DrawText(mapNum)
            DrawEvents(mapNum)
            DrawMonsters(mapNum)
            DrawObjects(mapNum)
            DrawFlags(mapNum)
            UpdateChanged(mapNum)

        End If
        highlightTiles()
        runningUpdate = False
    End Sub

    ''' <summary>
    ''' Builds a one-line summary of the four neighbouring map numbers. Each is a UInt16 read in the
    ''' machine's byte order from dataRaw at the Consts offsets, for example "N:1 E:2 S:3 W:4 ".
    ''' </summary>
    Private Sub DrawOtherMaps()
        Dim strC As String = ""
        strC &= "N:" & BitConverter.ToUInt16(xeenData(currentMap).fDAT.dataRaw, Consts.mapNorthLookup) & " "
        strC &= "E:" & BitConverter.ToUInt16(xeenData(currentMap).fDAT.dataRaw, Consts.mapEastLookup) & " "
        strC &= "S:" & BitConverter.ToUInt16(xeenData(currentMap).fDAT.dataRaw, Consts.mapSouthLookup) & " "
        strC &= "W:" & BitConverter.ToUInt16(xeenData(currentMap).fDAT.dataRaw, Consts.mapWestLookup) & " "

        tbOtherMaps.Text = strC
    End Sub

    ''' <summary>
    ''' Lists each string of the map's text file with its index. When no text file exists, the grid
    ''' is emptied and hidden.
    ''' </summary>
    Private Sub DrawText(ByVal mapNum As Integer)
        If xeenData(mapNum).existsATXT = False Then
            dgText.Rows.Clear()
            dgText.Enabled = False
            dgText.Visible = False
        Else
            dgText.Enabled = True
            dgText.Visible = True
            dgText.Visible = False
            dgText.Rows.Clear()

            For t As UInt16 = 0 To xeenData(mapNum).fATXT.text.Length - 1
                dgText.Rows.Add()
                dgText.Rows(t).Cells(0).Value = t
                dgText.Rows(t).Cells(1).Value = xeenData(mapNum).fATXT.text(t)
            Next
            ' The grid is shown again only after all rows are filled.
            dgText.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Fills the 16 monster slot buttons and the placed-monster grid. A placed monster's name takes
    ''' two steps: its id selects a slot in lookup, and that slot's value selects the name. For
    ''' example, id 2 with lookup(2) = 7 shows monNameD(7) &amp; " (7)".
    ''' </summary>
    Private Sub DrawMonsters(ByVal mapNum As Integer)
        Dim monNum As Byte
        For x As Integer = 0 To 15
            monNum = xeenData(mapNum).fMOB.monsters.lookup(x)
            ' A slot byte of 255 marks an empty slot.
            If monNum = byte255 Then
                btnMonsters(x).Text = "(none)"
            Else
                If isClouds = True Then
                    ' Slot values past the end of the Clouds name table are shown as "N/A!" with a
                    ' warning instead of being indexed.
                    If monNum >= MOBNames.monNameC.Length Then
                        WarningBox("Warning: DrawMonsters failed due to monster number " & monNum & " being too large." & vbCrLf & _
                                   "Are you editing a Darkside map and accidently said it was a Clouds map?")
                        btnMonsters(x).Text = "N/A! " & monNum
                    Else
                        btnMonsters(x).Text = MOBNames.monNameC(monNum)
                    End If
                Else
                    btnMonsters(x).Text = MOBNames.monNameD(monNum)
                End If
            End If
        Next

        ' The grid is rebuilt from scratch, one row per placed monster, in file order.
        dgMonsters.Rows.Clear()
        For m As Integer = 0 To xeenData(mapNum).fMOB.monsters.items.Length - 1
            dgMonsters.Rows.Add()
            dgMonsters.Rows(m).Cells(0).Value = xeenData(mapNum).fMOB.monsters.items(m).x
            dgMonsters.Rows(m).Cells(1).Value = xeenData(mapNum).fMOB.monsters.items(m).y
            If isClouds = True Then
                If xeenData(mapNum).fMOB.monsters.lookup(xeenData(mapNum).fMOB.monsters.items(m).id) >= MOBNames.monNameC.Length Then
                    dgMonsters.Rows(m).Cells(2).Value = "N/A! " & xeenData(mapNum).fMOB.monsters.lookup(xeenData(mapNum).fMOB.monsters.items(m).id)
                Else
                    dgMonsters.Rows(m).Cells(2).Value = MOBNames.monNameC(xeenData(mapNum).fMOB.monsters.lookup(xeenData(mapNum).fMOB.monsters.items(m).id)) & _
                    " (" & xeenData(mapNum).fMOB.monsters.lookup(xeenData(mapNum).fMOB.monsters.items(m).id) & ")"
                End If
            Else
                ' For Darkside data, an out-of-range value is shown together with the slot
                ' position it came from, so the bad slot can be found.
                If xeenData(mapNum).fMOB.monsters.lookup(xeenData(mapNum).fMOB.monsters.items(m).id) >= MOBNames.monNameD.Length Then
                    dgMonsters.Rows(m).Cells(2).Value = "N/A! val:" & xeenData(mapNum).fMOB.monsters.lookup(xeenData(mapNum).fMOB.monsters.items(m).id) _
                                                                         & " pos:" & xeenData(mapNum).fMOB.monsters.items(m).id
                Else
                    dgMonsters.Rows(m).Cells(2).Value = MOBNames.monNameD(xeenData(mapNum).fMOB.monsters.lookup(xeenData(mapNum).fMOB.monsters.items(m).id)) & _
                   " (" & xeenData(mapNum).fMOB.monsters.lookup(xeenData(mapNum).fMOB.monsters.items(m).id) & ")"
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Objects follow the same two-step scheme as monsters (item id → lookup slot → name table),
    ''' and each row also shows the object's facing.
    ''' </summary>
    Private Sub DrawObjects(ByVal mapnum As Integer)
        Dim objNum As Byte
        For x As Integer = 0 To 15
            objNum = xeenData(mapnum).fMOB.objects.lookup(x)
            ' 255 marks an unused object slot.
            If objNum = byte255 Then
                btnObjects(x).Text = "(none)"
            Else
                If isClouds = True Then
                    btnObjects(x).Text = MOBNames.objNameC(objNum)
                Else
                    If objNum >= MOBNames.objNameD.Length Then
                        WarningBox("Warning: DrawObjects failed due to object number " & objNum & " being to large." & vbCrLf & _
                                   "Are you editing a Clouds maps and accidently said it was a Darkside map?")
                        btnObjects(x).Text = "N/A! " & objNum
                    Else
                        btnObjects(x).Text = MOBNames.objNameD(objNum)
                    End If
                End If
            End If
        Next

        dgObjects.Rows.Clear()
        For m As Integer = 0 To xeenData(mapnum).fMOB.objects.items.Length - 1
            dgObjects.Rows.Add()
            dgObjects.Rows(m).Cells(0).Value = xeenData(mapnum).fMOB.objects.items(m).x
            dgObjects.Rows(m).Cells(1).Value = xeenData(mapnum).fMOB.objects.items(m).y
            ' Facings 0–3 become "South", "West", "North" or "East". Anything else is shown as the
            ' stored number.
            If xeenData(mapnum).fMOB.objects.items(m).facing < 4 Then
                dgObjects.Rows(m).Cells(2).Value = directionLookup(xeenData(mapnum).fMOB.objects.items(m).facing)
            Else
                dgObjects.Rows(m).Cells(2).Value = xeenData(mapnum).fMOB.objects.items(m).facing
            End If

            If isClouds = True Then
                If xeenData(mapnum).fMOB.objects.lookup(xeenData(mapnum).fMOB.objects.items(m).id) >= MOBNames.objNameC.Length Then
                    dgObjects.Rows(m).Cells(3).Value = "N/A! val:" & xeenData(mapnum).fMOB.objects.lookup(xeenData(mapnum).fMOB.objects.items(m).id) _
                                                                   & " pos:" & xeenData(mapnum).fMOB.objects.items(m).id
                Else
                    dgObjects.Rows(m).Cells(3).Value = MOBNames.objNameC(xeenData(mapnum).fMOB.objects.lookup(xeenData(mapnum).fMOB.objects.items(m).id)) & _
                    " (" & xeenData(mapnum).fMOB.objects.lookup(xeenData(mapnum).fMOB.objects.items(m).id) & ")"
                End If
            Else
                If xeenData(mapnum).fMOB.objects.lookup(xeenData(mapnum).fMOB.objects.items(m).id) >= MOBNames.objNameD.Length Then
                    dgObjects.Rows(m).Cells(3).Value = "N/A! " & xeenData(mapnum).fMOB.objects.lookup(xeenData(mapnum).fMOB.objects.items(m).id)
                Else
                    dgObjects.Rows(m).Cells(3).Value = MOBNames.objNameD(xeenData(mapnum).fMOB.objects.lookup(xeenData(mapnum).fMOB.objects.items(m).id)) & _
                   " (" & xeenData(mapnum).fMOB.objects.lookup(xeenData(mapnum).fMOB.objects.items(m).id) & ")"
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Builds one summary row per event position. Each position lists its first opcode, that
    ''' opcode's name and whether the tile's landing bit is set. Only consecutive events with the
    ''' same x and y are merged, so the grouping assumes a tile's events are stored together.
    ''' </summary>
    Private Sub DrawEvents(ByVal mapNum As Integer)
        Dim lastX As Integer = -1, lastY As Integer = -1, lastNum As UInt16 = 0, num As Integer
        dgEvents.Visible = False

        dgEvents.Rows.Clear()
        dgEventsSummary.Rows.Clear()
        ' With no event file, both grids are left empty.
        If xeenData(mapNum).existsEVT = False Then Exit Sub
        lastNum = 0
        For t As UInt16 = 0 To xeenData(mapNum).fEVT.events.Length - 1
            If xeenData(mapNum).fEVT.events(t).x = lastX And _
                xeenData(mapNum).fEVT.events(t).y = lastY Then
                'skip over as we've already handled this event.
            Else
                dgEventsSummary.Rows.Add()
                ' lastNum counts the summary rows added so far, so it is always the index of the
                ' row just added.
                With dgEventsSummary.Rows(lastNum)
                    .Cells(0).Value = xeenData(mapNum).fEVT.events(t).x
                    .Cells(1).Value = xeenData(mapNum).fEVT.events(t).y
                    .Cells(2).Value = xeenData(mapNum).fEVT.events(t).opCode
                    ' Opcode n is named by evtOpCodeLookup(n - 1). Opcodes past the end of the
                    ' table show an invalid marker instead.
                    If xeenData(mapNum).fEVT.events(t).opCode - 1 < evtOpCodeLookup.Length Then
                        .Cells(3).Value = evtOpCodeLookup(xeenData(mapNum).fEVT.events(t).opCode - 1).name
                    Else
                        .Cells(3).Value = "N/A (Invalid OpCode??!?)"
                    End If
                    ' The tile index is x + y * 16. For example, x = 3 and y = 2 gives 35. Only
                    ' indices 0–255 are looked up in exH.
                    num = xeenData(mapNum).fEVT.events(t).x + xeenData(mapNum).fEVT.events(t).y * 16
                    If num >= 0 And num <= &HFF Then
                        If BitLookup(xeenData(currentMap).fDAT.exH(num), 0) = True Then 'landing
                            .Cells(4).Value = "Yes"
                        Else
                            .Cells(4).Value = "No"
                        End If
                    Else
                        .Cells(4).Value = "[??]"
                    End If
                End With

                lastX = xeenData(mapNum).fEVT.events(t).x
                lastY = xeenData(mapNum).fEVT.events(t).y
                lastNum += 1
            End If
        Next

        ' Tile highlighting is refreshed so it matches the new event list.
        highlightTiles()
    End Sub

    ''' <summary>
    ''' Writes one checkbox change back into the map's raw flag bytes. The checkbox index comes from
    ''' its name, so "cbFMF3" gives 3. Changes made while runningUpdate is set are ignored.
    ''' </summary>
    Private Sub UpdateFlags(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If runningUpdate = True Then Exit Sub
        Dim cb As CheckBox = sender
        Dim x As Byte = Convert.ToByte(cb.Name.Replace("cbFMF", ""))
        ' Checkbox 10 maps to bit 6 of byte 781, 9 to bit 7 of byte 778, 8 to bit 6 of byte 778,
        ' and 0–7 to bits 0–7 of byte 779.
        Select Case x
            Case 10 'is Dark
                If cbFullMapFlags(x).Checked = True Then
                    ' The bit is tested before adding or subtracting, so the arithmetic only flips
                    ' that bit and never carries into its neighbours.
                    If BitLookup(xeenData(currentMap).fDAT.dataRaw(781), 6) = False Then xeenData(currentMap).fDAT.dataRaw(781) += 64
                Else
                    If BitLookup(xeenData(currentMap).fDAT.dataRaw(781), 6) = True Then xeenData(currentMap).fDAT.dataRaw(781) -= 64
                End If
            Case 9
                If cbFullMapFlags(x).Checked = True Then
                    If BitLookup(xeenData(currentMap).fDAT.dataRaw(778), 7) = False Then xeenData(currentMap).fDAT.dataRaw(778) += 128
                Else
                    If BitLookup(xeenData(currentMap).fDAT.dataRaw(778), 7) = True Then xeenData(currentMap).fDAT.dataRaw(778) -= 128
                End If
            Case 8
                If cbFullMapFlags(x).Checked = True Then
                    If BitLookup(xeenData(currentMap).fDAT.dataRaw(778), 6) = False Then xeenData(currentMap).fDAT.dataRaw(778) += 64
                Else
                    If BitLookup(xeenData(currentMap).fDAT.dataRaw(778), 6) = True Then xeenData(currentMap).fDAT.dataRaw(778) -= 64
                End If
            Case Else
                If cbFullMapFlags(x).Checked = True Then
                    ' For example, checking box 3 with bit 3 clear adds 2 ^ 3 = 8 to byte 779.
                    ' Unchecking it later subtracts 8.
                    If BitLookup(xeenData(currentMap).fDAT.dataRaw(779), x) = False Then xeenData(currentMap).fDAT.dataRaw(779) += 2 ^ x
                Else
                    If BitLookup(xeenData(currentMap).fDAT.dataRaw(779), x) = True Then xeenData(currentMap).fDAT.dataRaw(779) -= 2 ^ x
                End If
        End Select
        ' Marks the current map as modified once the byte has been updated.
        Changed()
    End Sub

    ''' <summary>
    ''' Sets all 11 flag checkboxes from the same bits UpdateFlags writes. The caller's
    ''' runningUpdate value is saved and restored, so this can run inside DrawMap without ending its
    ''' suppression early.
    ''' </summary>
    Private Sub DrawFlags(ByVal mapnum As Integer)
        Dim oldVal As Boolean = runningUpdate
        runningUpdate = True

        ' Every box is cleared first, so only bits that are set end up checked.
        For x As Integer = 0 To cbFullMapFlags.Length - 1
            cbFullMapFlags(x).Checked = False
        Next

        If BitLookup(xeenData(mapnum).fDAT.dataRaw(781), 6) = True Then cbFullMapFlags(10).Checked = True
        For x As Integer = 0 To 7
            If BitLookup(xeenData(mapnum).fDAT.dataRaw(779), x) = True Then cbFullMapFlags(x).Checked = True
        Next
        If BitLookup(xeenData(mapnum).fDAT.dataRaw(778), 6) = True Then cbFullMapFlags(8).Checked = True
        If BitLookup(xeenData(mapnum).fDAT.dataRaw(778), 7) = True Then cbFullMapFlags(9).Checked = True


        runningUpdate = oldVal
    End Sub

    ''' <summary>
    ''' Reads the first line of the saved-folder file and uses it as the dialog's start folder only
    ''' if that folder still exists. Any read error is ignored, leaving the dialog's default.
    ''' </summary>
    Private Sub PrevDirRead()
        If File.Exists(Consts.prevDirFile) Then
            Try
                Dim fs As New FileStream(Consts.prevDirFile, FileMode.Open)
                Dim br As New StreamReader(fs)
                Dim strC As String
                strC = br.ReadLine
                If String.IsNullOrEmpty(strC) = False Then
                    If Directory.Exists(strC) Then
                        FolderBrowserDialog1.SelectedPath = strC
                    End If
                End If
                br.Close()
                fs.Close()
            Catch ex As Exception
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Replaces the saved-folder file with the given path. Errors are ignored, so a failed write
    ''' only loses the remembered folder.
    ''' </summary>
    Private Sub PrevDirWrite(ByVal dir As String)
        Try
            If File.Exists(Consts.prevDirFile) Then File.Delete(Consts.prevDirFile)

            Dim fs As New FileStream(Consts.prevDirFile, FileMode.Create)
            Dim bw As New StreamWriter(fs)

            bw.Write(dir)
            bw.Close()
            fs.Close()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Runs only when the user confirms a folder. Every MAZE*.DAT file gets an entry in xeenData.
    ''' The companion files found next to it are read whole into their dataRaw arrays, and their
    ''' exists* flags record which ones were present.
    ''' </summary>
    Private Sub ReadFiles()
        If FolderBrowserDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' LockForm(True) is reached only after a successful load. The early exits below leave
            ' the form in the state set here.
            LockForm(False)
            Dim dir As String = FolderBrowserDialog1.SelectedPath
            'Save For Next Startup
            PrevDirWrite(dir)

            ' A trailing separator is added so the file names below can be built by plain
            ' concatenation.
            If dir.EndsWith(Path.DirectorySeparatorChar) = False Then dir &= Path.DirectorySeparatorChar
            Dim di As New IO.DirectoryInfo(dir)
            Dim aryFi As IO.FileInfo() = di.GetFiles("MAZE*.DAT")
            Dim s As String
            Dim fi As IO.FileInfo
            Dim fs As FileStream
            Dim br As BinaryReader
            Dim mapNum As UInt16
            Dim ctr As UInt16 = 0
            ' With no DAT files, xeenData is left as it was and the load stops.
            If aryFi.Length < 1 Then
                ErrBox("No map (.DAT) files found.")
                Exit Sub
            End If
            ' There is one entry per DAT file, in the order GetFiles returns them. The entries
            ' left over by skipped names are cut off after the loop.
            ReDim xeenData(aryFi.Length - 1)

            For Each fi In aryFi
                ' The file name is stripped down to its number, so "MAZE0005.DAT" gives 5 and
                ' "MAZEX123.DAT" gives 123. A name that leaves anything else, such as a renamed
                ' copy, is skipped.
                s = fi.Name.ToUpper
                s = s.Replace(".DAT", "")
                s = s.Replace("MAZE", "")
                s = s.Replace("X", "")

                If Not UInt16.TryParse(s, mapNum) Then Continue For

                ' Every exists* flag starts False and is set only when the matching file is found
                ' in the read pass below.
                With xeenData(ctr)
                    .mapNumber = mapNum
                    .dataChanged = False
                    .existsATXT = False
                    .existsEVT = False
                    .existsHED = False
                    .existsMOB = False
                    .existsTXT = False
                    ' DAT, EVT and MOB files share the MAZE prefix, the text and HED files use
                    ' AAZE, and the name file uses DARK with a .TXT extension.
                    .fDAT.fileName = dir & "MAZE"
                    .fEVT.fileName = dir & "MAZE"
                    .fMOB.fileName = dir & "MAZE"
                    .fATXT.fileName = dir & "AAZE"
                    .fHED.fileName = dir & "AAZE"
                    .fTXT.fileName = dir & "DARK"
                    ' The number is rebuilt as four characters: 5 gives "005" and then "0005",
                    ' while 123 gives "X123". So MAZE0005.DAT and MAZEX123.DAT round-trip.
                    s = mapNum.ToString.PadLeft(3, "0")
                    If mapNum > 99 Then
                        s = "X" & s
                    Else
                        s = "0" & s
                    End If

                    .fDAT.fileName &= s & ".DAT"
                    .fEVT.fileName &= s & ".EVT"
                    .fMOB.fileName &= s & ".MOB"
                    .fATXT.fileName &= s & ".TXT"
                    .fHED.fileName &= s & ".HED"
                    .fTXT.fileName &= s & ".TXT"
                End With
                ctr += 1
            Next
            ' The array is trimmed to the names that parsed.
            ReDim Preserve xeenData(ctr - 1)
            'Parse each file one by one...
            For x As UInt16 = 0 To xeenData.Length - 1
                ' The DAT file is opened without an existence check. The other five files are
                ' optional and read only if present.
                fs = New FileStream(xeenData(x).fDAT.fileName, FileMode.Open)
                br = New BinaryReader(fs)
                ReDim Preserve xeenData(x).fDAT.dataRaw(br.BaseStream.Length - 1)
                xeenData(x).fDAT.dataRaw = br.ReadBytes(br.BaseStream.Length)
                br.Close()
                fs.Close()
                If File.Exists(xeenData(x).fATXT.fileName) = True Then 'does the map have text?
                    xeenData(x).existsATXT = True
                    'read AAZEXXX.TXT into xeenData(x).fATXT.dataRaw()
                    fs = New FileStream(xeenData(x).fATXT.fileName, FileMode.Open)
                    br = New BinaryReader(fs)
                    ReDim Preserve xeenData(x).fATXT.dataRaw(br.BaseStream.Length - 1)
                    xeenData(x).fATXT.dataRaw = br.ReadBytes(br.BaseStream.Length)
                    br.Close()
                    fs.Close()
                End If

                If File.Exists(xeenData(x).fTXT.fileName) = True Then  ''get the map name if it is available
                    xeenData(x).existsTXT = True
                    fs = New FileStream(xeenData(x).fTXT.fileName, FileMode.Open)
                    br = New BinaryReader(fs)
                    ReDim Preserve xeenData(x).fTXT.dataRaw(br.BaseStream.Length - 1)
                    xeenData(x).fTXT.dataRaw = br.ReadBytes(br.BaseStream.Length)
                    br.Close()
                    fs.Close()
                End If

                If File.Exists(xeenData(x).fEVT.fileName) = True Then ''if the EVT file exists
                    xeenData(x).existsEVT = True
                    fs = New FileStream(xeenData(x).fEVT.fileName, FileMode.Open)
                    br = New BinaryReader(fs)
                    ReDim Preserve xeenData(x).fEVT.dataRaw(br.BaseStream.Length - 1)
                    xeenData(x).fEVT.dataRaw = br.ReadBytes(br.BaseStream.Length)
                    br.Close()
                    fs.Close()
                End If

                If File.Exists(xeenData(x).fMOB.fileName) = True Then ''if the MOB file exists
                    xeenData(x).existsMOB = True
                    fs = New FileStream(xeenData(x).fMOB.fileName, FileMode.Open)
                    br = New BinaryReader(fs)
                    ReDim Preserve xeenData(x).fMOB.dataRaw(br.BaseStream.Length - 1)
                    xeenData(x).fMOB.dataRaw = br.ReadBytes(br.BaseStream.Length)
                    br.Close()
                    fs.Close()
                End If

                If File.Exists(xeenData(x).fHED.fileName) = True Then
                    xeenData(x).existsHED = True
                    fs = New FileStream(xeenData(x).fHED.fileName, FileMode.Open)
                    br = New BinaryReader(fs)
                    ReDim Preserve xeenData(x).fHED.dataRaw(br.BaseStream.Length - 1)
                    xeenData(x).fHED.dataRaw = br.ReadBytes(br.BaseStream.Length)
                    br.Close()
                    fs.Close()

                End If
            Next

            'process
            ProcessOutdoorMaps()

            ' ProcessOutdoorMaps leaves currentMap at -1 when no outdoor map was found.
            If currentMap = -1 Then
                ErrBox("No outdoor maps found!")
                Exit Sub
            End If

            ' Answering No marks the data as Clouds. Yes, the default button, marks it as
            ' Darkside.
            If MessageBox.Show("Is this Darkside?", "Darkside?", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.No Then
                isClouds = True
            Else
                isClouds = False
            End If

            ' UpdateFormForClouds runs after isClouds is set, and the Process routines run after
            ' all raw bytes are loaded.
            UpdateFormForClouds()
            ProcessMapName()
            ProcessMapData()
            ProcessText()
            ProcessEvents()
            ProcessMOB()
            ' Category 0 ("[none]" in categoryLookup) is selected after each load.
            selectedCategory = 0
            UpdateSelectedCategory()
            lblModified.Text = ""
            LockForm(True)
        End If
    End Sub

    ''' <summary>
    ''' Sets the form up for the current game. It first restores the Darkside layout (standard LH
    ''' buttons, btnH 14–17 shown, Darkside LL names and monster pictures), then applies Clouds
    ''' overrides only when isClouds is set. Loading Darkside data after Clouds data therefore
    ''' undoes the Clouds changes.
    ''' </summary>
    Private Sub UpdateFormForClouds()
        For x As Integer = 0 To 15
            btnLH(x).ContextMenuStrip = contextLH
            btnLH(x).FlatStyle = Windows.Forms.FlatStyle.Standard
            btnLH(x).FlatAppearance.BorderColor = btnSave.FlatAppearance.BorderColor
        Next
        For x As Integer = 14 To 17
            btnH(x).Visible = True
        Next
        lblCloudsColors.Visible = False

        tbMapName.Enabled = True

        ConstsMOB.BuildLLNames(False)

        ' The 16 LL context menu items take their text and image from toolStripNames and picsLL
        ' after BuildLLNames has run.
        For x As Integer = 0 To 15
            contextLL.Items(x).Text = toolStripNames(x)
            contextLL.Items(x).Image = picsLL(x)
        Next

        ConstsMOB.BuildMonImgXRef(False)
        If isClouds = False Then Exit Sub
        'clouds
        ConstsMOB.BuildMonImgXRef(isClouds)
        ConstsMOB.BuildLLNames(isClouds)
        ' The LL menu is refreshed again so it reflects the Clouds names built just above.
        For x As Integer = 0 To 15
            contextLL.Items(x).Text = toolStripNames(x)
            contextLL.Items(x).Image = picsLL(x)
        Next


        btnH(14).Visible = False
        btnH(16).Visible = False
        btnH(17).Visible = False
        lblCloudsColors.Visible = True
        tbMapName.Enabled = False

        ' Clouds uses its own LH context menu. Buttons 4, 6 and 12 get yellow borders and button
        ' 15 a red one, and the Darkside loop above resets these borders.
        For x As Integer = 0 To 15
            btnLH(x).ContextMenuStrip = contextLHc
        Next
        btnLH(4).FlatStyle = Windows.Forms.FlatStyle.Flat
        btnLH(4).FlatAppearance.BorderColor = Color.Yellow
        btnLH(6).FlatStyle = Windows.Forms.FlatStyle.Flat
        btnLH(6).FlatAppearance.BorderColor = Color.Yellow
        btnLH(12).FlatStyle = Windows.Forms.FlatStyle.Flat
        btnLH(12).FlatAppearance.BorderColor = Color.Yellow
        btnLH(15).FlatStyle = Windows.Forms.FlatStyle.Flat
        btnLH(15).FlatAppearance.BorderColor = Color.Red
    End Sub

End Class
