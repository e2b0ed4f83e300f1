''' <summary>
''' Stand-in for the program's hidden string table: each key gives back its own text, and nothing
''' is decoded. What rests on these strings comes out as that text.
''' </summary>
Friend NotInheritable Class StringTable

    Private Sub New()
    End Sub

    Friend Shared Function ly(ByVal key As Integer) As String
        Return key.ToString(Globalization.CultureInfo.InvariantCulture)
    End Function
End Class
