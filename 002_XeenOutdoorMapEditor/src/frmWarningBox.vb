Public Class frmWarningBox

    ''' <summary>
    ''' Adds Form1.strWarningMessage below what the box already shows, so earlier warnings stay.
    ''' </summary>
    Friend Sub WarningUpdate()
        If tbText.TextLength > 0 Then tbText.AppendText(vbCrLf & vbCrLf)
        tbText.AppendText(Form1.strWarningMessage)
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Close()
    End Sub
End Class
