' Walks the configured movie folders, turns each video file name into a cleaned title, records the
' files in the LocalFiles FilesTable, and then attaches subtitle files to the recorded titles.
' LoadNamesToDS drives a run. GetVideoFormats must fill the extension list first. DirSearch then
' recurses through the folders with Parallel.ForEach, hands each video file to
' GetNamesFromDirectory and collects subtitle paths, and SetSubTitlesDS matches those paths last.
' Worker threads share the SubTitles list and the FilesTable, so both are changed only under
' SyncLock.
Imports System.Collections.Generic
Imports WatTmdb.V3
Imports System
Imports System.Threading.Tasks
Imports System.IO
Imports System.Globalization
Imports HtmlAgilityPack

Public Class Names
    Implements IDisposable

    ''' <summary>
    ''' Semicolon-terminated list of enabled video extensions, such as ".avi;.mkv;", filled by
    ''' GetVideoFormats; it stays Nothing until that runs, so DirSearch depends on it having been
    ''' called.
    ''' </summary>
    Private _videoFormats As String
    Private _subtitlesFormats As String
    ''' <summary>
    ''' Full paths of subtitle files found during the scan, added from parallel tasks and read by
    ''' SetSubTitlesDS once the whole scan is done.
    ''' </summary>
    Private SubTitles As ArrayList
    ''' <summary>
    ''' Comma-separated entries read from settings; a word containing any of them ends the title in
    ''' GetNamesFromDirectory, apart from the numeric exemptions there.
    ''' </summary>
    Private CharsContains As String = My.Settings.WordsToCut
    ''' <summary>
    ''' Words starting with any of these entries, compared in lower case, end the title; the "("
    ''' entry is what stops a title at a parenthesised year.
    ''' </summary>
    Private CharsStartWith As String = "ws,(,stv"
    ''' <summary>
    ''' Whole words, compared in lower case, that end the title.
    ''' </summary>
    Private CharsEquals As String = "unrated,-,tc,r5,hd,cd,swesub,director's,engsub,hebsub,sd,hdtv"
    ''' <summary>
    ''' Fragments deleted from the name with case-sensitive Replace, one after another in list
    ''' order, so a longer entry listed before a shorter prefix of it is removed whole before the
    ''' shorter one is tried.
    ''' </summary>
    Private ReplaceStrings As String = "Aqos-,Aqos,PDTV,Wtf-,AA-Sample ,Special Edition,IMAX ,James Bond,Arrow-,Refined-,-720p,-1080p,-wbz,-Disney,_Aaf-,Arw-,-done,AVCHD-, HQ,LKRG,-PrisM,Dmd-,Domino-,Done-,PrisM-,Lazi-,Nedivx-,Prestige-,Santi-,Mvs-,-full,-sh2,Disney-,Disney's,Possessed-,Full Movie,HDTV,BBC,Cosmic-,Disney,-taste,-colomb,Havoc,-ZEKTORM,-Movie,8 Com,Divx,Hefty-,Ísltxt,Iguana-,Special Features,Moh-,Keltz,-sample-vision,Portuguese,Sph-, Pg,HebDub,Twiz-,Hallmark-,Sample-,-Dark Fury,DIRECTORS CUT,Cpasbien,Moovee-,-SAMPLE,Aaf-,Shazaam,-slips,BP-,-sample,D1,-extrascenerg,Alliance-,EMBER-,-Westward, Mkv,Aqos-,AIO,-Lynn,ITA ENG,AXXo,Directors Cut,Ams ,-tcw,THEATRICAL,-pieta,-axed,Tgnw,-fox,MULTi"

    ''' <summary>
    ''' Shared helper used for series detection and for the letter case of stored names.
    ''' </summary>
    Private _Utils As Utils = Utils.GetSingleton()
    Dim ReplaceChars() As String
    Dim ContainsChars() As String
    Dim StartWithChars() As String
    Dim EqualsChars() As String

    Private _m_ds As DataSet

    ''' <summary>
    ''' The DirectCast makes construction fail with InvalidCastException for any dataset that is not
    ''' a LocalFiles.
    ''' </summary>
    Public Sub New(ByVal m_ds As DataSet)
        _m_ds = DirectCast(m_ds, LocalFiles)
        SubTitles = New ArrayList
        _subtitlesFormats = ".srt;.sub;"

        ' RemoveEmptyEntries matters: IndexOf and StartsWith with an empty string always succeed,
        ' so an empty entry from a doubled comma would match every word in the tag checks.
        ReplaceChars = ReplaceStrings.Split(New Char() {","c}, StringSplitOptions.RemoveEmptyEntries)
        ContainsChars = CharsContains.Split(New Char() {","c}, StringSplitOptions.RemoveEmptyEntries)
        StartWithChars = CharsStartWith.Split(New Char() {","c}, StringSplitOptions.RemoveEmptyEntries)
        EqualsChars = CharsEquals.Split(New Char() {","c}, StringSplitOptions.RemoveEmptyEntries)

    End Sub

    ''' <summary>
    ''' Entry point of a scan; any exception from the search or the subtitle matching is swallowed,
    ''' so a failed run leaves whatever rows were added before the failure.
    ''' </summary>
    Public Sub LoadNamesToDS()
        ' Must run before DirSearch, whose file filter reads _videoFormats.
        GetVideoFormats()
        Try
            ' MoviesDir may list several roots separated by commas, and each is searched in turn.
            For Each sDir As String In My.Settings.MoviesDir.Split(New Char() {","c}, StringSplitOptions.RemoveEmptyEntries)
                DirSearch(sDir)
            Next
            ' Runs after every root has been searched, because the matching needs the complete
            ' subtitle list.
            SetSubTitlesDS()
        Catch excpt As Exception
        End Try
    End Sub


    ''' <summary>
    ''' Builds the extension list from the boolean settings; each entry ends with ";" so that
    ''' DirSearch can look up an extension plus ";" and an extension such as ".mp" does not match
    ''' inside ".mp4;".
    ''' </summary>
    Private Function GetVideoFormats() As String
        Try
            ' Reset first, and the AVI line assigns rather than appends, so calling this twice
            ' does not duplicate entries.
            _videoFormats = String.Empty
            If My.Settings.AVI Then _videoFormats = ".avi;"
            If My.Settings.MPG Then _videoFormats &= ".mpg;"
            If My.Settings.MKV Then _videoFormats &= ".mkv;"
            If My.Settings.WMV Then _videoFormats &= ".wmv;"
            If My.Settings.MP4 Then _videoFormats &= ".mp4;"
            If My.Settings.MOV Then _videoFormats &= ".mov;"
            If My.Settings.MVB Then _videoFormats &= ".mvb;"
            If My.Settings.RMVB Then _videoFormats &= ".rmvb;"
            If My.Settings.ISO Then _videoFormats &= ".iso;"
            If My.Settings.M2TS Then _videoFormats &= ".m2ts;"
            If My.Settings.M4V Then _videoFormats &= ".m4v;"
            If My.Settings.FLV Then _videoFormats &= ".flv;"
        Catch Ex As Exception
        End Try
        Return _videoFormats
    End Function

    ''' <summary>
    ''' Recursive, parallel walk of one directory tree: the files of the current folder are
    ''' classified first, then each subfolder is searched on its own parallel task.
    ''' </summary>
    Private Sub DirSearch(dir As String)
        Dim files As String() = Nothing
        Dim dirs As String() = Nothing
        Try
            ' Both lists are read before any work starts, so a folder whose listing fails
            ' contributes neither files nor subfolders.
            dirs = Directory.GetDirectories(dir)
            files = Directory.GetFiles(dir, "*.*")
        Catch excpt As UnauthorizedAccessException
        Catch excpt As DirectoryNotFoundException
            ' A folder that vanished between listing and reading ends this branch of the
            ' recursion.
            Return
        End Try

        If files IsNot Nothing Then
            ' Each file runs on a thread-pool task, so GetNamesFromDirectory and the SubTitles
            ' list must tolerate concurrent callers.
            Parallel.ForEach(files, Sub(f)
                                        ' windows UI refresh
                                        Dim dInfo As New FileInfo(f)
                                        Application.DoEvents()
                                        ' The extension is lower-cased and given a trailing ";"
                                        ' before the lookup, so ".MKV" matches ".mkv;"; a file
                                        ' with no extension is ignored, and video formats are
                                        ' tested before subtitle formats.
                                        If Not String.IsNullOrEmpty(dInfo.Extension) AndAlso _videoFormats.IndexOf(dInfo.Extension.ToLower & ";") <> -1 Then
                                            GetNamesFromDirectory(dInfo)
                                        ElseIf Not String.IsNullOrEmpty(dInfo.Extension) AndAlso _subtitlesFormats.IndexOf(dInfo.Extension.ToLower & ";") <> -1 Then
                                            ' Files are handled in parallel, and an ArrayList takes one Add at a time.
                                            SyncLock SubTitles
                                                SubTitles.Add(dInfo.ToString)
                                            End SyncLock
                                        End If
                                    End Sub)
        End If
        If files IsNot Nothing Then
            ' Parallel.ForEach returns only after every nested search finishes, so the whole tree
            ' is done when the root call returns.
            Parallel.ForEach(dirs, Sub(dSub)
                                       DirSearch(dSub)
                                   End Sub)
        End If
    End Sub

    ''' <summary>
    ''' Attaches subtitle paths to the rows of Main.LocalFiles1.FilesTable: series rows by episode
    ''' file name, film rows by the words of the title.
    ''' </summary>
    Public Sub SetSubTitlesDS()
        If SubTitles.Count = 0 Then Return
        ' An exception inside one row skips the rest of that row only; the next row is still
        ' processed.
        For Each series As LocalFiles.FilesTableRow In Main.LocalFiles1.FilesTable.Rows
            Try
                ' Words are split on spaces only, so punctuation stays part of a word, and the
                ' whole lower-cased word must appear in the subtitle path.
                Dim wordsReal() As String = series.RealName.ToLower.Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
                Dim keywordsNbr As Integer = wordsReal.Length
                Dim keywordsFound As Integer = 0
                For Each sSub As String In SubTitles ' search sub matching a series
                    ' windows UI refresh
                    Application.DoEvents()
                    ' Series rows hold their episode paths joined with "@", so the subtitle's bare
                    ' file name is searched as a substring of that string; "D:\x\Show.S01E02.srt"
                    ' gives "Show.S01E02", which is found in "D:\x\Show.S01E02.avi@", and the
                    ' subtitle path is appended to SeriesSubs with the same separator.
                    If series.IsSeries Then
                        If series.SeriesFiles.IndexOf(Path.GetFileNameWithoutExtension(sSub)) <> -1 Then
                            series.SeriesSubs &= sSub & "@"
                        End If
                    Else
                        ' Counts how many title words occur anywhere in the lower-cased subtitle
                        ' path, folder names included; the count is reset after each subtitle, so
                        ' a single subtitle path must hold all the words.
                        For Each sword As String In wordsReal
                            If sSub.ToLower.IndexOf(sword.ToLower) <> -1 Then
                                keywordsFound += 1
                                ' For the title "dark river" there are two words; for
                                ' "D:\Subs\Dark.River.CD2.srt" both are found and the count
                                ' reaches 2, no disc-one marker is present but "cd2" is, so the
                                ' path goes to SubsCd2.
                                If keywordsFound = keywordsNbr Then
                                    If sSub.ToLower.IndexOf("cd1") <> -1 OrElse sSub.ToLower.IndexOf("cd-1") <> -1 OrElse sSub.ToLower.IndexOf("cd 1") <> -1 OrElse sSub.ToLower.IndexOf("cd.1") <> -1 OrElse sSub.ToLower.IndexOf("pt 1") <> -1 OrElse sSub.ToLower.IndexOf("1cd") <> -1 Then
                                        series.SubsCd1 = sSub
                                        keywordsFound = 0
                                    ElseIf sSub.ToLower.IndexOf("cd2") <> -1 OrElse sSub.ToLower.IndexOf("cd-2") <> -1 OrElse sSub.ToLower.IndexOf("cd 2") <> -1 OrElse sSub.ToLower.IndexOf("cd.2") <> -1 OrElse sSub.ToLower.IndexOf("pt 2") <> -1 OrElse sSub.ToLower.IndexOf("2cd") <> -1 Then
                                        series.SubsCd2 = sSub
                                        keywordsFound = 0
                                    Else
                                        ' A full match with no disc marker counts as disc one; a
                                        ' later matching subtitle overwrites an earlier one in the
                                        ' same slot.
                                        series.SubsCd1 = sSub
                                        keywordsFound = 0
                                    End If
                                End If
                            ElseIf sword = "&" Then
                                ' A title word "&" that is not found literally still counts when
                                ' "and" appears anywhere in the path, even inside another word.
                                If sSub.ToLower.IndexOf("and") <> -1 Then
                                    keywordsFound += 1
                                End If
                            End If
                        Next
                        keywordsFound = 0
                    End If
                Next
            Catch excpt As Exception
            End Try
        Next
    End Sub

    ''' <summary>
    ''' Cleans one video file name into a title (Simplename) and merges the file into FilesTable. It
    ''' strips noise and disc markers, detects series and maps them to fixed titles, and drops
    ''' leading numbers and years. It then deletes the ReplaceStrings fragments and keeps words up
    ''' to the first release tag. It is called concurrently from DirSearch, and only the table
    ''' update is locked.
    ''' </summary>
    Private Sub GetNamesFromDirectory(sFile As FileInfo)
        Dim Simplename As String = String.Empty
        Dim sName() As String
        Dim FileName As String = String.Empty
        Dim IsSeries As Boolean = False
        ' This is the path as listed by Directory.GetFiles, and it is what gets stored in the row.
        FileName = sFile.ToString

        Dim Name As String = Path.GetFileNameWithoutExtension(FileName)
        Name = Name.TrimEnd(Chr(160))
        Name = Name.TrimStart("-")
        Name = Name.Replace("€", "A")

        ' More than one hyphen means hyphens serve as word separators: "Dark-River-Story" splits
        ' into 3 parts and becomes "Dark River Story", while "Dark River-Grp" has 2 parts and
        ' keeps its hyphen.
        If Name.Split("-").Count > 2 Then
            Name = Name.Replace("-", " ")
        End If

        ' Everything from " Eng " onward is dropped.
        If Name.Contains(" Eng ") Then Name = Name.Substring(0, Name.IndexOf(" Eng "))
        If Name = "9 11" Then
            Name = "9/11"
        ElseIf Name.IndexOf(" B C") <> -1 Then
            Name = Name.Replace(" B C", " BC")
        End If
        ' Only the first matching case in this chain is handled, and Replace removes every
        ' occurrence of that text, not just the one at the end.
        If Name.EndsWith("Dino") Then
            Name = Name.Replace(" Dino", "")
        ElseIf Name.EndsWith("Spanish") Then
            Name = Name.Replace(" Spanish", "")
        ElseIf Name.EndsWith(" Sample") Then
            Name = Name.Replace(" Sample", "")
        ElseIf Name.EndsWith(" ITA") Then
            Name = Name.Replace(" ITA", "")
        ElseIf Name.EndsWith(" Movie Trailer") Then
            Name = Name.Replace(" Movie Trailer", "")
        ElseIf Name.EndsWith("-TS") Then
            Name = Name.Replace("-TS", "")
        ElseIf Name.EndsWith(" DC") Then
            Name = Name.Replace(" DC", "")
        ElseIf Name.EndsWith(" Remake") Then
            Name = Name.Replace(" Remake", "")
        ElseIf Name.Contains("Moon Light") Then
            Name = Name.Replace("Moon Light", "Moonlight")
        End If
        ' The dotted and hyphenated disc markers are replaced before the bare ones, so "Title.CD1"
        ' becomes "Title" rather than "Title."; CheckIfCD runs again on the full path when
        ' merging, to pick FileCd2.
        If CheckIfCD(Name) Then
            Name = Name.Replace(".CD1", "").Replace(".CD2", "")
            Name = Name.Replace(".cd1", "").Replace(".cd2", "")
            Name = Name.Replace(".CD 1", "").Replace(".CD 2", "")
            Name = Name.Replace("-cd1", "").Replace("-cd2", "")
            Name = Name.Replace("-CD1", "").Replace("-CD2", "")
            Name = Name.Replace(".CD-1", "").Replace(".CD-2", "")
            Name = Name.Replace(".cd-1", "").Replace(".cd-2", "")
            Name = Name.Replace("-cd-1", "").Replace("-cd-2", "")
            Name = Name.Replace(".1CD", "").Replace(".2CD", "")
            Name = Name.Replace(".1cd", "").Replace(".2cd", "")
            Name = Name.Replace("-1CD", "").Replace("-2CD", "")
            Name = Name.Replace("-1cd", "").Replace("-2cd", "")
            Name = Name.Replace("1CD", "").Replace("2CD", "")
            Name = Name.Replace("CD1", "").Replace("CD2", "")
            Name = Name.Replace("CD 1", "").Replace("CD 2", "")
            Name = Name.Replace("CD-1", "").Replace("CD-2", "")
            Name = Name.Replace("1cd", "").Replace("2cd", "")
            Name = Name.Replace("cd1", "").Replace("cd2", "")
            Name = Name.Replace("cd 1", "").Replace("cd 2", "")
            Name = Name.Replace("cd-1", "").Replace("cd-2", "")
            Name = Name.Replace(" pt 1", "").Replace(" pt 2", "")
            Name = Name.Replace(" Pt 1", "").Replace(" Pt 2", "")
            Name = Name.Replace(" PT 1", "").Replace(" PT 2", "")
        End If
        ' Series names are forced to fixed titles so that all episodes of one show share a single
        ' row; the checks run in order, so a later match overrides an earlier one.
        If _Utils.CheckIfSeries(Name) Then
            ' A name of exactly 4 or 6 characters is cleared, and the empty name makes the check
            ' below skip the file completely, so it is not stored.
            If Name.Length = 6 OrElse Name.Length = 4 Then Name = String.Empty
            If Name.ToLower.IndexOf(" season") <> -1 Then Name = Name.Substring(0, Name.ToLower.IndexOf(" season"))
            If Name.ToLower.StartsWith("bones ") Then Name = "Bones"
            If Name.ToLower.IndexOf("buffy the vampire slayer") <> -1 Then Name = "Buffy The Vampire Slayer"
            If Name.ToLower.IndexOf("the big bang theory") <> -1 Then Name = "The Big Bang Theory"
            If Name.ToLower.StartsWith("angel ") Then Name = "Angel"
            If Name.ToLower.StartsWith("alias ") Then Name = "Alias"
            If Name.ToLower.StartsWith("family guy ") Then Name = "Family Guy"
            If Name.ToLower.StartsWith("animaniacs ") Then Name = "Animaniacs"
            If Name.ToLower.StartsWith("american dad ") Then Name = "American Dad"
            If Name.ToLower.StartsWith("burn notice ") Then Name = "Burn Notice"
            If Name.ToLower.StartsWith("how i met your mother ") Then Name = "How I Met Your Mother"
            If Name.ToLower.StartsWith("two and a half men ") OrElse Name.ToLower.StartsWith("two & a half men ") Then Name = "Two & A Half Men"
            If Name.ToLower.StartsWith("prison break ") Then Name = "Prison Break"
            If Name.ToLower.StartsWith("all in the family ") Then Name = "All In The Family"
            If Name.ToLower.Contains("tom ") AndAlso Name.ToLower.Contains("jerry") Then Name = "Tom & Jerry"
            If Name.ToLower.StartsWith("band of brothers ") Then Name = "Band Of Brothers"
            If Name.ToLower.StartsWith("spartacus gods of the arena ") Then Name = "Spartacus Gods Of The Arena"
            If Name.ToLower.StartsWith("lost 1") OrElse Name.ToLower.StartsWith("lost 2") OrElse Name.ToLower.StartsWith("lost 3") OrElse Name.ToLower.StartsWith("lost 4") OrElse Name.ToLower.StartsWith("lost 5") OrElse Name.ToLower.StartsWith("lost 6") Then Name = "Lost"
            If (Name.ToLower.StartsWith("avatar") AndAlso Name.ToLower.IndexOf("ep") <> -1) OrElse Name.ToLower.IndexOf("last airbender") <> -1 Then Name = "Avatar The Last Airbender"
            If Name.ToLower.StartsWith("24 day") Then Name = "24"
            If Name.ToLower.StartsWith("heroes") Then Name = "Heroes"
            If Name.ToLower.StartsWith("gilmore girls") Then Name = "Gilmore Girls"
            If Name.ToLower.StartsWith("thomas & friends") Then Name = "Thomas & Friends"
            If Name.ToLower.StartsWith("british gangsters faces") Then Name = "British Gangsters Faces of the Underworld"
            If Name.ToLower.StartsWith("cathouse the series") Then Name = "Cathouse the Series"
            If Name.ToLower.StartsWith("futurama") Then Name = "Futurama"
            If Name.ToLower.StartsWith("veggietales") Then Name = "VeggieTales"
            If Name.ToLower.StartsWith("the lost room") Then Name = "The Lost Room"
            ' " episode" and whatever follows are cut, and the rest is title-cased in the current
            ' culture: "Some Show Episode 3" becomes "Some Show".
            If Name.ToLower.Contains(" episode") Then
                Name = Name.Substring(0, Name.ToLower.IndexOf(" episode"))
                Name = System.Globalization.CultureInfo.CurrentCulture.TextInfo.ToTitleCase(Name.ToLower)
            End If
            IsSeries = True
        End If

        If Not String.IsNullOrEmpty(Name) Then
            ' The first "{...}" block is removed when "}" comes after "{", and spaces are trimmed
            ' from both ends: "Title {x}" becomes "Title".
            If Name.IndexOf("}") >= 0 AndAlso Name.IndexOf("{") >= 0 AndAlso (Name.IndexOf("}") + 1) > Name.IndexOf("{") Then
                Name = Name.Remove(Name.IndexOf("{"), (Name.IndexOf("}") + 1) - Name.IndexOf("{")).TrimEnd(New Char() {CChar(" ")}).TrimStart(New Char() {CChar(" ")})
            End If
            ' A leading zero is read as a track number: "01 Title" loses everything up to the
            ' first space and becomes "Title". Names containing "007" or "03" are kept, and with
            ' no space Remove throws, which is caught and leaves the name unchanged.
            If Name.StartsWith("0") AndAlso Name.IndexOf("007") < 0 AndAlso Name.IndexOf("03") < 0 Then
                Try
                    Name = Name.Remove(0, Name.IndexOf(" ")).TrimStart(" "c)
                Catch ex As Exception
                End Try
            End If
            ' Everything from a spaced "ts" tag, in any of the three casings, onward is dropped.
            If Name.IndexOf(" ts ") <> -1 Then
                Name = Name.Substring(0, Name.IndexOf(" ts "))
            ElseIf Name.IndexOf(" TS ") <> -1 Then
                Name = Name.Substring(0, Name.IndexOf(" TS "))
            ElseIf Name.IndexOf(" Ts ") <> -1 Then
                Name = Name.Substring(0, Name.IndexOf(" Ts "))
            End If

            Simplename = String.Empty
            ' Dots and underscores become spaces only here, after the earlier steps that matched
            ' text containing them.
            Name = Name.Replace(".", " ")
            Name = Name.Replace("_", " ")
            Name = Name.Replace("Don T ", "Don't ")
            If Name.EndsWith("3D") Then
                Name = Name.Replace(" 3D", "")
            ElseIf Name.EndsWith("3d") Then
                Name = Name.Replace(" 3d", "")
            End If
            ' A trailing " Le" is moved to the front: "Title Le" becomes "Le Title".
            If Name.EndsWith(" Le") Then
                Try
                    Name = "Le " & Name.Substring(0, Name.IndexOf(" Le"))
                Catch ex As Exception
                End Try
            End If
            Dim res As Char
            Try
                ' The Try swallows the exception Substring throws on a name emptied by the steps
                ' above.
                If Char.TryParse(Name.Substring(0, 1), res) AndAlso Char.IsDigit(res) Then
                    ' A single digit and a space at the start is taken as a numbering prefix
                    ' unless the whole name is one of the listed titles; Replace removes every
                    ' occurrence of that digit plus space, so "1 Title" becomes "Title".
                    If Name.StartsWith(Name.Substring(0, 1) & " ") AndAlso Name.ToLower <> "6 bullets" AndAlso Name.ToLower <> "9 songs" AndAlso Name.ToLower <> "6 degrees of hell" AndAlso Name.ToLower <> "8 ball bunny" AndAlso Name.ToLower <> "7 aum arivu" AndAlso Name.ToLower <> "4 for texas" AndAlso Name.ToLower <> "4 christmases" AndAlso Name.ToLower <> "7 seconds" AndAlso Name.ToLower <> "5 marines per 100 ragazze" AndAlso Name.ToLower <> "8 seconds" AndAlso Name.ToLower <> "3 days of normal" AndAlso Name.ToLower <> "7 dias en la habana" AndAlso Name.ToLower <> "3 days gone" AndAlso Name.ToLower <> "5 days of war" AndAlso Name.ToLower <> "3 geezers!" AndAlso Not Name.ToLower.StartsWith("9 days") AndAlso Name.ToLower <> "03 34 terremoto en chile" AndAlso Name.ToLower <> "3 a m " Then
                        Name = Name.Replace(Name.Substring(0, 1) & " ", "")
                    ElseIf Name.Contains("-") Then
                        ' A short prefix ending in a hyphen is removed: "12-Title" becomes
                        ' "Title"; Replace deletes every occurrence of that prefix in the name.
                        If (Name.IndexOf("-") < 4) AndAlso Name.IndexOf("-") <> -1 AndAlso Name.StartsWith(Name.Substring(0, 1) & "-") OrElse Name.StartsWith(Name.Substring(0, 2) & "-") OrElse Name.StartsWith(Name.Substring(0, 3) & "-") OrElse Name.StartsWith(Name.Substring(0, 4) & "-") Then
                            Name = Name.Replace(Name.Substring(0, Name.IndexOf("-") + 1), "")
                        End If
                    ElseIf (Name.Length > 5 AndAlso Name.StartsWith("19")) OrElse (Name.StartsWith("20") AndAlso Name.IndexOf(" ") = 4 AndAlso Not Name.ToLower.StartsWith("2001 a") AndAlso Not Name.ToLower.StartsWith("2001 m") AndAlso Not Name.ToLower.StartsWith("2019 a")) Then
                        ' The first five characters, a year and the character after it, are
                        ' dropped: "1999 Title" and "2010 Title" both become "Title". For "19"
                        ' only the length is tested, while "20" also needs a space at index 4 and
                        ' spares the listed titles.
                        Name = Name.Remove(0, 5)
                    End If
                End If
            Catch ex As Exception
            End Try
            ' Fragments are deleted after dots became spaces, so the entries are matched against
            ' the spaced form.
            For Each sW As String In ReplaceChars
                Name = Name.Replace(sW, "")
            Next
            sName = Name.Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
            ' A first word that starts with a digit is kept whatever it is, cut before any "[",
            ' and blanked in the array so the loop below skips it; "300 Title" starts Simplename
            ' as "300 ".
            If sName.Length > 1 AndAlso Char.TryParse(sName(0).Substring(0, 1), res) AndAlso Char.IsDigit(res) Then
                Simplename = sName(0) & " "
                If Simplename.IndexOf("[") <> -1 Then Simplename = Simplename.Substring(0, Simplename.IndexOf("["))
                sName(0) = String.Empty
            End If
            ' Words are copied in order until one is recognised as a release tag; for example a
            ' word such as "(2010)" starts with "(" and ends the title there.
            If sName.Length > 1 Then
                For Each sW As String In sName
                    ' Words holding a bracket or dot, and blanked words, take this branch. Only a
                    ' word with "[" at index 2 or later is cut before the bracket and then tested,
                    ' so "River[eng]" becomes "River". The rest are skipped without ending the
                    ' title.
                    If sW.ToLower.IndexOf("[") <> -1 OrElse sW.ToLower.IndexOf("]") <> -1 OrElse sW.ToLower.IndexOf(".") <> -1 OrElse String.IsNullOrEmpty(sW) Then
                        Try
                            If sW.IndexOf("[") >= 2 Then
                                sW = sW.Substring(0, sW.IndexOf("["))
                                Dim bContinue As Boolean = False
                                For Each ContainsChar As String In ContainsChars
                                    If sW.ToLower.IndexOf(ContainsChar) <> -1 Then
                                        ' An entry match is ignored, and the next entry tried,
                                        ' when the entry starts with a digit and the word has at
                                        ' most two characters. It is also ignored when the word is
                                        ' one of the listed numbers, contains "th" or a listed
                                        ' ordinal or "50ft", or Simplename already contains either
                                        ' listed word.
                                        If Char.IsDigit(CChar(ContainsChar.Substring(0, 1))) AndAlso sW.Length <= 2 OrElse sW = "1000" OrElse sW = "666" OrElse sW = "207" OrElse sW = "37" OrElse sW.IndexOf("th") <> -1 OrElse sW.IndexOf("1st") <> -1 OrElse sW.IndexOf("2nd") <> -1 OrElse sW.IndexOf("3rd") <> -1 OrElse sW.IndexOf("4th") <> -1 OrElse sW.IndexOf("5th") <> -1 OrElse sW.IndexOf("50ft") <> -1 OrElse Simplename.Contains("Defcon") OrElse Simplename.Contains("Dragnet") Then Continue For
                                        bContinue = True
                                        Exit For
                                    End If
                                Next
                                If Not bContinue Then
                                    For Each StartWithChar In StartWithChars
                                        If sW.ToLower.StartsWith(StartWithChar) Then bContinue = True
                                    Next
                                End If
                                If Not bContinue Then
                                    For Each Equalschar As String In EqualsChars
                                        If sW.ToLower.Equals(Equalschar) Then bContinue = True
                                    Next
                                End If
                                ' Exit For leaves the word loop, not only the tag checks, so this
                                ' word and all later ones are dropped.
                                If bContinue Then Exit For
                                Simplename &= sW & " "
                            End If
                        Catch ex As Exception
                        End Try
                    Else
                        Try
                            Dim bContinue As Boolean = False
                            For Each ContainsChar As String In ContainsChars
                                If sW.ToLower.IndexOf(ContainsChar) <> -1 Then
                                    ' Same kind of exemption as above, but here the whole list
                                    ' applies only when the entry begins with a digit, and it also
                                    ' admits "100" and words containing "41" or "101".
                                    If Char.IsDigit(CChar(ContainsChar.Substring(0, 1))) Then
                                        If (sW.Length <= 2 OrElse sW = "1000" OrElse sW = "100" OrElse sW = "666" OrElse sW = "207" OrElse sW = "37" OrElse sW.IndexOf("th") <> -1 OrElse sW.IndexOf("41") <> -1 OrElse sW.IndexOf("1st") <> -1 OrElse sW.IndexOf("2nd") <> -1 OrElse sW.IndexOf("3rd") <> -1 OrElse sW.IndexOf("4th") <> -1 OrElse sW.IndexOf("5th") <> -1 OrElse sW.IndexOf("50ft") <> -1 OrElse sW.IndexOf("101") <> -1 OrElse Simplename.Contains("Defcon") OrElse Simplename.Contains("Dragnet")) Then
                                            Continue For
                                        End If
                                    End If
                                    ' Any other entry match marks the word as a tag.
                                    bContinue = True
                                    Exit For
                                End If
                            Next
                            If Not bContinue Then
                                For Each StartWithChar In StartWithChars
                                    If sW.ToLower.StartsWith(StartWithChar) Then bContinue = True
                                Next
                            End If
                            If Not bContinue Then
                                For Each Equalschar As String In EqualsChars
                                    If sW.ToLower.Equals(Equalschar) Then bContinue = True
                                Next
                            End If
                            If bContinue Then Exit For
                            Simplename &= sW & " "
                        Catch ex As Exception
                        End Try
                    End If
                Next

            Else
                ' For a one-word name, a parenthesised or bracketed part is removed from whichever
                ' end it sits on, "(s)" excepted, and a word containing "xvid" is cut at its first
                ' hyphen. "(2010)Title" and "Title(2010)" both give "Title". An empty word list
                ' throws here and is caught, leaving Simplename empty.
                Try
                    If sName(0).IndexOf("(") <> -1 AndAlso sName(0).IndexOf("(s)") = -1 Then
                        If sName(0).StartsWith("(") Then
                            sName(0) = sName(0).Substring(sName(0).IndexOf(")") + 1, sName(0).Length - (sName(0).IndexOf(")") + 1))
                        Else
                            sName(0) = sName(0).Substring(0, sName(0).IndexOf("("))
                        End If
                    ElseIf sName(0).IndexOf("[") <> -1 AndAlso sName(0).IndexOf("]") <> -1 Then
                        If sName(0).StartsWith("[") Then
                            sName(0) = sName(0).Substring(sName(0).IndexOf("]") + 1, sName(0).Length - (sName(0).IndexOf("]") + 1))
                        Else
                            sName(0) = sName(0).Substring(0, sName(0).IndexOf("["))
                        End If
                    ElseIf sName(0).ToLower.IndexOf("xvid") <> -1 AndAlso sName(0).IndexOf("-") <> -1 Then
                        sName(0) = sName(0).Substring(0, sName(0).IndexOf("-"))
                    End If
                    Simplename = sName(0)
                Catch ex As Exception
                End Try
            End If

            ' "And" and "and" between spaces become "&", so both spellings of a title give the
            ' same key; "SCREENER" and "FRENCH" are dropped wherever they appear.
            Simplename = Simplename.Replace(" And ", " & ")
            Simplename = Simplename.Replace(" and ", " & ")
            Simplename = Simplename.Replace("SCREENER", "")
            Simplename = Simplename.Replace("FRENCH", "")
            Simplename = Simplename.TrimEnd(" "c)
            ' Carriage returns and line feeds are stripped from the ends and the middle, so the
            ' key used below holds none of them.
            Simplename = Simplename.Trim(New Char() {CChar(vbCr), CChar(vbCr), CChar(vbLf), CChar(vbCr)})
            Simplename = Simplename.TrimEnd(" "c)
            Simplename = Simplename.Replace(vbCr, "")
            Simplename = Simplename.Replace(vbCrLf, "")
            Simplename = Simplename.Replace(vbLf, "")
            Simplename = Simplename.Replace(vbCr + vbLf, "")
            If Name.IndexOf("C.R.A.Z.Y") <> -1 Then Simplename = "C.R.A.Z.Y"

            Dim row As LocalFiles.FilesTableRow = Nothing
            ' Lookup and insert run under one lock on FilesTable, so two parallel files with the
            ' same title cannot both add a row.
            SyncLock (DirectCast(_m_ds, LocalFiles).FilesTable)
                row = DirectCast(_m_ds, LocalFiles).FilesTable.FindByRealName(Simplename)
                ' A new title gets a row whose RealName is the helper's cased form of Simplename.
                ' A series row starts its "@"-joined episode list, and any other row fills
                ' FileCd1. A failing add is swallowed, and that file is not recorded.
                If (row Is Nothing) AndAlso Not String.IsNullOrEmpty(Simplename) Then
                    row = DirectCast(_m_ds, LocalFiles).FilesTable.NewFilesTableRow()
                    row.RealName = _Utils.UpperCaseName(Simplename)
                    If IsSeries Then
                        row.SeriesFiles &= FileName & "@"
                        row.IsSeries = True
                    Else
                        row.FileCd1 = FileName
                    End If
                    Try
                        DirectCast(_m_ds, LocalFiles).FilesTable.AddFilesTableRow(row)
                    Catch excpt As Exception
                    End Try
                ElseIf row IsNot Nothing AndAlso Not String.IsNullOrEmpty(Simplename) AndAlso CheckIfCD(FileName.ToLower) Then
                    row.FileCd2 = FileName
                ElseIf IsSeries AndAlso row IsNot Nothing AndAlso Not String.IsNullOrEmpty(Simplename) Then
                    row.SeriesFiles &= FileName & "@"
                End If
            End SyncLock
        End If
    End Sub

    ''' <summary>
    ''' True when the text holds a disc or part marker for one or two: "cd1", "cd 1", "cd-1", "1cd",
    ''' " pt 1", ".1." and their disc-two forms, with letter case ignored; "title.2.mkv" counts
    ''' because of ".2.".
    ''' </summary>
    Private Function CheckIfCD(Name As String) As Boolean
        If Name.ToLower.IndexOf("cd1") <> -1 OrElse Name.ToLower.IndexOf("cd 1") <> -1 OrElse Name.ToLower.IndexOf("cd-1") <> -1 OrElse Name.IndexOf(".1.") <> -1 OrElse Name.ToLower.IndexOf("cd2") <> -1 OrElse Name.ToLower.IndexOf("cd 2") <> -1 OrElse Name.ToLower.IndexOf("cd-2") <> -1 OrElse Name.ToLower.IndexOf(".2.") <> -1 OrElse Name.ToLower.IndexOf("1cd") <> -1 OrElse Name.ToLower.IndexOf("2cd") <> -1 OrElse Name.ToLower.IndexOf(" pt 1") <> -1 OrElse Name.ToLower.IndexOf(" pt 2") <> -1 Then
            Return True
        Else
            Return False
        End If
    End Function

#Region "IDisposable Support"
    Private disposedValue As Boolean ' To detect redundant calls

    ' This code added by Visual Basic to correctly implement the disposable pattern.
    Protected Overridable Sub Dispose(disposing As Boolean)
        If Not Me.disposedValue Then
            If disposing Then
                ' The dataset handed to the constructor is disposed here along with this object.
                _m_ds.Dispose()
            End If

            ' With the word arrays and the subtitle list set to Nothing, this instance cannot run
            ' another scan.
            _Utils = Nothing
            SubTitles = Nothing

            ReplaceChars = Nothing
            ContainsChars = Nothing
            StartWithChars = Nothing
            EqualsChars = Nothing

        End If
        Me.disposedValue = True
    End Sub

    ' This code added by Visual Basic to correctly implement the disposable pattern.
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Do not change this code.  Put cleanup code in Dispose(disposing as Boolean) above.
        Dispose(True)
        ' Finalization is suppressed because cleanup has already run.
        GC.SuppressFinalize(Me)
    End Sub
#End Region

End Class
