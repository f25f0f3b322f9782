Imports XeenOutdoorMapEditor

''' <summary>Writes map files and starts the editor on them.</summary>
Friend Module Maps
    ''' <summary>
    ''' Writes one map's file set in the layout part 001 writes: links N 6, E 7, S 8, W 9, tile tables
    ''' 0-15, three events on tile 2,2, one object (slot 0 = 31) at 2,2 and one monster (slot 0 = 23)
    ''' at 1,1. An indoor map has bit 7 of byte 781 clear.
    ''' </summary>
    Public Sub WriteMap(dir As String, num As Integer, Optional outdoor As Boolean = True, Optional name As String = "Map")
        Dim suffix As String = If(num > 99, "X", "0") & num.ToString("000")
        Dim dat As New List(Of Byte)
        For i As Integer = 0 To 255
            dat.AddRange({1, 0})
        Next
        dat.AddRange(New Byte(255) {})
        dat.AddRange({CByte(num And 255), CByte(num >> 8), 6, 0, 7, 0, 8, 0, 9, 0, 0, 0, 0, If(outdoor, 128, 0)})
        For i As Integer = 0 To 31
            dat.Add(CByte(i Mod 16))
        Next
        dat.AddRange(New Byte(77) {})
        File.WriteAllBytes(Path.Combine(dir, "MAZE" & suffix & ".DAT"), dat.ToArray)
        File.WriteAllBytes(Path.Combine(dir, "MAZE" & suffix & ".EVT"), {6, 2, 2, 4, 0, 1, 0, 8, 2, 2, 4, 1, 9, &H2C, 1, 4, 5, 2, 2, 4, 2, &H12})
        Dim mob As New List(Of Byte) From {&H1F}
        mob.AddRange(Enumerable.Repeat(CByte(255), 15))
        mob.Add(&H17)
        mob.AddRange(Enumerable.Repeat(CByte(255), 31))
        mob.AddRange({2, 2, 0, 0, 255, 255, 255, 255, 1, 1, 0, 0, 255, 255, 255, 255, 0, 0, 0, 0, 255, 255, 255, 255})
        File.WriteAllBytes(Path.Combine(dir, "MAZE" & suffix & ".MOB"), mob.ToArray)
        File.WriteAllBytes(Path.Combine(dir, "AAZE" & suffix & ".HED"), Enumerable.Repeat(CByte(2), 2048).ToArray)
        File.WriteAllBytes(Path.Combine(dir, "AAZE" & suffix & ".TXT"), Text.Encoding.ASCII.GetBytes("Nice Melons!" & vbNullChar))
        File.WriteAllBytes(Path.Combine(dir, "DARK" & suffix & ".TXT"), Text.Encoding.ASCII.GetBytes(name & vbNullChar))
    End Sub

    ''' <summary>
    ''' Starts the editor as the program does, its folder dialog preselected on maps, and gives
    ''' replies to the dialogs that opening shows (by default: the folder's OK, then Darkside).
    ''' </summary>
    Public Function Open(maps As String, ParamArray replies() As Object) As Form1
        Dim work As String = Ui.NewFolder()
        File.WriteAllText(Path.Combine(work, "prevDirOME.dat"), maps)
        Environment.CurrentDirectory = work
        Ui.Answer(If(replies.Length = 0, {"OK", "Yes"}, replies))
        Global.XeenOutdoorMapEditor.My.MyProject.Forms.Form1 = Nothing
        Dim f As Form1 = Global.XeenOutdoorMapEditor.My.MyProject.Forms.Form1
        f.Show()
        Return f
    End Function

    ''' <summary>A folder holding outdoor maps 5 and 7 and indoor map 6.</summary>
    Public Function ThreeMaps() As String
        Dim dir As String = Ui.NewFolder()
        WriteMap(dir, 5, name:="Five")
        WriteMap(dir, 6, False, "Six")
        WriteMap(dir, 7, name:="Seven")
        Return dir
    End Function

    ''' <summary>The map numbers of the folder's outdoor maps, in the order GetFiles lists them.</summary>
    Public Function OutdoorOrder(dir As String) As Integer()
        Return New DirectoryInfo(dir).GetFiles("MAZE*.DAT").Select(Function(fi) CInt(fi.Name.Substring(5, 3))).Where(Function(n) n <> 6).ToArray
    End Function

    ''' <summary>The map the editor shows.</summary>
    Public Function Map(f As Form1) As XeenData
        Return f.xeenData(f.currentMap)
    End Function

    Public Function Tile(f As Form1, index As Integer) As Label
        Return CType(f.pnlMapArea.Controls("MapL" & index), Label)
    End Function

    ''' <summary>Raises a mouse event on a control as a click of the given button there would.</summary>
    Public Sub Mouse(c As Control, button As MouseButtons, Optional handler As String = "OnClick")
        GetType(Control).GetMethod(handler, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).
            Invoke(c, {New MouseEventArgs(button, 1, 5, 5, 0)})
    End Sub

    ''' <summary>Opens a palette button's menu and clicks one of its items, as a right-click would.</summary>
    Public Sub Pick(menu As ContextMenuStrip, button As Control, item As ToolStripItem)
        ' Mono sets SourceControl only when a right-click on the button opens the menu.
        GetType(ContextMenuStrip).GetMethod("SetSourceControl", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).
            Invoke(menu, {button})
        menu.Show(button, Point.Empty)
        GetType(ToolStrip).GetMethod("OnItemClicked", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).
            Invoke(menu, {New ToolStripItemClickedEventArgs(item)})
        menu.Close()
    End Sub

    ''' <summary>Types text into a grid cell and commits it, as a user's edit does.</summary>
    Public Sub Type(grid As DataGridView, row As Integer, column As Integer, text As String)
        grid.CurrentCell = grid.Rows(row).Cells(column)
        grid.BeginEdit(True)
        grid.EditingControl.Text = text
        grid.EndEdit()
        Application.DoEvents()
    End Sub

    ''' <summary>Raises a grid's protected event method, as the matching mouse action does.</summary>
    Public Sub Raise(grid As DataGridView, handler As String, args As EventArgs)
        GetType(DataGridView).GetMethod(handler, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(grid, {args})
    End Sub
End Module
