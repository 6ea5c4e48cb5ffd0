' Loosely matches one title or name against another, and turns search-result HTML into usable
' data. AreContains rejects empty or very short input, then rewrites both strings so punctuation,
' articles, separators and number words line up. It accepts a match if any of a long run of
' substring tests succeeds, in either direction. The three parsers each load the page into an
' HtmlAgilityPack document, select result blocks by an exact class attribute, and read text from
' fixed child positions or text markers. The photo parser returns an ArrayList of PhotoResult
' values; the other two return dictionaries keyed by the first text block of each result.
Imports System.Collections.Generic
Imports System.Text.RegularExpressions
Imports HtmlAgilityPack

Partial Public Class FindUtils
    Implements IDisposable

#Region "Public methods"

    ''' <summary>
    ''' Returns True when CheckedName is found in OrginalName after normalisation, or in many tests
    ''' when OrginalName is found in CheckedName, ignoring case throughout. Both parameters are
    ''' ByVal, so the rewrites below change only local copies and the caller's strings stay
    ''' untouched.
    ''' </summary>
    Public Function AreContains(ByVal CheckedName As String, ByVal OrginalName As String) As Boolean
        ' An empty string or Nothing on either side never matches, and returning here also keeps
        ' every later ToLower call off Nothing.
        If String.IsNullOrEmpty(CheckedName) OrElse String.IsNullOrEmpty(OrginalName) Then Return False

        ' A short query is rejected only when it is also shorter than the original. "Up" against
        ' "Upside Down" gives 2 < 11 and 2 < 5, so False. "Up" against "Up" goes on because the
        ' lengths are equal, and the next line returns True.
        If CheckedName.Length < OrginalName.Length AndAlso CheckedName.Length < 5 Then Return False

        ' Fast path: a plain case-insensitive substring hit needs none of the rewriting below.
        If OrginalName.ToLower.Contains(CheckedName.ToLower) Then Return True

        ' Each normalisation rule rewrites one side, gated on whether the other side has the same
        ' token, so the two strings converge on one spelling. Rules that call ToLower before
        ' Replace also leave that string lower-cased. Rules that call Replace directly keep the
        ' case, which is harmless because every later test lowers both sides again. Here "&amp;"
        ' is decoded before bare "&amp" so the form without a semicolon is covered too.
        If CheckedName.ToLower.Contains("&amp") Then CheckedName = CheckedName.ToLower.Replace("&amp;", "&").Replace("&amp", "&") 'Dr. strangelove
        If CheckedName.ToLower.Contains(" part ") AndAlso Not OrginalName.ToLower.Contains(" part ") Then OrginalName = OrginalName.ToLower.Replace(" part ", " ")
        ' Drops the article from "in a" on the original only when the query uses "in" without it,
        ' so "lost in a space" becomes "lost in space".
        If CheckedName.ToLower.Contains(" in ") AndAlso Not CheckedName.ToLower.Contains(" in a ") AndAlso OrginalName.ToLower.Contains(" in a ") Then OrginalName = OrginalName.ToLower.Replace(" in a ", " in ")
        If CheckedName.ToLower.Contains(" pt ") AndAlso Not OrginalName.ToLower.Contains(" pt ") Then OrginalName = OrginalName.ToLower.Replace(" pt ", " ")
        ' "doctor " is shortened to "dr " on whichever side spells it out, but only when the other
        ' side already uses "dr ".
        If CheckedName.ToLower.Contains("doctor ") AndAlso OrginalName.ToLower.Contains("dr ") Then CheckedName = CheckedName.ToLower.Replace("doctor ", "dr ") 'Dr. strangelove
        If OrginalName.ToLower.Contains("doctor ") AndAlso CheckedName.ToLower.Contains("dr ") Then OrginalName = OrginalName.ToLower.Replace("doctor ", "dr ") 'Dr. strangelove
        ' Order matters with the next rule. For "L'homme qui" against "L homme qui", this rule
        ' fires first because the query has no "l ", turning the original into "homme qui". The
        ' next rule then finds no "l " and leaves the query as "l'homme qui". The
        ' apostrophe-to-space test further down then finds "homme qui" inside "l homme qui".
        If OrginalName.ToLower.Contains("l ") AndAlso Not CheckedName.ToLower.Contains("l ") Then OrginalName = OrginalName.ToLower.Replace("l ", "") 'L'homme Qui Marcha Quatre Fois
        If CheckedName.ToLower.Contains("l'") AndAlso OrginalName.ToLower.Contains("l ") Then CheckedName = CheckedName.ToLower.Replace("l'", "l ") 'L'homme Qui Marcha Quatre Fois
        ' The query adopts whichever of " and " or " & " the original uses.
        If CheckedName.ToLower.Contains(" and ") AndAlso OrginalName.ToLower.Contains(" & ") Then CheckedName = CheckedName.ToLower.Replace(" and ", " & ") 'Payne, Alexander
        If CheckedName.ToLower.Contains(" & ") AndAlso OrginalName.ToLower.Contains(" and ") Then CheckedName = CheckedName.ToLower.Replace(" & ", " and ") 'Payne, Alexander
        ' A colon present on only one side is removed from that side, so "caligula: la storia" and
        ' "caligula la storia" become equal.
        If CheckedName.ToLower.Contains(":") AndAlso Not OrginalName.ToLower.Contains(":") Then CheckedName = CheckedName.ToLower.Replace(":", "") 'Caligula: La storia mai raccontata
        If OrginalName.ToLower.Contains(":") AndAlso Not CheckedName.ToLower.Contains(":") Then OrginalName = OrginalName.ToLower.Replace(":", "") 'Caligula: La storia mai raccontata
        ' Reached only when both sides have a colon but only the query spaces it. For example,
        ' "space: ii" becomes "space : ii" to line up with "space : ii".
        If CheckedName.ToLower.Contains(" : ") AndAlso Not OrginalName.ToLower.Contains(" : ") AndAlso OrginalName.ToLower.Contains(":") Then OrginalName = OrginalName.ToLower.Replace(":", " :") 'Caligula: La storia mai raccontata
        If CheckedName.ToLower.Contains("!") AndAlso Not OrginalName.ToLower.Contains("!") Then CheckedName = CheckedName.ToLower.Replace("!", "") 'Hey! Hey! Hey!
        If OrginalName.ToLower.Contains("!") AndAlso Not CheckedName.ToLower.Contains("!") Then OrginalName = OrginalName.ToLower.Replace("!", "") 'Hey! Hey! Hey!
        ' The spaced dash is handled before the bare hyphen. Otherwise " - " would become three
        ' spaces and no longer line up with a single space on the other side: "roja - portugal"
        ' becomes "roja portugal".
        If CheckedName.ToLower.Contains(" - ") AndAlso Not OrginalName.ToLower.Contains(" - ") Then CheckedName = CheckedName.ToLower.Replace(" - ", " ") 'Roja - Portugal 1859
        If OrginalName.ToLower.Contains(" - ") AndAlso Not CheckedName.ToLower.Contains(" - ") Then OrginalName = OrginalName.ToLower.Replace(" - ", " ") 'Roja - Portugal 1859
        ' A bare hyphen present on only one side becomes a space, so "99-1" becomes "99 1".
        If CheckedName.ToLower.Contains("-") AndAlso Not OrginalName.ToLower.Contains("-") Then CheckedName = CheckedName.ToLower.Replace("-", " ") '99-1
        If OrginalName.ToLower.Contains("-") AndAlso Not CheckedName.ToLower.Contains("-") Then OrginalName = OrginalName.ToLower.Replace("-", " ") '99-1
        If OrginalName.ToLower.Contains(":") AndAlso Not CheckedName.ToLower.Contains(":") Then OrginalName = OrginalName.ToLower.Replace(" - ", " ") '99-1
        If CheckedName.Contains("/") AndAlso Not OrginalName.Contains("/") Then CheckedName = CheckedName.Replace("/", " ") 'Made in U.S.A./Viva Las Vegas
        ' Removing "#" can leave a double space ("no # 1" becomes "no  1"), which the collapse
        ' step below reduces.
        If OrginalName.ToLower.Contains("#") AndAlso Not CheckedName.ToLower.Contains("#") Then OrginalName = OrginalName.ToLower.Replace("#", "") 'E non se ne vogliano a male gli altri
        If CheckedName.Contains("#") AndAlso Not OrginalName.Contains("#") Then CheckedName = CheckedName.Replace("#", "") 'E non se ne vogliano a male gli altri
        If OrginalName.ToLower.Contains(" is ") AndAlso Not CheckedName.ToLower.Contains(" is ") Then OrginalName = OrginalName.ToLower.Replace(" is ", "") 'Tv Funhouse
        If CheckedName.ToLower.Contains(" is ") AndAlso Not OrginalName.ToLower.Contains(" is ") Then CheckedName = CheckedName.ToLower.Replace(" is ", "") 'Tv Funhouse
        If OrginalName.ToLower.Contains(",") AndAlso Not CheckedName.ToLower.Contains(",") Then OrginalName = OrginalName.ToLower.Replace(",", "") 'Tv Funhouse
        If CheckedName.Contains(",") AndAlso Not OrginalName.Contains(",") Then CheckedName = CheckedName.Replace(",", "") 'Tv Funhouse
        ' "l.a." is written without dots as "la" on the original when only the original has the
        ' dotted form.
        If OrginalName.ToLower.Contains("l.a.") AndAlso Not CheckedName.ToLower.Contains("l.a.") Then OrginalName = OrginalName.ToLower.Replace("l.a.", "la") 'La Cucaracha
        If CheckedName.Contains("l.a.") AndAlso Not OrginalName.Contains("l.a.") Then CheckedName = CheckedName.Replace("l.a.", "la") 'La Cucaracha
        ' StartsWith only gates the rule. Replace then drops every "a " in that string, so "A boy
        ' and a dog" becomes "boy and dog".
        If OrginalName.ToLower.StartsWith("a ") AndAlso Not CheckedName.ToLower.StartsWith("a ") Then OrginalName = OrginalName.ToLower.Replace("a ", "") ''Tv Funhouse Movie: FunHouse Feud
        If CheckedName.ToLower.StartsWith("a ") AndAlso Not OrginalName.ToLower.StartsWith("a ") Then CheckedName = CheckedName.Replace("a ", "") ''Tv Funhouse Movie: FunHouse Feud
        ' A leading number word in the query becomes the digit the original starts with, for
        ' example "two towers" against "2 towers" gives "2 towers". Each word is tried only when
        ' the original starts with that exact digit.
        If CheckedName.ToLower.StartsWith("one ") AndAlso OrginalName.ToLower.StartsWith("1 ") Then CheckedName = CheckedName.Replace("one ", "1 ") 'Tv Funhouse
        If CheckedName.ToLower.StartsWith("two ") AndAlso OrginalName.ToLower.StartsWith("2 ") Then CheckedName = CheckedName.Replace("two ", "2 ")
        If CheckedName.ToLower.StartsWith("three ") AndAlso OrginalName.ToLower.StartsWith("3 ") Then CheckedName = CheckedName.Replace("three ", "3 ")
        If CheckedName.ToLower.StartsWith("four ") AndAlso OrginalName.ToLower.StartsWith("4 ") Then CheckedName = CheckedName.Replace("four ", "4 ")
        If CheckedName.ToLower.StartsWith("five ") AndAlso OrginalName.ToLower.StartsWith("5 ") Then CheckedName = CheckedName.Replace("five ", "5 ")
        If CheckedName.ToLower.StartsWith("six ") AndAlso OrginalName.ToLower.StartsWith("6 ") Then CheckedName = CheckedName.Replace("six ", "6 ")
        If CheckedName.ToLower.StartsWith("seven ") AndAlso OrginalName.ToLower.StartsWith("7 ") Then CheckedName = CheckedName.Replace("seven ", "7 ")
        If CheckedName.ToLower.StartsWith("eight ") AndAlso OrginalName.ToLower.StartsWith("8 ") Then CheckedName = CheckedName.Replace("eight ", "8 ")
        If CheckedName.ToLower.StartsWith("nine ") AndAlso OrginalName.ToLower.StartsWith("9 ") Then CheckedName = CheckedName.Replace("nine ", "9 ")
        If CheckedName.ToLower.StartsWith("ten ") AndAlso OrginalName.ToLower.StartsWith("10 ") Then CheckedName = CheckedName.Replace("ten ", "10 ")

        ' Collapses the double spaces left by the removals above in one pass: each pair becomes
        ' one space, so three spaces still leave two.
        CheckedName = CheckedName.Replace("  ", " ")
        OrginalName = OrginalName.Replace("  ", " ")

        ' From here on neither string is reassigned, so the remaining tests form a single OR.
        ' Their order only decides which test answers first, never the result. Each test applies
        ' one more substitution to a throwaway copy of one or both sides and checks containment.
        If OrginalName.ToLower.Contains(CheckedName.ToLower) Then Return True
        If OrginalName.ToLower.TrimStart(" "c).Contains(CheckedName.ToLower) Then Return True
        If OrginalName.ToLower.Replace("!", "").Replace(",", "").Contains(CheckedName.ToLower) Then Return True
        ' Reverse direction: a query that embeds the whole original also counts. For example, "the
        ' matrix reloaded" contains "the matrix".
        If CheckedName.ToLower.Replace("!", "").Replace(",", "").Contains(OrginalName.ToLower) Then Return True
        If OrginalName.ToLower.Contains(CheckedName.ToLower.Replace("!", "").Replace(",", "")) Then Return True
        ' Dots are removed or turned into spaces on either side. Original "dr. no" becomes "dr no"
        ' and contains the query "dr no".
        If OrginalName.ToLower.Replace(".", "").Contains(CheckedName.ToLower) Then Return True 'DC's Legends of Tomorrow
        If CheckedName.ToLower.Replace(".", "").Contains(OrginalName.ToLower) Then Return True
        If OrginalName.ToLower.Replace(".", " ").Contains(CheckedName.ToLower) Then Return True
        If CheckedName.ToLower.Replace(".", " ").Contains(OrginalName.ToLower) Then Return True

        ' "the" is dropped in both positions, as "the " and " the", on either side and in every
        ' pairing. Query "lord of rings" against "the lord of the rings" matches at the fourth
        ' variant below, where the original becomes "lord of rings".
        If CheckedName.ToLower.Contains(OrginalName.ToLower.Replace(" the", "")) Then Return True
        If OrginalName.ToLower.Contains(CheckedName.ToLower.Replace(" the", "")) Then Return True
        If OrginalName.ToLower.Contains(CheckedName.ToLower.Replace("the ", "")) Then Return True
        If CheckedName.ToLower.Contains(OrginalName.ToLower.Replace("the ", "")) Then Return True
        If CheckedName.ToLower.Replace("the ", "").Contains(OrginalName.ToLower.Replace("the ", "")) Then Return True
        If CheckedName.ToLower.Replace(" the", "").Contains(OrginalName.ToLower.Replace(" the", "")) Then Return True
        If CheckedName.ToLower.Replace(" the", "").Contains(OrginalName.ToLower.Replace("the ", "")) Then Return True
        If CheckedName.ToLower.Replace("the ", "").Contains(OrginalName.ToLower.Replace(" the", "")) Then Return True

        If CheckedName.ToLower.Contains(OrginalName.ToLower.Replace(".", "")) Then Return True
        ' Decodes the ampersand entity on the original as well; the query side was already decoded
        ' during normalisation.
        If OrginalName.ToLower.Replace("&amp;", "&").Contains(CheckedName.ToLower.Replace("&amp;", "&")) Then Return True
        If OrginalName.ToLower.Contains(CheckedName.ToLower.Replace("&amp;", "&")) Then Return True 'Havoc & Bracelets for Hookers
        If OrginalName.ToLower.Replace(":", "").Contains(CheckedName.ToLower) Then Return True
        ' A colon in the original can also stand for a comma in the query.
        If OrginalName.ToLower.Replace(":", ",").Contains(CheckedName.ToLower) Then Return True
        If OrginalName.ToLower.Contains(CheckedName.ToLower.Replace(":", "")) Then Return True ' Tv Funhouse Movie: FunHouse Feud


        ' For each of the numbers 1 to 5, the tests below rewrite roman numerals to digits and
        ' back, digits to words, "roman:" to a digit, and "part"/"pt" plus numeral to a digit. The
        ' rewrites are applied to the original, the query or both. These are plain substring
        ' replacements, so " i" also rewrites any word starting with i: "men in black i" becomes
        ' "men 1n black 1". Because everything is ORed, such overlaps can only add matches, never
        ' remove one.
        If OrginalName.ToLower.Replace(" i", " 1").Contains(CheckedName.ToLower) Then Return True 'Men In Black I
        If OrginalName.ToLower.Replace(" 1", " i").Contains(CheckedName.ToLower) Then Return True 'The Golden Compass
        If OrginalName.ToLower.Replace(" 1", " one").Contains(CheckedName.ToLower) Then Return True 'The Golden Compass
        If OrginalName.ToLower.Replace(" i:", " 1").Contains(CheckedName.ToLower) Then Return True 'The Lord of the Rings: The Fellowship of the Ring
        ' The double-space collapse is applied after the replacement, so "kill bill part i"
        ' becomes "kill bill 1".
        If OrginalName.ToLower.Replace(" part i", " 1").Replace("  ", " ").Contains(CheckedName.ToLower) Then Return True
        If OrginalName.ToLower.Replace(" pt i", " 1").Replace("  ", " ").Contains(CheckedName.ToLower) Then Return True
        If OrginalName.ToLower.Contains(CheckedName.ToLower.Replace(" 1", " i")) Then Return True
        If OrginalName.ToLower.Contains(CheckedName.ToLower.Replace(" i", " 1")) Then Return True
        If OrginalName.ToLower.Replace(" part i", " 1").Replace("  ", " ").Contains(CheckedName.ToLower.Replace(" i", " 1").Replace("  ", " ")) Then Return True
        If OrginalName.ToLower.Replace(" pt i", " 1").Replace("  ", " ").Contains(CheckedName.ToLower.Replace(" i", " 1").Replace("  ", " ")) Then Return True
        ' Worked case: query "rocky 2" against original "rocky ii". The original becomes "rocky
        ' 2", which contains the query, so True.
        If OrginalName.ToLower.Replace(" ii", " 2").Replace("  ", " ").Contains(CheckedName.ToLower) Then Return True
        If OrginalName.ToLower.Replace(" 2", " ii").Contains(CheckedName.ToLower) Then Return True
        If OrginalName.ToLower.Replace(" 2", " two").Contains(CheckedName.ToLower) Then Return True 'The Lord of the Rings: The Fellowship of the Ring
        If OrginalName.ToLower.Replace(" ii:", " 2").Contains(CheckedName.ToLower) Then Return True
        If OrginalName.ToLower.Replace(" part ii", " 2").Replace("  ", " ").Contains(CheckedName.ToLower) Then Return True
        If OrginalName.ToLower.Replace(" pt ii", " 2").Replace("  ", " ").Contains(CheckedName.ToLower) Then Return True
        If OrginalName.ToLower.Contains(CheckedName.ToLower.Replace(" 2", " ii")) Then Return True
        If OrginalName.ToLower.Contains(CheckedName.ToLower.Replace(" ii", " 2").Replace("  ", " ")) Then Return True
        If OrginalName.ToLower.Replace(" part ii", " 2").Replace("  ", " ").Contains(CheckedName.ToLower.Replace(" ii", " 2").Replace("  ", " ")) Then Return True
        If OrginalName.ToLower.Replace(" pt ii", " 2").Replace("  ", " ").Contains(CheckedName.ToLower.Replace(" ii", " 2").Replace("  ", " ")) Then Return True
        If OrginalName.ToLower.Replace(" iii", " 3").Replace("   ", " ").Contains(CheckedName.ToLower) Then Return True
        If OrginalName.ToLower.Replace(" 3", " iii").Contains(CheckedName.ToLower) Then Return True
        If OrginalName.ToLower.Replace(" 3", " three").Contains(CheckedName.ToLower) Then Return True 'The Lord of the Rings: The Fellowship of the Ring
        If OrginalName.ToLower.Replace(" iii:", " 3").Contains(CheckedName.ToLower) Then Return True
        If OrginalName.ToLower.Replace(" part iii", " 3").Replace("  ", " ").Contains(CheckedName.ToLower) Then Return True
        If OrginalName.ToLower.Replace(" pt iii", " 3").Replace("  ", " ").Contains(CheckedName.ToLower) Then Return True
        If OrginalName.ToLower.Contains(CheckedName.ToLower.Replace(" 3", " iii")) Then Return True
        If OrginalName.ToLower.Contains(CheckedName.ToLower.Replace(" iii", " 3")) Then Return True
        If OrginalName.ToLower.Replace(" part iii", " 3").Replace("  ", " ").Contains(CheckedName.ToLower.Replace(" iii", " 3").Replace("  ", " ")) Then Return True
        If OrginalName.ToLower.Replace(" pt iii", " 3").Replace("  ", " ").Contains(CheckedName.ToLower.Replace(" iii", " 3").Replace("  ", " ")) Then Return True
        If OrginalName.ToLower.Replace(" iv", " 4").Replace("  ", " ").Contains(CheckedName.ToLower) Then Return True
        If OrginalName.ToLower.Replace(" 4", " iv").Contains(CheckedName.ToLower) Then Return True
        If OrginalName.ToLower.Replace(" 4", " four").Contains(CheckedName.ToLower) Then Return True 'The Lord of the Rings: The Fellowship of the Ring
        If OrginalName.ToLower.Replace(" iv:", " 4").Contains(CheckedName.ToLower) Then Return True
        If OrginalName.ToLower.Replace(" part iv", " 4").Replace("  ", " ").Contains(CheckedName.ToLower) Then Return True
        If OrginalName.ToLower.Replace(" pt iv", " 4").Replace("  ", " ").Contains(CheckedName.ToLower) Then Return True
        If OrginalName.ToLower.Contains(CheckedName.ToLower.Replace(" 4", " iv")) Then Return True
        If OrginalName.ToLower.Contains(CheckedName.ToLower.Replace(" iv", " 4")) Then Return True
        If OrginalName.ToLower.Replace(" part iv", " 4").Replace("  ", " ").Contains(CheckedName.ToLower.Replace(" iv", " 4").Replace("  ", " ")) Then Return True
        If OrginalName.ToLower.Replace(" pt iv", " 4").Replace("  ", " ").Contains(CheckedName.ToLower.Replace(" iv", " 4").Replace("  ", " ")) Then Return True
        If OrginalName.ToLower.Replace(" v", " 5").Contains(CheckedName.ToLower) Then Return True

        If OrginalName.ToLower.Replace(" 5", " v").Contains(CheckedName.ToLower) Then Return True
        If OrginalName.ToLower.Replace(" 5", " five").Contains(CheckedName.ToLower) Then Return True
        If OrginalName.ToLower.Replace(" v:", " 5").Contains(CheckedName.ToLower) Then Return True
        If OrginalName.ToLower.Replace(" part v", " 5").Replace("  ", " ").Contains(CheckedName.ToLower) Then Return True
        If OrginalName.ToLower.Replace(" pt v", " 5").Replace("  ", " ").Contains(CheckedName.ToLower) Then Return True
        If OrginalName.ToLower.Contains(CheckedName.ToLower.Replace(" 5", " v")) Then Return True
        If OrginalName.ToLower.Contains(CheckedName.ToLower.Replace(" v", " 5")) Then Return True
        If OrginalName.ToLower.Replace(" part v", " 5").Replace("  ", " ").Contains(CheckedName.ToLower.Replace(" v", " 5").Replace("  ", " ")) Then Return True
        If OrginalName.ToLower.Replace(" pt v", " 5").Replace("  ", " ").Contains(CheckedName.ToLower.Replace(" v", " 5").Replace("  ", " ")) Then Return True
        ' A numbered subtitle marker " N:" (N from 1 to 5) is dropped or reduced to a bare colon
        ' on either side. Query "lord of the rings 1: fellowship" becomes "lord of the rings:
        ' fellowship" and contains the original of that spelling.
        If OrginalName.ToLower.Replace(" 1:", "").Contains(CheckedName.ToLower) Then Return True
        If OrginalName.ToLower.Replace(" 1:", ":").Contains(CheckedName.ToLower) Then Return True ' The Lord of the Rings: The Fellowship of the Ring
        If CheckedName.ToLower.Replace(" 1:", "").Contains(OrginalName.ToLower) Then Return True
        If CheckedName.ToLower.Replace(" 1:", ":").Contains(OrginalName.ToLower) Then Return True ' The Lord of the Rings: The Fellowship of the Ring
        If OrginalName.ToLower.Replace(" 2:", "").Contains(CheckedName.ToLower) Then Return True
        If OrginalName.ToLower.Replace(" 2:", ":").Contains(CheckedName.ToLower) Then Return True ' The Lord of the Rings: The Fellowship of the Ring
        If CheckedName.ToLower.Replace(" 2:", "").Contains(OrginalName.ToLower) Then Return True
        If CheckedName.ToLower.Replace(" 2:", ":").Contains(OrginalName.ToLower) Then Return True ' The Lord of the Rings: The Fellowship of the Ring
        If OrginalName.ToLower.Replace(" 3:", "").Contains(CheckedName.ToLower) Then Return True
        If OrginalName.ToLower.Replace(" 3:", ":").Contains(CheckedName.ToLower) Then Return True ' The Lord of the Rings: The Fellowship of the Ring
        If CheckedName.ToLower.Replace(" 3:", "").Contains(OrginalName.ToLower) Then Return True
        If CheckedName.ToLower.Replace(" 3:", ":").Contains(OrginalName.ToLower) Then Return True ' The Lord of the Rings: The Fellowship of the Ring
        If OrginalName.ToLower.Replace(" 4:", "").Contains(CheckedName.ToLower) Then Return True
        If OrginalName.ToLower.Replace(" 4:", ":").Contains(CheckedName.ToLower) Then Return True ' The Lord of the Rings: The Fellowship of the Ring
        If CheckedName.ToLower.Replace(" 4:", "").Contains(OrginalName.ToLower) Then Return True
        If CheckedName.ToLower.Replace(" 4:", ":").Contains(OrginalName.ToLower) Then Return True ' The Lord of the Rings: The Fellowship of the Ring
        If OrginalName.ToLower.Replace(" 5:", "").Contains(CheckedName.ToLower) Then Return True
        If OrginalName.ToLower.Replace(" 5:", ":").Contains(CheckedName.ToLower) Then Return True ' The Lord of the Rings: The Fellowship of the Ring
        If CheckedName.ToLower.Replace(" 5:", "").Contains(OrginalName.ToLower) Then Return True
        If CheckedName.ToLower.Replace(" 5:", ":").Contains(OrginalName.ToLower) Then Return True ' The Lord of the Rings: The Fellowship of the Ring
        ' Colons and hyphens are treated as interchangeable, and a hyphen may also vanish
        ' entirely, on either side.
        If OrginalName.ToLower.Replace(":", "-").Contains(CheckedName.ToLower) Then Return True
        If OrginalName.ToLower.Contains(CheckedName.ToLower.Replace(":", "-")) Then Return True 'Transmissions From Space: Endangering: Space? : II
        If OrginalName.ToLower.Contains(CheckedName.ToLower.Replace("-", ":")) Then Return True 'Mission Impossible 2
        If OrginalName.ToLower.Replace("-", ":").Contains(CheckedName.ToLower) Then Return True 'Mission Impossible 2
        If OrginalName.ToLower.Contains(CheckedName.ToLower.Replace("-", "")) Then Return True 'Mission Impossible 2
        If OrginalName.ToLower.Replace("-", "").Contains(CheckedName.ToLower) Then Return True
        If OrginalName.ToLower.Contains(CheckedName.ToLower.Replace("in ", "")) Then Return True
        ' Spelled-out ordinal in the original against "2nd" in the query.
        If CheckedName.ToLower.Replace("2nd", "second").Contains(OrginalName.ToLower) Then Return True
        ' A trailing " the movie" on either side is ignored.
        If CheckedName.ToLower.Replace(" the movie", "").Contains(OrginalName.ToLower) Then Return True
        If OrginalName.ToLower.Replace(" the movie", "").Contains(CheckedName.ToLower) Then Return True
        If CheckedName.ToLower.Replace("nome ", "").Contains(OrginalName.ToLower) Then Return True
        If OrginalName.ToLower.Replace("nome:", "").Contains(CheckedName.ToLower) Then Return True
        ' Apostrophes are removed from both sides, then turned into spaces on both sides, so
        ' "don't" matches "dont" or "don t".
        If OrginalName.ToLower.Replace("'", "").Contains(CheckedName.ToLower.Replace("'", "")) Then Return True
        If CheckedName.ToLower.Replace("'", " ").Contains(OrginalName.ToLower.Replace("'", " ")) Then Return True
        If OrginalName.ToLower.Replace("l oro", "loro").Contains(CheckedName.ToLower) Then Return True
        If CheckedName.ToLower.Replace("-", " ").Contains(OrginalName.ToLower) Then Return True
        If CheckedName.ToLower.Replace(",", "").Contains(OrginalName.ToLower.Replace(",", "")) Then Return True
        If CheckedName.ToLower.Replace("l a", "la").Contains(OrginalName.ToLower) Then Return True
        ' Accented letters are folded to plain ones. "è" and "í" are folded on both sides; "à" is
        ' folded only on the query.
        If CheckedName.ToLower.Replace("è", "e").Contains(OrginalName.ToLower().Replace("è", "e")) Then Return True
        If CheckedName.ToLower.Replace("í", "i").Contains(OrginalName.ToLower().Replace("í", "i")) Then Return True

        ' " e " is treated like " & " on both sides.
        If CheckedName.ToLower.Replace(" e ", " & ").Contains(OrginalName.ToLower().Replace(" e ", " & ")) Then Return True
        ' Accepts one fixed pair of spellings directly when the query has the first form and the
        ' original has either of the other two.
        If CheckedName.ToLower.Contains("cha´me") And (OrginalName.ToLower.Contains("chôme") OrElse OrginalName.ToLower.Contains("chome")) Then Return True
        If CheckedName.ToLower.Replace("à", "a").Contains(OrginalName.ToLower) Then Return True

        ' No variant matched.
        Return False
    End Function

    ''' <summary>
    ''' Builds one PhotoResult per block whose class is exactly "item", reading the first quoted
    ''' URL, the text after a des" marker and an optional "W x H" size. If no block matches, the
    ''' list comes back empty.
    ''' </summary>
    Public Function GetBingPhotos(source As String) As System.Collections.ArrayList
        Dim itemList As New System.Collections.ArrayList
        Dim doc As New HtmlDocument
        ' Bold tags are stripped first because the title is cut at the next "<". A bold tag inside
        ' the title would otherwise end it early.
        source = source.Replace("<b>", "").Replace("</b>", "")
        doc.LoadHtml(source)
        ' SelectNodes gives Nothing rather than an empty collection when nothing matches, hence
        ' the check.
        Dim primaryNode As HtmlNodeCollection = doc.DocumentNode.SelectNodes("//div[@class='item']")
        If Not IsNothing(primaryNode) Then
            For Each link As HtmlNode In primaryNode
                Dim result As PhotoResult = Nothing
                Dim innerHtml = link.InnerHtml
                innerHtml = innerHtml.Remove(0, innerHtml.IndexOf("http"))
                result.Pic = innerHtml.Substring(0, innerHtml.IndexOf(""""c))
                ' Skipping IndexOf plus 5 passes the four characters of des" and one more, such as
                ' ">". The title is then read up to the next "<", so des">Sunset</div> gives
                ' "Sunset".
                innerHtml = innerHtml.Remove(0, innerHtml.IndexOf("des""") + 5)
                result.Title = innerHtml.Substring(0, innerHtml.IndexOf("<"))
                ' Searches the remainder after the title for 3- or 4-digit sizes: "1024 x 768"
                ' gives Width "1024" and Height "768". Smaller sizes or a missing size leave both
                ' fields as initialised.
                Dim sizeRegex As New Regex("(?<Width>[0-9]{3,4}) x (?<Height>[0-9]{3,4})")
                Dim sizeMatch As Match = sizeRegex.Match(innerHtml)
                If sizeMatch.Success Then
                    result.Width = sizeMatch.Groups("Width").ToString
                    result.Height = sizeMatch.Groups("Height").ToString
                End If
                ' The item is added whether or not a size was found.
                itemList.Add(result)
            Next
        End If
        Return itemList
    End Function

    ''' <summary>
    ''' Maps the first text block of each web result to the second, taking results whose class
    ''' attribute is exactly "searchResult webResult". An extra or reordered class name is not
    ''' selected.
    ''' </summary>
    Public Function GetDogPileResults(ByVal source As String) As Dictionary(Of String, String)
        Dim itemList As New Dictionary(Of String, String)
        Dim doc As New HtmlDocument
        doc.LoadHtml(source)

        Dim primaryNode As HtmlNodeCollection = doc.DocumentNode.SelectNodes("//div[@class='searchResult webResult']")
        If Not IsNothing(primaryNode) Then
            For Each link As HtmlNode In primaryNode
                ' ChildNodes counts text nodes too, so three children is treated as one fixed
                ' layout. In that case the first two children are taken as raw InnerText, without
                ' the line-feed removal used in the fallback.
                If link.ChildNodes.Count = 3 Then
                    Dim key As String = link.ChildNodes(0).InnerText
                    Dim value As String = link.ChildNodes(1).InnerText
                    If Not String.IsNullOrEmpty(key) AndAlso Not String.IsNullOrEmpty(value) Then
                        ' Dictionary.Add raises on a duplicate key, and nothing here catches it,
                        ' so a repeated title ends the call.
                        itemList.Add(key, value)
                    End If

                ElseIf link.ChildNodes.Count > 1 Then
                    ' Fallback layout: only div children count. The first div gives the key, the
                    ' second gives the value, and the loop stops there. Any other nodes, such as
                    ' whitespace text, are skipped.
                    Dim isName As Boolean = True
                    Dim key As String = String.Empty
                    Dim value As String = String.Empty
                    For Each linkChild As HtmlNode In link.ChildNodes
                        If linkChild.Name = "div" Then
                            If isName Then
                                key = RemoveLineFeedsFrom(linkChild.InnerText)
                                isName = False
                            Else
                                value = RemoveLineFeedsFrom(linkChild.InnerText)
                                Exit For
                            End If
                        End If
                    Next
                    ' A result is kept only if both div texts were found and are non-empty.
                    If Not String.IsNullOrEmpty(key) AndAlso Not String.IsNullOrEmpty(value) Then
                        itemList.Add(key, value)
                    End If
                End If
            Next
        End If
        Return itemList
    End Function

    ''' <summary>
    ''' Maps the cleaned title of each result block whose class is exactly "g" to a cleaned link
    ''' string taken from a fixed nested position.
    ''' </summary>
    Public Function GetGoogleResults(ByVal source As String) As Dictionary(Of String, String)
        Dim itemList As New Dictionary(Of String, String)
        Dim doc As New HtmlDocument

        ' Bold tags are removed before parsing because they would add child nodes and shift the
        ' fixed child positions and counts used below.
        source = source.Replace("<b>", "").Replace("</b>", "")

        doc.LoadHtml(source)
        Dim primaryNode As HtmlNodeCollection = doc.DocumentNode.SelectNodes("//div[@class='g']")
        If Not IsNothing(primaryNode) Then
            For Each link As HtmlNode In primaryNode
                ' Each block is parsed inside its own Try. A missing nested child or a duplicate
                ' key skips only that block, and the loop carries on.
                Try
                    ' Only blocks with exactly two child nodes are read: the first child holds the
                    ' title, the second holds the link.
                    If link.ChildNodes.Count = 2 Then
                        Dim key As String = link.ChildNodes(0).InnerText
                        key = CleanName(key)
                        ' The value comes from the first child of the first child of the second
                        ' child node, passed through CleanLink.
                        Dim value As String = CleanLink(link.ChildNodes(1).ChildNodes(0).ChildNodes(0).InnerText)

                        If Not String.IsNullOrEmpty(key) AndAlso Not String.IsNullOrEmpty(value) Then
                            itemList.Add(key, value)
                        End If
                    End If
                Catch ex As Exception
                End Try
            Next
        End If
        ' An empty dictionary means no block matched or every block was skipped.
        Return itemList
    End Function

#End Region

End Class
