' Generates the set of files for a new, empty map in a folder the user picks. Most of each file is
' a fixed byte pattern, with a few values taken from the form. Choosing a folder stores it in
' rootDir, saves it to prevDir.txt for the next start, and scans existing MAZE*.DAT files to
' suggest the next free map number. btnGo_Click validates the number, builds the shared
' four-character number suffix, then calls the Write routines in turn. Each routine opens its own
' file under rootDir, writes through a BinaryWriter and releases it with CloseFile, so rootDir
' must be set before any of them runs.
Imports System.IO

Public Class Form1

    '======================================================================
    Const prevDirFile As String = "prevDir.txt"

    ''' <summary>
    ''' Typed as Byte so that BinaryWriter.Write picks its one-byte overload; passing a bare literal
    ''' such as 0 would select the Integer overload and write four bytes.
    ''' </summary>
    Dim zeroByte As Byte = 0
    Dim oneByte As Byte = 1
    Dim twoByte As Byte = 2
    Dim fourByte As Byte = 4
    Dim maxByte As Byte = 255

    ''' <summary>
    ''' Holds the chosen folder with a trailing backslash; it stays empty until SelectFolder
    ''' succeeds, which btnGo_Click checks before writing anything.
    ''' </summary>
    Dim rootDir As String

    '======================================================================
    Private Sub btnSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelect.Click
        SelectFolder()
    End Sub

    '======================================================================
    Private Sub SelectFolder()
        ' Cancelling leaves rootDir and the text box as they were.
        If FolderBrowserDialog1.ShowDialog <> Windows.Forms.DialogResult.OK Then Return

        rootDir = FolderBrowserDialog1.SelectedPath
        ' The backslash is needed because every writer builds its path by plain concatenation of
        ' rootDir and the file name.
        If rootDir.EndsWith("\") = False Then rootDir &= "\"

        PrevDirWrite(rootDir)
        tbInput.Text = rootDir

        ProcessFolder()

    End Sub

    '======================================================================
    Private Sub ProcessFolder()

        ' Find highest exist value
        Dim maxMap As Integer = -1

        Dim myDIR As New DirectoryInfo(rootDir)
        Dim fileList() As FileInfo

        fileList = myDIR.GetFiles("MAZE*.DAT")

        If fileList.Length < 1 Then
            MessageBox.Show("No Map files (.DAT) found. Please be sure to enter the correct map number.", _
                            "Ruh-Roh", MessageBoxButtons.OK, MessageBoxIcon.Information)

        Else
            Dim fileName As String
            Dim mapNum As UInt16
            ' Names are reduced to their number by stripping the extension, the prefix and any x:
            ' MAZEX150.DAT becomes 150, and MAZE0007.DAT becomes 0007, which parses to 7.
            For Each fInfo As FileInfo In fileList
                fileName = fInfo.Name.ToLower
                fileName = fileName.Replace(".dat", "")
                fileName = fileName.Replace("maze", "")
                fileName = fileName.Replace("x", "")
                ' A MAZE*.DAT name whose remaining text is not a map number, such as a renamed
                ' copy, is skipped.
                If Not UInt16.TryParse(fileName, mapNum) Then Continue For
                If mapNum > maxMap Then maxMap = mapNum
            Next
        End If

        ' With no files found maxMap stays -1, so the form suggests map 0, which btnGo_Click
        ' rejects as invalid until the user types a number.
        tbMaxMapsFound.Text = maxMap
        maxMap += 1
        tbMapNum.Text = maxMap
        tbMapName.Text = "NewMap " & maxMap & "!"
    End Sub


    '======================================================================
    Private Sub PrevDirRead()
        ' Only presets the dialog's starting folder; rootDir is not set here, so Go still needs a
        ' folder picked in this session. The file is looked up relative to the current working
        ' directory.
        If File.Exists(prevDirFile) = False Then Return


        Try
            Dim s As FileStream = New FileStream(prevDirFile, FileMode.Open)
            Dim reader As StreamReader = New StreamReader(s)

            Dim prev As String = reader.ReadLine

            ' Only the first line is used, and only if it names a folder that still exists; any
            ' read error is swallowed so startup carries on.
            If String.IsNullOrEmpty(prev) = False AndAlso Directory.Exists(prev) Then
                FolderBrowserDialog1.SelectedPath = prev
            End If

            reader.Close()
            s.Close()

        Catch ex As Exception
        End Try


    End Sub
    Private Sub PrevDirWrite(ByVal dir As String)
        Try
            ' FileMode.Create truncates the previous contents, so the file holds just the latest
            ' folder; write errors are ignored.
            Dim s As FileStream = New FileStream(prevDirFile, FileMode.Create)
            Dim writer As StreamWriter = New StreamWriter(s)
            writer.Write(dir)
            writer.Close()
            s.Close()

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Runs once at startup so the folder dialog opens at the last used folder.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        PrevDirRead()
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

    Private Sub btnGo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGo.Click

        ' With no folder yet, the selection dialog is opened through the Select button and the
        ' click ends; the user must press Go again.
        If String.IsNullOrEmpty(rootDir) Then
            MessageBox.Show("Missing output folder!", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            btnSelect.PerformClick()
            Return
        End If


        ' ReturnUint returns 0 for blank, non-numeric or out-of-range text, so the check below
        ' catches all of those as mapNum < 1.
        Dim mapNum As UInt16 = ReturnUint(tbMapNum.Text)

        If mapNum < 1 Or mapNum > 999 Then
            MessageBox.Show("Invalid map number!", "Error!", MessageBoxButtons.OK, MessageBoxIcon.Error)
            tbMapNum.SelectAll()
            tbMapNum.Focus()
            Return
        ElseIf mapNum > 199 Then
            If MessageBox.Show("Warning: Map numbers above 199 can cause problems when re-packed into CC files." & vbCrLf & _
                               "Continue?", "Warning!", MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> Windows.Forms.DialogResult.Yes Then
                tbMapNum.SelectAll()
                tbMapNum.Focus()
                Return
            End If
        End If

        Dim mapName As String = "New Map"
        If String.IsNullOrEmpty(tbMapName.Text) = False Then mapName = tbMapName.Text

        ' Builds a four-character suffix: 7 becomes 007 then 0007, and 150 becomes 150 then X150,
        ' the same forms ProcessFolder strips when scanning.
        Dim mapNumStr As String = mapNum.ToString.PadLeft(3, "0")
        If mapNum > 99 Then
            mapNumStr = "X" & mapNumStr
        Else
            mapNumStr = "0" & mapNumStr
        End If

        ' Each file is opened independently; if one cannot be opened its error is shown, the
        ' remaining files are still written and Complete! is still reported.
        WriteHED("AAZE" & mapNumStr & ".HED")

        ' The checkbox picks the prefix of the name file and also changes the tile bytes WriteDAT
        ' writes.
        If cbClouds.Checked = True Then
            WriteTXT("XEEN" & mapNumStr & ".TXT", mapName)
        Else
            WriteTXT("DARK" & mapNumStr & ".TXT", mapName)
        End If

        WriteTXT("AAZE" & mapNumStr & ".TXT", "Nice Melons!")
        WriteDAT("MAZE" & mapNumStr & ".DAT", mapNum)
        WriteEVT("MAZE" & mapNumStr & ".EVT")
        WriteMOB("MAZE" & mapNumStr & ".MOB")

        MessageBox.Show("Complete!", "Complete!", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    '======================================================================
    Private Sub WriteMOB(ByVal fileName As String)
        ' Writes a fixed 72-byte pattern: a 48-byte block of two marker bytes each followed by 15
        ' bytes of 255, then 16 more bytes of 255, then two 8-byte groups that each start with
        ' four small values and end with four bytes of 255, then four zeros and four bytes of 255.
        Dim writer As BinaryWriter
        Dim fs As FileStream

        Try
            fs = New FileStream(rootDir & fileName, FileMode.Create, FileAccess.Write)
            writer = New BinaryWriter(fs)
        Catch ex As Exception
            ErrBox(ex.Message)
            Return
        End Try

        writer.Write(Convert.ToByte(&H1F))

        For n As UInt16 = 0 To 14
            writer.Write(maxByte)
        Next

        writer.Write(Convert.ToByte(&H17))

        For n As UInt16 = 0 To 14
            writer.Write(maxByte)
        Next

        For n As UInt16 = 0 To 15
            writer.Write(maxByte)
        Next

        writer.Write(twoByte)
        writer.Write(twoByte)
        writer.Write(zeroByte)
        writer.Write(zeroByte)
        For n As UInt16 = 0 To 3
            writer.Write(maxByte)
        Next

        writer.Write(oneByte)
        writer.Write(oneByte)
        writer.Write(zeroByte)
        writer.Write(zeroByte)
        For n As UInt16 = 0 To 3
            writer.Write(maxByte)
        Next

        For n As UInt16 = 0 To 3
            writer.Write(zeroByte)
        Next

        For n As UInt16 = 0 To 3
            writer.Write(maxByte)
        Next

        CloseFile(writer, fs)
    End Sub

    '======================================================================
    Private Sub WriteEVT(ByVal fileName As String)
        ' Writes a fixed 22-byte sequence that does not depend on the map number or any form
        ' input.
        Dim writer As BinaryWriter
        Dim fs As FileStream

        Try
            fs = New FileStream(rootDir & fileName, FileMode.Create, FileAccess.Write)
            writer = New BinaryWriter(fs)
        Catch ex As Exception
            ErrBox(ex.Message)
            Return
        End Try

        writer.Write(Convert.ToByte(&H6))
        writer.Write(twoByte)
        writer.Write(twoByte)
        writer.Write(fourByte)
        writer.Write(zeroByte)
        writer.Write(oneByte)
        writer.Write(zeroByte)

        writer.Write(Convert.ToByte(&H8))
        writer.Write(twoByte)
        writer.Write(twoByte)
        writer.Write(fourByte)
        writer.Write(oneByte)
        writer.Write(Convert.ToByte(&H9))

        writer.Write(Convert.ToByte(&H2C))
        writer.Write(oneByte)
        writer.Write(fourByte)
        writer.Write(Convert.ToByte(&H5))

        writer.Write(twoByte)
        writer.Write(twoByte)
        writer.Write(fourByte)
        writer.Write(twoByte)

        writer.Write(Convert.ToByte(&H12))

        CloseFile(writer, fs)
    End Sub

    '======================================================================
    Private Sub WriteDAT(ByVal fileName As String, ByVal mapNum As UInt16)

        ' Blank or invalid neighbour boxes become 0 through ReturnUint.
        Dim north As UInt16 = ReturnUint(tbNorth.Text)
        Dim south As UInt16 = ReturnUint(tbSouth.Text)
        Dim east As UInt16 = ReturnUint(tbEast.Text)
        Dim west As UInt16 = ReturnUint(tbWest.Text)

        Dim i As UInt16

        ' Open the stream, get out if we can't
        Dim writer As BinaryWriter
        Dim fs As FileStream
        Try
            fs = New FileStream(rootDir & fileName, FileMode.Create, FileAccess.Write)
            writer = New BinaryWriter(fs)
        Catch ex As Exception
            ErrBox(ex.Message)
            Return
        End Try

        ' Tell map about tileset B.MON
        For i = 0 To 255
            ' 256 pairs of 1 and 0 give 512 bytes, followed by 256 zero bytes, so the map number
            ' starts at byte offset 768.
            writer.Write(oneByte)
            writer.Write(zeroByte)
        Next

        ' Tell map about tileset T.MON
        For i = 0 To 255
            writer.Write(zeroByte)
        Next

        ' Write Map Number and contiguous maps
        '===========================================================================================
        writer.Write(mapNum)    ' Map Number
        ' Together with the map number just written, these are UInt16 values written as two
        ' little-endian bytes each, in the order north, east, south, west, then a zero word: 12
        ' bytes in all.
        writer.Write(north)
        writer.Write(east)
        writer.Write(south)
        writer.Write(west)
        writer.Write(Convert.ToUInt16(0))

        writer.Write(zeroByte)
        writer.Write(Convert.ToByte(128)) ' No City or Town, No map number, Not Inside

        ' Write Tile Data (0x0800)
        '===========================================================================================
        If cbClouds.Checked = True Then
            ' Both branches write 16 bytes; with clouds, the run 0 to 15 has positions 4, 6 and 12
            ' replaced by zero, while position 5 keeps 5.
            For i = 0 To 3
                writer.Write(Convert.ToByte(i))
            Next
            writer.Write(zeroByte)
            writer.Write(Convert.ToByte(&H5))
            writer.Write(zeroByte)
            For i = 7 To 11
                writer.Write(Convert.ToByte(i))
            Next
            writer.Write(zeroByte)
            For i = 13 To 15
                writer.Write(Convert.ToByte(i))
            Next
        Else
            For i = 0 To 15
                writer.Write(Convert.ToByte(i))
            Next
        End If

        ' Write Tile Data Detail (0x1000)
        '===========================================================================================
        If cbClouds.Checked = True Then
            ' Again 16 bytes; with clouds, positions 11 and 12 of the run become zero.
            For i = 0 To 10
                writer.Write(Convert.ToByte(i))
            Next
            writer.Write(zeroByte)
            writer.Write(zeroByte)
            For i = 13 To 15
                writer.Write(Convert.ToByte(i))
            Next
        Else
            For i = 0 To 15
                writer.Write(Convert.ToByte(i))
            Next
        End If

        ' Write Unknown
        '===========================================================================================
        For i = 0 To 77 ' 0x4e - 1
            ' 78 zero bytes close the record, bringing the file to 768 + 12 + 2 + 16 + 16 + 78 =
            ' 892 bytes.
            writer.Write(zeroByte)
        Next

        '===========================================================================================
        CloseFile(writer, fs)
    End Sub

    '======================================================================
    Private Sub WriteTXT(ByVal fileName As String, ByVal msg As String)
        Dim writer As BinaryWriter

        ' The String converts to its Char array here.
        Dim txt() As Char = msg

        Dim i As UInt16
        Dim fs As FileStream

        Try
            fs = New FileStream(rootDir & fileName, FileMode.Create, FileAccess.Write)
            writer = New BinaryWriter(fs)
        Catch ex As Exception
            ErrBox(ex.Message)
            Return
        End Try

        ' Each character becomes one byte from its Asc code, and a single zero byte terminates the
        ' text; an empty message would yield a file holding only that terminator.
        For i = 0 To txt.Length - 1
            writer.Write(CharCode(txt(i)))
        Next

        writer.Write(zeroByte)


        CloseFile(writer, fs)
    End Sub

    '======================================================================
    Private Sub WriteHED(ByVal fileName As String)
        Dim writer As BinaryWriter
        Dim fs As FileStream

        Try
            fs = New FileStream(rootDir & fileName, FileMode.Create, FileAccess.Write)
            writer = New BinaryWriter(fs)
        Catch ex As Exception
            ErrBox(ex.Message)
            Return
        End Try

        ' 2048 bytes, all with the value 2.
        For n As UInt16 = 0 To 2047
            writer.Write(twoByte)
        Next

        CloseFile(writer, fs)
    End Sub

    '======================================================================
    Private Function ReturnUint(ByVal input As String) As UInt16
        ' 0 doubles as the failure value, which btnGo_Click relies on to reject bad map numbers.
        Dim out As UInt16 = 0

        If String.IsNullOrEmpty(input) = False Then
            If IsNumeric(input) Then

                ' Fractions are truncated by Int: 12.7 gives 12, while 0.5 passes the first test
                ' but truncates to 0 and so returns 0; anything of 1000 or more also returns 0.
                Dim nbr As Double = Convert.ToDouble(input)
                If nbr > 0 And nbr < 1000 Then
                    Dim tmp As UInt32 = Math.Round(Int(nbr))
                    If tmp > 0 And tmp <= 999 Then
                        out = Convert.ToUInt16(tmp)
                    End If
                End If
            End If
        End If

        Return out
    End Function

    '======================================================================
    Private Sub ErrBox(ByVal msg As String)
        MessageBox.Show(msg, "Error!", MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Sub
    Private Function CharCode(ByVal chr As Char) As Byte
        ' One byte per character via Asc, which maps through the system's ANSI code page.
        Return Convert.ToByte(Asc(chr))
    End Function

    ''' <summary>
    ''' Each close is guarded on its own, so a failure closing the writer still lets the stream be
    ''' closed. Closing the writer also closes the stream, and a second Close on an already closed
    ''' FileStream does nothing.
    ''' </summary>
    Private Sub CloseFile(ByRef writer As BinaryWriter, ByRef stream As FileStream)
        Try
            writer.Close()
        Catch ex As Exception

        End Try

        Try
            stream.Close()
        Catch ex As Exception

        End Try

    End Sub

End Class
