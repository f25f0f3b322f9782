Public Class MonsterChooser

    Private Sub MonsterChooser_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Each row is "number: name", so the row index is the monster number.
        Dim names() As String = Form1.MOBNames.monNameD
        If Form1.isClouds Then names = Form1.MOBNames.monNameC

        lstNames.Items.Clear()
        For x As Integer = 0 To names.Length - 1
            lstNames.Items.Add(x & ": " & names(x))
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
