''' <summary>
''' Pairs an integer Id with display text, and ToString returns only the text, so anything
''' formatting the object shows just that.
''' </summary>
Public Class LabeledText
    Public Id As Integer
    Public Text As String = ""
    Public Sub New(itemId As Integer, itemText As String)
        Id = itemId
        Text = itemText
    End Sub
    Public Overrides Function ToString() As String
        Return Text
    End Function
End Class
