Public Class MonsterChooser

    ''' <summary>The current world's names; ObjectChooser lists the objects instead.</summary>
    Protected Overridable Function Names() As String()
        If Form1.isClouds Then Return Form1.MOBNames.monNameC
        Return Form1.MOBNames.monNameD
    End Function

    Private Sub MonsterChooser_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Each row is "number: name", so the row index is the number put into Form1.MOBValue.
        Dim list() As String = Names()
        lstNames.Items.Clear()
        For x As Integer = 0 To list.Length - 1
            lstNames.Items.Add(x & ": " & list(x))
        Next
        ' An empty slot (255) starts with no row selected.
        If Form1.MOBValue < lstNames.Items.Count Then lstNames.SelectedIndex = Form1.MOBValue
    End Sub

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        If lstNames.SelectedIndex < 0 Then Exit Sub
        Form1.MOBValue = Convert.ToByte(lstNames.SelectedIndex)
        DialogResult = DialogResult.OK
    End Sub
End Class
