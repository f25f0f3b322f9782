''' <summary>MonsterChooser's dialog, listing the current world's objects.</summary>
Public Class ObjectChooser
    Inherits MonsterChooser

    Public Sub New()
        Text = "Choose Object"
    End Sub

    Protected Overrides Function Names() As String()
        If Form1.isClouds Then Return Form1.MOBNames.objNameC
        Return Form1.MOBNames.objNameD
    End Function
End Class
