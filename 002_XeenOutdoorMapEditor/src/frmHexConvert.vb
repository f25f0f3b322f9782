Public Class frmHexConvert

    Dim runningUpdate As Boolean = False
    Dim intTemp As Int64

    Private Sub tbDecimal_TextChanged(sender As Object, e As EventArgs) Handles tbDecimal.TextChanged

        ' Setting the other box's Text raises its TextChanged, so this flag keeps the two handlers
        ' from re-entering each other.
        If runningUpdate Then Exit Sub
        runningUpdate = True

        Dim text As String = tbDecimal.Text
        If String.IsNullOrEmpty(text) Then
            tbHex.Text = ""
            runningUpdate = False
            Exit Sub
        End If

        If Not IsNumeric(text) Then
            tbHex.Text = ""
            runningUpdate = False
            Exit Sub
        End If

        ' Double to Int64 rounds half to even, so "2.5" becomes 2. The double is kept within 0 to
        ' 9999 before it is converted, so no typed value overflows Int64.
        intTemp = Math.Max(Math.Min(CDbl(text), 9999), 0)
        tbDecimal.Text = intTemp
        tbHex.Text = String.Format("{0:x}", intTemp)
        runningUpdate = False

    End Sub

    Private Sub tbHex_TextChanged(sender As Object, e As EventArgs) Handles tbHex.TextChanged

        If runningUpdate Then Exit Sub
        runningUpdate = True

        Dim text As String = tbHex.Text
        If String.IsNullOrEmpty(text) Then
            tbDecimal.Text = ""
            runningUpdate = False
            Exit Sub
        End If

        ' With &H, CInt reads the text as hex; invalid hex throws and clears the decimal box.
        text = "&H" & text
        Try
            intTemp = CInt(text)
        Catch ex As Exception
            tbDecimal.Text = ""
            runningUpdate = False
            Exit Sub
        End Try

        ' Values outside 0 to 9999 are clamped as on the decimal side, and the hex box then shows
        ' the clamped value.
        If intTemp < 0 Or intTemp > 9999 Then
            intTemp = Math.Max(Math.Min(intTemp, 9999), 0)
            tbHex.Text = String.Format("{0:x}", intTemp)
        End If
        tbDecimal.Text = intTemp
        runningUpdate = False

    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Close()
    End Sub
End Class
