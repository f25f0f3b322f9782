Option Explicit On
Option Infer Off
Imports System.IO
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds the ATXT byte stream from the edited text lines and overwrites the file. Each line
    ''' becomes its characters as single bytes, then a 0 byte. An "&amp;&amp;" sequence that
    ''' StringToByte turns into a value is stored as that one byte. For lines "Hi" and "Yo" the file
    ''' holds 6 bytes: H, i, 0, Y, o, 0.
    ''' </summary>
    Private Sub WriteATXT(ByVal mapNum As UShort)
        Dim fsm As FileStream
        Dim bw As BinaryWriter
        Dim i As Integer
        Dim x As UShort
        Dim y As UShort

        ' Maps without an ATXT file are left alone, and no file is created for them.
        If xeenData(mapNum).existsATXT = False Then Exit Sub

        'read each character in the text file
        'if the character is an & then:
        'if the next char is &, then skip to 3rd char. Continue until 3rd character is not numeric
        'once 3rd character is numeric, continue until the next semicolon (;)
        'grab the number from all the numbers that were found. Store this number as a byte

        'remember: ASC is how to convert a letter into a number.

        'once the text file has been scanned, create the ATXT.dat.raw file

        Dim modifier As UShort = 0
        Dim newByte As Byte
        Dim chars() As Char

        ' modifier counts bytes across all lines, so dataRaw is one running buffer that is not
        ' reset per line.
        For x = 0 To xeenData(mapNum).fATXT.text.Length - 1
            'read each char in each letter
            chars = xeenData(mapNum).fATXT.text(x)
            For i = 0 To chars.Length - 1
                ' Requiring i to be more than three places from the end keeps chars(i + 1) and
                ' chars(i + 2) inside the array. An "&" in the last three places is copied as a
                ' plain character.
                If i < (chars.Length - 3) And chars(i) = "&" Then
                    If chars(i + 1) = "&" And IsNumeric(chars(i + 2)) And ReturnSemiColon(chars, i) <> 0 Then
                        'get the first three numbers and create a new byte for it.
                        newByte = StringToByte(chars, i + 2, mapNum, x)
                        ' dataRaw grows by one element per byte stored, so its length equals
                        ' modifier after each step.
                        ReDim Preserve xeenData(mapNum).fATXT.dataRaw(modifier)
                        ' A zero from StringToByte is treated as a failed conversion. Only the "&"
                        ' is stored, as 38, and the characters after it are copied as ordinary
                        ' text on the following passes.
                        If newByte = 0 Then
                            xeenData(mapNum).fATXT.dataRaw(modifier) = Convert.ToByte(38)
                        Else
                            xeenData(mapNum).fATXT.dataRaw(modifier) = newByte
                            ' Moving i to the semicolon makes Next i resume after it, so the
                            ' digits and the ";" produce no bytes of their own.
                            i = ReturnSemiColon(chars, i)
                        End If
                        modifier += 1
                    Else
                        ReDim Preserve xeenData(mapNum).fATXT.dataRaw(modifier)
                        ' Convert.ToByte throws if Asc gives a value outside 0 to 255, so every
                        ' character must have a single-byte code.
                        xeenData(mapNum).fATXT.dataRaw(modifier) = Convert.ToByte(Asc(chars(i)))
                        modifier += 1
                    End If
                Else
                    ReDim Preserve xeenData(mapNum).fATXT.dataRaw(modifier)
                    xeenData(mapNum).fATXT.dataRaw(modifier) = Convert.ToByte(Asc(chars(i)))
                    modifier += 1
                End If
            Next i
            ' A 0 byte ends each line in the file.
            ReDim Preserve xeenData(mapNum).fATXT.dataRaw(modifier)
            xeenData(mapNum).fATXT.dataRaw(modifier) = Byte.MinValue
            modifier += 1
        Next x

        ' FileMode.Create truncates an existing file, so the bytes written below make up the whole
        ' file.
        fsm = New FileStream(xeenData(mapNum).fATXT.fileName, FileMode.Create)
        bw = New BinaryWriter(fsm)

        modifier = 0
        For y = 0 To xeenData(mapNum).fATXT.dataRaw.Length - 1
            bw.Write(xeenData(mapNum).fATXT.dataRaw(modifier))
            modifier += 1
        Next y

        bw.Close()
        fsm.Close()
        bw = Nothing
        fsm = Nothing
    End Sub

    ''' <summary>
    ''' Writes the map name as one byte per character followed by a 0 terminator, so "Ruin" becomes
    ''' 5 bytes. Maps without a TXT file are skipped.
    ''' </summary>
    Private Sub WriteTXT(ByVal mapNum As UShort)
        Dim fsm As FileStream
        Dim bw As BinaryWriter
        Dim i As Integer
        Dim c() As Char

        If xeenData(mapNum).existsTXT = False Then Exit Sub

        c = xeenData(mapNum).fTXT.mapName

        ' FileMode.Create truncates any previous contents before the name is written.
        fsm = New FileStream(xeenData(mapNum).fTXT.fileName, FileMode.Create)
        bw = New BinaryWriter(fsm)

        Try
            For i = 0 To c.Length - 1
                bw.Write(Convert.ToByte(Asc(c(i))))
            Next i

            bw.Write(Byte.MinValue) 'this is here in case the terminator character is somewhere after the desired text.  This code is attempting to clean up the previously written text, if any.
        Finally
            bw.Close()
            fsm.Close()
        End Try
        bw = Nothing
        fsm = Nothing
    End Sub

    ''' <summary>
    ''' Composes the tile image at pos from up to three layers and stores it in fDAT.image(pos). LL
    ''' is always drawn, LH goes over it, and the high layer goes on top. Each overlay copies only
    ''' the pixels that are not magenta (255, 0, 255).
    ''' </summary>
    Private Sub OverlayImage(ByVal mapNum As UInteger, ByVal pos As Byte)
        'used to overlay the images
        '1. create the base image (low terrain)
        '2. create the low high image. Overlay it onto the base one
        '3. create the high image. Overlay it as well.
        '4. add this new overlayed image into the array for the specific
        Static transparent As Color = Color.FromArgb(255, 255, 0, 255)
        Dim tmpClr As Color
        Dim lowTerrain As Byte
        Dim highMiddle As Byte
        Dim highImageBase As Bitmap
        Dim highImageTop As Bitmap
        Dim highTerrainTop As Byte

        lowTerrain = xeenData(mapNum).fDAT.LL(pos)
        highMiddle = xeenData(mapNum).fDAT.LH(pos)
        ' The base is a new Bitmap copy, so SetPixel changes only this tile's image and never the
        ' shared picsLL picture.
        highImageBase = New Bitmap(picsLL(xeenData(mapNum).fDAT.LLLookup(lowTerrain)))
        highTerrainTop = xeenData(mapNum).fDAT.LHLookup(highMiddle)
        ' And binds tighter than Or. An LH picture of 0 is never drawn, and &HF is drawn only when
        ' isClouds is set, taken from picsLHc. For example, &HF with isClouds False leaves the LL
        ' picture bare.
        If highTerrainTop <> 0 And highTerrainTop <> &HF Or (isClouds = True And highTerrainTop <> 0) Then
            If isClouds = True Then
                highImageTop = New Bitmap(picsLHc(highTerrainTop))
            Else
                highImageTop = New Bitmap(picsLH(highTerrainTop))
            End If
            ' The loops walk the overlay's size but write into the base, so no overlay may be
            ' larger than the base. All pictures here are 28x24.
            For y As Integer = 0 To highImageTop.Height - 1
                For x As Integer = 0 To highImageTop.Width - 1
                    tmpClr = highImageTop.GetPixel(x, y)
                    If tmpClr <> transparent Then highImageBase.SetPixel(x, y, tmpClr)
                Next x
            Next y
            highImageTop.Dispose()
        End If

        ' A high value of 0 means an empty top layer. Nonzero values index picsHigh, which holds
        ' 18 pictures.
        highTerrainTop = xeenData(mapNum).fDAT.high(pos)
        If highTerrainTop <> 0 Then
            highImageTop = New Bitmap(picsHigh(highTerrainTop))
            For y As Integer = 0 To highImageTop.Height - 1
                For x As Integer = 0 To highImageTop.Width - 1
                    tmpClr = highImageTop.GetPixel(x, y)
                    If tmpClr <> transparent Then highImageBase.SetPixel(x, y, tmpClr)
                Next x
            Next y
            highImageTop.Dispose()
        End If

        xeenData(mapNum).fDAT.image(pos) = highImageBase
        highImageBase = Nothing
        highImageTop = Nothing
    End Sub

    ''' <summary>
    ''' Builds the 16x16 map grid, the tile palettes, the monster and object buttons and the
    ''' full-map flag boxes, and wires their handlers. The click handlers parse control names back
    ''' into indexes, so the "MapL", "btnLL", "btnLH" and "btnHH" prefixes must match them.
    ''' </summary>
    Private Sub FormSetup()
        Dim labelTop As Integer = 290
        Dim labelLeft As Integer = -20
        Dim x As UShort

        ' Each new row of 16 moves 18 pixels up. Tile 0 sits at bottom left (Top 272, Left 2) and
        ' tile 255 at top right (Top 2, Left 332). A tile's index is row * 16 + column, with row 0
        ' at the bottom.
        For x = 0 To 255
            If x Mod 16 = 0 Then
                labelTop -= 18
                labelLeft = -20
            End If
            labelLeft += 22

            mapLabel(x) = New Label
            With mapLabel(x)
                .Name = "MapL" & x
                .Width = 22
                .Height = 18
                .Left = labelLeft
                .Top = labelTop
                .BorderStyle = BorderStyle.None
                .ImageAlign = ContentAlignment.MiddleCenter
                .BackColor = Me.BackColor
            End With
            AddHandler mapLabel(x).Click, AddressOf ClickMap
            pnlMapArea.Controls.Add(mapLabel(x))
            mapLabel(x).Visible = True
        Next x

        AddHandler dgText.CellValueChanged, AddressOf TextModified
        AddHandler dgText.RowsRemoved, AddressOf TextModified

        AddHandler btnSave.Click, AddressOf WriteFile

        AddHandler cbShowEvents.CheckedChanged, AddressOf highlightTiles
        AddHandler cbShowMonsters.CheckedChanged, AddressOf highlightTiles
        AddHandler cbShowObjects.CheckedChanged, AddressOf highlightTiles
        AddHandler cbShowSleep.CheckedChanged, AddressOf highlightTiles

        AddHandler btnNoSleepFlag.Click, AddressOf btnNoSleep
        AddHandler btnNoSleepFlag_Remove.Click, AddressOf btnNoSleep
        AddHandler btnEventAdd.Click, AddressOf btnEvents_Click
        AddHandler btnEventClear.Click, AddressOf btnEvents_Click
        AddHandler btnAutoEvent.Click, AddressOf btnAutoEventClick
        AddHandler btnAutoEventRemove.Click, AddressOf btnAutoEventClick

        'maximum size for the pics: 28x24
        picsLL(0) = My.Resources.L00     'bitmap is 28x24
        picsLL(1) = My.Resources.L01     'bitmap is 28x24
        picsLL(2) = My.Resources.L02     'bitmap is 28x24
        picsLL(3) = My.Resources.L03     'bitmap is 28x24
        picsLL(4) = My.Resources.L04     'bitmap is 28x24
        picsLL(5) = My.Resources.L05     'bitmap is 28x24
        picsLL(6) = My.Resources.L06     'bitmap is 28x24
        picsLL(7) = My.Resources.L07     'bitmap is 28x24
        picsLL(8) = My.Resources.L08     'bitmap is 28x24
        picsLL(9) = My.Resources.L09     'bitmap is 28x24
        picsLL(10) = My.Resources.L10    'bitmap is 28x24
        picsLL(11) = My.Resources.L11    'bitmap is 28x24
        picsLL(12) = My.Resources.L12    'bitmap is 28x24
        picsLL(13) = My.Resources.L13    'bitmap is 28x24
        picsLL(14) = My.Resources.L14    'bitmap is 28x24
        picsLL(15) = My.Resources.L15    'bitmap is 28x24

        picsLH(0) = My.Resources.L16     'bitmap is 28x24
        picsLH(1) = My.Resources.L17     'bitmap is 28x24
        picsLH(2) = My.Resources.L18     'bitmap is 28x24
        picsLH(3) = My.Resources.L19     'bitmap is 28x24
        picsLH(4) = My.Resources.L20     'bitmap is 28x24
        picsLH(5) = My.Resources.L21     'bitmap is 28x24
        picsLH(6) = My.Resources.L22     'bitmap is 28x24
        picsLH(7) = My.Resources.L23     'bitmap is 28x24
        picsLH(8) = My.Resources.L24     'bitmap is 28x24
        picsLH(9) = My.Resources.L25     'bitmap is 28x24
        picsLH(10) = My.Resources.L26    'bitmap is 28x24
        picsLH(11) = My.Resources.L27    'bitmap is 28x24
        picsLH(12) = My.Resources.L28    'bitmap is 28x24
        picsLH(13) = My.Resources.L29    'bitmap is 28x24
        picsLH(14) = My.Resources.L30    'bitmap is 28x24
        picsLH(15) = My.Resources.L31    'bitmap is 28x24

        picsLHc(0) = My.Resources.LHc00     'bitmap is 28x24
        picsLHc(1) = My.Resources.LHc01     'bitmap is 28x24
        picsLHc(2) = My.Resources.LHc02     'bitmap is 28x24
        picsLHc(3) = My.Resources.LHc03     'bitmap is 28x24
        picsLHc(4) = My.Resources.LHc04     'bitmap is 28x24
        picsLHc(5) = My.Resources.LHc05     'bitmap is 28x24
        picsLHc(6) = My.Resources.LHc06     'bitmap is 28x24
        picsLHc(7) = My.Resources.LHc07     'bitmap is 28x24
        picsLHc(8) = My.Resources.LHc08     'bitmap is 28x24
        picsLHc(9) = My.Resources.LHc09     'bitmap is 28x24
        picsLHc(10) = My.Resources.LHc10    'bitmap is 28x24
        picsLHc(11) = My.Resources.LHc11    'bitmap is 28x24
        picsLHc(12) = My.Resources.LHc12    'bitmap is 28x24
        picsLHc(13) = My.Resources.LHc13    'bitmap is 28x24
        picsLHc(14) = My.Resources.LHc14    'bitmap is 28x24
        picsLHc(15) = My.Resources.LHc15    'bitmap is 28x24

        picsHigh(0) = My.Resources.L32      'bitmap is 28x24
        picsHigh(1) = My.Resources.L33      'bitmap is 28x24
        picsHigh(2) = My.Resources.L34      'bitmap is 28x24
        picsHigh(3) = My.Resources.L35      'bitmap is 28x24
        picsHigh(4) = My.Resources.L36      'bitmap is 28x24
        picsHigh(5) = My.Resources.L37      'bitmap is 28x24
        picsHigh(6) = My.Resources.L38      'bitmap is 28x24
        picsHigh(7) = My.Resources.L39      'bitmap is 28x24
        picsHigh(8) = My.Resources.L40      'bitmap is 28x24
        picsHigh(9) = My.Resources.L41      'bitmap is 28x24
        picsHigh(10) = My.Resources.L42     'bitmap is 28x24
        picsHigh(11) = My.Resources.L43     'bitmap is 28x24
        picsHigh(12) = My.Resources.L44     'bitmap is 28x24
        picsHigh(13) = My.Resources.L45     'bitmap is 28x24
        picsHigh(14) = My.Resources.L46     'bitmap is 28x24
        picsHigh(15) = My.Resources.L47     'bitmap is 28x24
        picsHigh(16) = My.Resources.L48     'bitmap is 28x24
        picsHigh(17) = My.Resources.L49     'bitmap is 28x24

        Dim leftOffset As Integer
        Dim width As Integer = 28
        Dim height As Integer = 24
        Dim centerX As Integer
        Dim centerY As Integer

        ' Eight 28-pixel buttons with 2-pixel gaps span 8 * 28 + 7 * 2 = 238 pixels, so leftOffset
        ' centres a row in the group box.
        leftOffset = Math.Floor((grpTerrain.Width - ((width * 8) + 14)) / 2)

        centerX = leftOffset

        centerY = 15
        For x = 0 To 15
            btnLL(x) = New Button
            With btnLL(x)
                .Width = width
                .Height = height
                .Left = centerX
                .Top = centerY
                .ImageAlign = ContentAlignment.MiddleCenter
                .Name = "btnLL" & x
                .Visible = True
                .ContextMenuStrip = contextLL
            End With
            grpTerrain.Controls.Add(btnLL(x))
            centerX += width + 2
            If x = 7 Then
                centerY += height + 2
                centerX = leftOffset
            End If

            AddHandler btnLL(x).Click, AddressOf Click_Terrain
        Next x
        ' With the second row at 15 + 26 = 41, the group becomes 41 + 24 + 10 = 75 pixels tall.
        ' This must run before grpLH and grpMM copy its size.
        grpTerrain.Height = (centerY + height + 10)

        grpLH.Height = grpTerrain.Height
        grpLH.Width = grpTerrain.Width
        leftOffset = Math.Floor((grpTerrain.Width - ((width * 8) + 14)) / 2)

        centerX = leftOffset

        centerY = 15
        For x = 0 To 15
            btnLH(x) = New Button
            With btnLH(x)
                .Width = width
                .Height = height
                .Left = centerX
                .Top = centerY
                .ImageAlign = ContentAlignment.MiddleCenter
                .Name = "btnLH" & x
                .Visible = True
                .ContextMenuStrip = contextLH
            End With
            grpLH.Controls.Add(btnLH(x))
            centerX += width + 2
            If x = 7 Then
                centerY += height + 2
                centerX = leftOffset
            End If

            AddHandler btnLH(x).Click, AddressOf Click_Terrain
        Next x

        grpMM.Height = grpTerrain.Height
        grpMM.Width = grpTerrain.Width
        ' The high palette holds nine buttons per row, wrapping after x = 8, so it is centred on a
        ' nine-button width.
        leftOffset = Math.Floor((grpTerrain.Width - ((width * 9) + 14)) / 2)

        centerX = leftOffset

        centerY = 15
        For x = 0 To 17
            btnH(x) = New Button
            With btnH(x)
                .Width = width
                .Height = height
                .Left = centerX
                .Top = centerY
                .ImageAlign = ContentAlignment.MiddleCenter
                .Image = picsHigh(x)
                .Name = "btnHH" & x
                .Visible = True
            End With
            grpMM.Controls.Add(btnH(x))
            centerX += width + 2
            If x = 8 Then
                centerY += height + 2
                centerX = leftOffset
            End If

            AddHandler btnH(x).Click, AddressOf Click_Terrain
        Next x

        centerY = 10
        ' Four 100-pixel buttons with 20-pixel gaps take 4 * 100 + 3 * 20 = 460 pixels, which
        ' centres each row of four.
        centerX = (TabPage_Monsters.Width - 460) / 2

        For x = 0 To 15
            btnMonsters(x) = New Button
            With btnMonsters(x)
                .Name = "btnMon" & x
                .Width = 100
                .Height = 22
                .Left = centerX
                .Top = centerY
            End With
            TabPage_Monsters.Controls.Add(btnMonsters(x))
            AddHandler btnMonsters(x).MouseUp, AddressOf Click_MOB
            centerX += btnMonsters(x).Width + 20
            If x = 3 Or x = 7 Or x = 11 Then
                centerX = btnMonsters(0).Left
                centerY += btnMonsters(x).Height + 5
            End If
        Next x

        centerY = 10
        centerX = (TabPage_Monsters.Width - 460) / 2

        For x = 0 To 15
            btnObjects(x) = New Button
            With btnObjects(x)
                .Name = "btnObj" & x
                .Width = 100
                .Height = 22
                .Left = centerX
                .Top = centerY
            End With
            TabPage_Objects.Controls.Add(btnObjects(x))
            AddHandler btnObjects(x).MouseUp, AddressOf Click_MOB
            centerX += btnObjects(x).Width + 20
            If x = 3 Or x = 7 Or x = 11 Then
                centerX = btnObjects(0).Left
                centerY += btnObjects(x).Height + 5
            End If
        Next x

        centerY = 15
        ' Four 115-pixel boxes with 10-pixel gaps take 490 pixels. The last row holds three boxes,
        ' 3 * 115 + 2 * 10 = 365 pixels, which is why it is centred differently after x = 7.
        centerX = (grpFullMap.Width - 490) / 2

        For x = 0 To 10
            cbFullMapFlags(x) = New CheckBox
            With cbFullMapFlags(x)
                .Name = "cbFMF" & x
                .Width = 115
                .Height = 25
                .Top = centerY
                .Left = centerX
                .Text = flagsLookup(x)
            End With
            grpFullMap.Controls.Add(cbFullMapFlags(x))
            centerX += cbFullMapFlags(x).Width + 10
            If x = 3 Then
                centerX = (grpFullMap.Width - 490) / 2
                centerY += cbFullMapFlags(x).Height + 5
            ElseIf x = 7 Then
                centerX = (grpFullMap.Width - 365) / 2
                centerY += cbFullMapFlags(x).Height + 5
            End If

            AddHandler cbFullMapFlags(x).CheckedChanged, AddressOf UpdateFlags
        Next x

        ' The two flag groups are placed from this height, so these lines must run after the loop.
        grpFullMap.Height = cbFullMapFlags(10).Top + cbFullMapFlags(10).Height + 15
        grpFlags.Top = grpFullMap.Top + grpFullMap.Height + 15
        grpFlags2.Top = grpFlags.Top

        ConstsMOB.BuildNames()

        cbDirection.SelectedIndex = 0
        UpdateSelectedCategory()

        lblModified.Text = ""

    End Sub

    ''' <summary>
    ''' Turns a palette button's name into the selected layer (1 LL, 2 LH, 3 high) and the picture
    ''' index. For example, "btnLH12" gives category 2 and value 12.
    ''' </summary>
    Private Sub Click_Terrain(ByVal sender As Object, ByVal e As EventArgs)
        Dim btn As Button

        btn = CType(sender, Button)
        Dim myName As String = btn.Name

        If myName.StartsWith("btnLL") Then
            myName = myName.Replace("btnLL", "")
            selectedCategory = Consts.category1LL
        ElseIf myName.StartsWith("btnLH") Then
            myName = myName.Replace("btnLH", "")
            selectedCategory = Consts.category2LH
        ElseIf myName.StartsWith("btnHH") Then
            myName = myName.Replace("btnHH", "")
            selectedCategory = Consts.category3High
        End If

        selectedValue = Convert.ToInt32(myName)

        UpdateSelectedCategory()
    End Sub

    ''' <summary>
    ''' A right click shows the tile's information. A left click applies the selected tool to the
    ''' tile, then rebuilds its image and marks the map changed.
    ''' </summary>
    Private Sub ClickMap(ByVal sender As Object, ByVal e As MouseEventArgs)
        'need to overlay the image over every terrain.
        'L00 through L15 is the background (terrain & mountains).
        'L16 through L31 is the top layers in LH (trees)
        'L32 to L41 is the top layers in HH (everything else to be placed on the map)

        'first, get the position that is to be altered.
        Dim pos As Byte
        Dim lbl As Label

        lbl = CType(sender, Label)
        Dim objectName As String = lbl.Name
        objectName = objectName.Replace("MapL", "")
        pos = Convert.ToByte(objectName)

        If e.Button = MouseButtons.Right Then
            DisplayMapInfo(pos)
        Else

            'determine what the user left clicks on.
            'for a left click, then update the matching byte depending on the button clicked.
            If selectedCategory < 1 Then Exit Sub
            Select Case selectedCategory
                Case Consts.category1LL
                    xeenData(currentMap).fDAT.LL(pos) = selectedValue
                Case Consts.category2LH
                    xeenData(currentMap).fDAT.LH(pos) = selectedValue
                Case Consts.category3High
                    xeenData(currentMap).fDAT.high(pos) = selectedValue
                Case Consts.category4Monster
                    AddMonster(pos, selectedValue)
                Case Consts.category5Object
                    AddObject(pos, selectedValue, cbDirection.SelectedIndex)
                Case Consts.category6NoSleep
                    AddNoSleep(pos, selectedValue)
                Case Consts.category7Event
                    If xeenData(currentMap).existsEVT = False Then
                        WarningBox("No event file (EVT) found for this map. Sorry.")
                    Else
                        AddRemoveEvent(pos)
                    End If
                Case Consts.category8AutoEvent
                    AutoEvent(pos, selectedValue)
            End Select

            ' Every left click recomposes the tile, even for monster, event and flag edits, so the
            ' label picture stays in step with the layer data.
            OverlayImage(currentMap, pos)
            mapLabel(pos).Image = xeenData(currentMap).fDAT.image(pos)
            Changed()
        End If
    End Sub

    ''' <summary>
    ''' Sets or clears bit 0 of exH, the auto-fire flag. A value of 255 clears it and any other
    ''' value sets it. Setting requires an existing event on the tile. For exH = 5, clearing gives 4
    ''' and setting again gives 5.
    ''' </summary>
    Private Sub AutoEvent(ByVal boxNumber As Byte, ByVal value As Integer)
        'Bit 0 in exH determines if an auto-firing event happens when walking on here.

        If value = 255 Then
            'remove the auto-fire trigger
            If BitLookup(xeenData(currentMap).fDAT.exH(boxNumber), 0) = True Then
                ' Subtracting 1 only when bit 0 is set, and adding only when it is clear, changes
                ' that bit alone with no borrow or carry into the others.
                xeenData(currentMap).fDAT.exH(boxNumber) -= 1
            End If
            DrawEvents(currentMap)
            Exit Sub
        End If

        If xeenData(currentMap).fDAT.hasEvent(boxNumber) = False Then
            WarningBox("There is no event on the selected tile. Please create an event before trying to make it an auto-firing event. Thanks!")
            Exit Sub
        End If

        If BitLookup(xeenData(currentMap).fDAT.exH(boxNumber), 0) = False Then
            xeenData(currentMap).fDAT.exH(boxNumber) += 1
        End If

        'now to draw it
        DrawEvents(currentMap)
    End Sub

    ''' <summary>
    ''' Sets (value 0) or clears (value 255) bit 2 of exH and keeps hasNoSleep in step with it.
    ''' Other values change neither. For exH = 1, setting gives 5.
    ''' </summary>
    Private Sub AddNoSleep(ByVal boxNumber As Byte, ByVal value As Integer)
        'Bit 2 in exH represents if the No Sleep flag is on.
        If value = 0 Then
            If xeenData(currentMap).fDAT.hasNoSleep(boxNumber) = True Then
                Exit Sub
            Else
                xeenData(currentMap).fDAT.hasNoSleep(boxNumber) = True
                If BitLookup(xeenData(currentMap).fDAT.exH(boxNumber), 2) = False Then
                    ' Adding 4 only when bit 2 is clear cannot carry into bit 3.
                    xeenData(currentMap).fDAT.exH(boxNumber) += 4
                End If
            End If
        End If

        If value = 255 Then
            If xeenData(currentMap).fDAT.hasNoSleep(boxNumber) = False Then
                Exit Sub
            Else
                xeenData(currentMap).fDAT.hasNoSleep(boxNumber) = False
                If BitLookup(xeenData(currentMap).fDAT.exH(boxNumber), 2) = True Then
                    xeenData(currentMap).fDAT.exH(boxNumber) -= 4
                End If
            End If
        End If

        If cbShowSleep.Checked = True Then
            highlightTiles()
        End If
    End Sub

    ''' <summary>
    ''' Clears the whole high layer and rebuilds it from the object list, so any high-layer tile not
    ''' under an object ends up empty. An object at (x, y) sets tile y * 16 + x, so (3, 2) gives 35.
    ''' </summary>
    Private Sub RebuildMM()
        Dim i As Integer
        Dim mmID As UShort
        Dim x As Byte
        Dim y As Byte

        For i = 0 To xeenData(currentMap).fDAT.high.Length - 1
            xeenData(currentMap).fDAT.high(i) = Byte.MinValue
            ' Each cleared tile is recomposed at once, so no stale top picture survives.
            OverlayImage(currentMap, i)
        Next i

        For i = 0 To xeenData(currentMap).fMOB.objects.items.Length - 1
            x = xeenData(currentMap).fMOB.objects.items(i).x
            y = xeenData(currentMap).fMOB.objects.items(i).y
            ' Objects outside the 16x16 grid are skipped.
            If x < 16 And y < 16 Then
                mmID = (y * 16) + x
                ' An object's id passes through objects.lookup and then the cloud or non-cloud
                ' table to give the high-layer picture. A later object on the same tile overwrites
                ' an earlier one.
                If isClouds = True Then
                    xeenData(currentMap).fDAT.high(mmID) = MOBNames.objLookC(xeenData(currentMap).fMOB.objects.lookup(xeenData(currentMap).fMOB.objects.items(i).id))
                Else
                    xeenData(currentMap).fDAT.high(mmID) = MOBNames.objLookD(xeenData(currentMap).fMOB.objects.lookup(xeenData(currentMap).fMOB.objects.items(i).id))
                End If
                OverlayImage(currentMap, mmID)
            End If
        Next i

        DrawMap(currentMap, True)
        Changed()
    End Sub

End Class
