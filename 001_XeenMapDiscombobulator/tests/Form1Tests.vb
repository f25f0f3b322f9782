Imports XeenMapDiscombobulator

''' <summary>
''' Each test runs its form code inside Ui.Run, which fails the test if a queued dialog answer is
''' left unused, so every Ui.Answer call must match the number of modal dialogs the clicks open.
''' </summary>
Public Class Form1Tests

    ''' <summary>Shows Form1 as the program starts it, from a working folder holding prevDir.txt.</summary>
    Private Shared Function Start(work As String) As Form1
        Environment.CurrentDirectory = work
        ' Clearing the default instance makes the next read build a new Form1, so each start reads
        ' prevDir.txt from the working folder set just above.
        Global.XeenMapDiscombobulator.My.MyProject.Forms.Form1 = Nothing
        Dim f As Form1 = Global.XeenMapDiscombobulator.My.MyProject.Forms.Form1
        f.Show()
        Return f
    End Function

    ''' <summary>Starts with maps preselected in the folder dialog and picks it with Select.</summary>
    Private Shared Function StartIn(maps As String) As Form1
        Dim work As String = Ui.NewFolder()
        File.WriteAllText(Path.Combine(work, "prevDir.txt"), maps)
        Dim f As Form1 = Start(work)
        ' Two replies: the first accepts the folder dialog, the second the message Select shows
        ' next, such as the one for a folder with no map files.
        Ui.Answer("OK", "OK")
        f.btnSelect.PerformClick()
        Return f
    End Function

    <Fact>
    Public Sub SelectSuggestsTheNextMapAndRemembersTheFolder()
        Dim maps As String = Ui.NewFolder(), work As String = Ui.NewFolder()
        File.WriteAllBytes(Path.Combine(maps, "MAZE0003.DAT"), {})
        File.WriteAllBytes(Path.Combine(maps, "MAZEX120.DAT"), {})
        ' This name has text after the number, and the expected maximum below is 120, not 200, so
        ' such a name is not counted.
        File.WriteAllBytes(Path.Combine(maps, "MAZE0200 - Copy.DAT"), {})
        File.WriteAllText(Path.Combine(work, "prevDir.txt"), maps)
        Ui.Run(Sub()
                   Dim f As Form1 = Start(work)
                   Ui.Answer("OK")
                   f.btnSelect.PerformClick()
                   Assert.Equal("120", f.tbMaxMapsFound.Text)
                   ' The suggested number is one past the highest found: 120 gives 121.
                   Assert.Equal("121", f.tbMapNum.Text)
                   Assert.Equal("NewMap 121!", f.tbMapName.Text)
                   ' The chosen folder is saved with a trailing backslash added.
                   Assert.Equal(maps & "\", File.ReadAllText(Path.Combine(work, "prevDir.txt")))
                   f.Dispose()

                   File.WriteAllText(Path.Combine(work, "prevDir.txt"), maps & "\")
                   f = Start(work)
                   ' A saved path that already ends in a backslash is used as it stands, not
                   ' doubled.
                   Assert.Equal(maps & "\", f.FolderBrowserDialog1.SelectedPath)
               End Sub)
    End Sub

    <Fact>
    Public Sub SelectWithNoMapFilesSaysSoAndSuggestsZero()
        Ui.Run(Sub()
                   Dim f As Form1 = StartIn(Ui.NewFolder())
                   Assert.StartsWith("Ruh-Roh: No Map files (.DAT) found.", Ui.Seen(1))
                   ' With no maps the maximum reads -1, so the suggestion of 0 follows the same
                   ' plus-one rule.
                   Assert.Equal("-1", f.tbMaxMapsFound.Text)
                   Assert.Equal("0", f.tbMapNum.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub GoWritesTheBlankMapFileSet()
        Dim maps As String = Ui.NewFolder()
        Ui.Run(Sub()
                   Dim f As Form1 = StartIn(maps)
                   f.tbMapNum.Text = "5"
                   f.tbMapName.Text = "Melon Fields"
                   f.tbNorth.Text = "6" : f.tbEast.Text = "7" : f.tbSouth.Text = "8" : f.tbWest.Text = "9"
                   Ui.Answer("OK")
                   f.btnGo.PerformClick()
                   ' Seen(0) and Seen(1) are the folder dialog and the no-maps message from
                   ' StartIn, so index 2 is the dialog Go opened.
                   Assert.Equal("Complete!: Complete!", Ui.Seen(2))
               End Sub)
        Dim read As Func(Of String, Byte()) = Function(n) File.ReadAllBytes(Path.Combine(maps, n))
        Assert.Equal(Enumerable.Repeat(CByte(2), 2048), read("AAZE0005.HED"))
        ' Each text file holds its ASCII text followed by one null byte.
        Assert.Equal(Text.Encoding.ASCII.GetBytes("Melon Fields" & vbNullChar), read("DARK0005.TXT"))
        Assert.Equal(Text.Encoding.ASCII.GetBytes("Nice Melons!" & vbNullChar), read("AAZE0005.TXT"))
        Dim dat As Byte() = read("MAZE0005.DAT")
        Assert.Equal(892, dat.Length)
        ' From offset 768 the map number and the four neighbour numbers are stored as 16-bit
        ' little-endian words, so 5 becomes 5, 0.
        Assert.Equal(New Byte() {5, 0, 6, 0, 7, 0, 8, 0, 9, 0}, dat.Skip(768).Take(10))
        Assert.Equal(128, dat(781))
        ' On a map without Clouds checked, the 16 bytes from offset 782 hold 0 to 15 in order.
        Assert.Equal(Enumerable.Range(0, 16).Select(Function(i) CByte(i)), dat.Skip(782).Take(16))
        Assert.Equal(22, read("MAZE0005.EVT").Length)
        Assert.Equal(72, read("MAZE0005.MOB").Length)
        ' The XEEN text file is written only when Clouds is checked, as the next test shows.
        Assert.False(File.Exists(Path.Combine(maps, "XEEN0005.TXT")))
    End Sub

    <Fact>
    Public Sub GoOnACloudsMapAbove199WritesXNamesAndCloudsTiles()
        Dim maps As String = Ui.NewFolder()
        Ui.Run(Sub()
                   Dim f As Form1 = StartIn(maps)
                   f.tbMapNum.Text = "250"
                   f.cbClouds.Checked = True
                   ' Yes accepts the above-199 warning and OK closes the completion message.
                   Ui.Answer("Yes", "OK")
                   f.btnGo.PerformClick()
                   Assert.StartsWith("Warning!: Warning: Map numbers above 199", Ui.Seen(2))
               End Sub)
        ' Ordinal sorting keeps the expected order fixed. Every name carries an X before the
        ' number, and the XEEN file appears only here.
        Assert.Equal({"AAZEX250.HED", "AAZEX250.TXT", "MAZEX250.DAT", "MAZEX250.EVT", "MAZEX250.MOB", "XEENX250.TXT"},
                     Directory.GetFiles(maps).Select(Function(p) Path.GetFileName(p)).OrderBy(Function(n) n, StringComparer.Ordinal))
        Dim dat As Byte() = File.ReadAllBytes(Path.Combine(maps, "MAZEX250.DAT"))
        ' Entries 4, 6 and 12 read 0 in this block, and entries 11 and 12 read 0 in the next.
        Assert.Equal(New Byte() {0, 1, 2, 3, 0, 5, 0, 7, 8, 9, 10, 11, 0, 13, 14, 15}, dat.Skip(782).Take(16))
        Assert.Equal(New Byte() {0, 1, 2, 3, 4, 5, 6, 7, 8, 9, 10, 0, 0, 13, 14, 15}, dat.Skip(798).Take(16))
        ' 250 fits in the low byte, so the word is 250, 0.
        Assert.Equal(New Byte() {250, 0}, dat.Skip(768).Take(2))
    End Sub

    <Fact>
    Public Sub GoRefusesAMissingFolderABadNumberAndAnUnconfirmedHighNumber()
        Dim maps As String = Ui.NewFolder()
        Ui.Run(Sub()
                   Dim f As Form1 = Start(Ui.NewFolder())
                   ' OK closes the missing-folder error and the second dialog that follows is
                   ' cancelled. The count check below allows no third.
                   Ui.Answer("OK", "Cancel")
                   f.btnGo.PerformClick()
                   Assert.Equal("Error: Missing output folder!", Ui.Seen(0))
                   Assert.Equal(2, Ui.Seen.Count)

                   f.FolderBrowserDialog1.SelectedPath = maps
                   Ui.Answer("OK", "OK")
                   f.btnSelect.PerformClick()
                   ' Zero is refused here even though Select suggests 0 for an empty folder.
                   For Each bad As String In {"0", "1000", "abc"}
                       f.tbMapNum.Text = bad
                       Ui.Answer("OK")
                       f.btnGo.PerformClick()
                       Assert.Equal("Error!: Invalid map number!", Ui.Seen.Last)
                   Next
                   f.tbMapNum.Text = "250"
                   Ui.Answer("No")
                   f.btnGo.PerformClick()
                   ' Answering No stops Go, so together with the refusals above no file is
                   ' written.
                   Assert.StartsWith("Warning!:", Ui.Seen.Last)
               End Sub)
        Assert.Empty(Directory.GetFiles(maps))
    End Sub

    <Fact>
    Public Sub ExitClosesTheWindow()
        Ui.Run(Sub()
                   Dim f As Form1 = Start(Ui.NewFolder())
                   f.btnExit.PerformClick()
                   ' Exit disposes the form rather than just hiding it.
                   Assert.True(f.IsDisposed)
               End Sub)
    End Sub
End Class
