''' <summary>
''' One film as Rovi reads it: TalriRen's RoviSearch fills Name, WebName, AlternativeName and
''' Year, and Rovi.GetFilm fills the rest from the match and images answers.
''' </summary>
Public Class Film
    Public Property Name As String
    Public Property WebName As String
    Public Property AlternativeName As String
    Public Property Year As String
    Public Property Time As String
    Public Property Genre As String
    Public Property Parental As String
    Public Property Director As String
    Public Property Plot As String
    Public Property Cast As String
    Public Property Pic As String
    Public Property ActorsLinks As ArrayList
    Public Property PhotoStrip As ArrayList
    Public Property Recomended As ArrayList
    Public Property RecomendedTxt As ArrayList
End Class
