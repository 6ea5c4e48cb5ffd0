' Stand-in for the web sites TalriRen reads: the made-up films and people (Catalogue.xml) that every
' page and picture of the web stand-in is built from.

''' <summary>
''' The films and people of Catalogue.xml, read once from the assembly.
''' </summary>
Public Module Catalogue
    Private ReadOnly _root As XElement = LoadRoot()

    Private Function LoadRoot() As XElement
        Using stream As Stream = GetType(Server).Assembly.GetManifestResourceStream("Catalogue.xml")
            Return XElement.Load(stream)
        End Using
    End Function

    Public ReadOnly Property Films As IEnumerable(Of XElement)
        Get
            Return _root.Elements("film")
        End Get
    End Property

    ''' <summary>
    ''' The film or person with this id (tt… or nm…), or Nothing.
    ''' </summary>
    Public Function Find(ByVal id As String) As XElement
        Return _root.Elements().FirstOrDefault(Function(e) CStr(e.@id) = id)
    End Function

    ''' <summary>
    ''' The films whose title holds every word of the query, whole-title matches first.
    ''' </summary>
    Public Function Search(ByVal query As String) As List(Of XElement)
        Dim words As String() = query.ToLowerInvariant().Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
        If words.Length = 0 Then Return New List(Of XElement)
        Return Films.Where(Function(f) words.All(Function(w) f.@title.ToLowerInvariant().Split(" "c).Contains(w))) _
                    .OrderBy(Function(f) If(f.@title.ToLowerInvariant() = String.Join(" ", words), 0, 1)).ToList()
    End Function

    ''' <summary>
    ''' The film whose title is this one (case ignored), or Nothing.
    ''' </summary>
    Public Function FindByTitle(ByVal title As String) As XElement
        Return Films.FirstOrDefault(Function(f) String.Equals(f.@title, title.Trim(), StringComparison.OrdinalIgnoreCase))
    End Function

    Public Function PersonName(ByVal id As String) As String
        Return Find(id).@name
    End Function
End Module
