''' <summary>
''' A NumericUpDown whose up arrow lowers the value and whose down arrow raises it.
''' </summary>
Public Class clsReverseUpDown
    Inherits NumericUpDown
    'to reverse Up/Down arrows

    Public Overrides Sub UpButton()
        MyBase.DownButton()
    End Sub

    Public Overrides Sub DownButton()
        MyBase.UpButton()
    End Sub

End Class
