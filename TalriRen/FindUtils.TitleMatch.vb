' Decides whether two titles name the same thing by running one lenient text comparison. Null or
' empty input is rejected and a case-insensitive equality check is tried first. A normalization
' phase then rewrites the two local copies, mostly only when one side contains a word, mark or
' letter that the other side lacks. A long cascade of equality tests follows, each applying one
' more substitution, and the first match returns True. Three final heuristics can end the search
' with False, and any exception also yields False.
#Region "Imports"

Imports System.IO
Imports HtmlAgilityPack
Imports Microsoft.VisualBasic.FileIO
#End Region

Partial Public Class FindUtils
  Implements IDisposable

#Region "AreTheSame CheckedName / OrginalName"

  ''' <summary>
  ''' CheckedName is the candidate and OrginalName is the reference. Most rules rewrite only the
  ''' candidate, so swapping the arguments can change the answer. Both parameters are ByVal, so the
  ''' reassignments below never reach the caller.
  ''' </summary>
  Public Function AreTheSame(ByVal CheckedName As String, ByVal OrginalName As String) As Boolean

    ' Lowercased snapshot of the candidate, taken before any edits. The If(...,"") guard keeps
    ' ToLower from throwing on Nothing, because this line runs outside the Try. Only some
    ' normalization branches update it, so it drifts from CheckedName and gets its own comparison
    ' near the end.
    Dim CheckedNameSave As String = If(CheckedName, "").ToLower

    ' Any exception raised in this block, for example by Substring, is swallowed and falls through
    ' to the final Return False.
    Try
      ' Both sides must be non-empty: ("", "") and (Nothing, Nothing) both return False rather
      ' than True.
      If String.IsNullOrEmpty(CheckedName) OrElse String.IsNullOrEmpty(OrginalName) Then
        Return False
      End If
      ' Fast path using ToLower, which relies on current-culture casing; everything below only
      ' runs for names that differ beyond letter case.
      If CheckedName.ToLower = OrginalName.ToLower Then
        Return True
      End If

      'gets rid of "accent" characters
      CheckedName = CheckedName.Replace("Æ", "Ae")
      ' Only the uppercase letter is folded here, on both sides and without condition; the
      ' lowercase form is handled later by the comparisons at the æ tests.
      OrginalName = OrginalName.Replace("Æ", "Ae")

      ' Applies when the candidate begins with "at " and the reference has no "at " anywhere.
      ' Replace removes every "at " occurrence, not just the leading one, so "at the gate at dawn"
      ' becomes "the gate dawn". From this branch on the candidate is lowercase.
      If CheckedName.ToLower.StartsWith("at ") AndAlso Not OrginalName.ToLower.Contains("at ") Then
        CheckedName = CheckedName.ToLower.Replace("at ", "")
        CheckedNameSave = CheckedNameSave.Replace("at ", "")
      End If

      ' Hyphens become spaces in the candidate but vanish in the snapshot, so "Spider-Man" gives
      ' "spider man" and "spiderman". One pass of the double-space replace turns "a - b" ("a   b")
      ' into "a  b", and the general collapse further down finishes it as "a b".
      If CheckedName.ToLower.Contains("-") AndAlso Not OrginalName.ToLower.Contains("-") Then
        CheckedName = CheckedName.ToLower.Replace("-", " ").Replace("  ", " ")
        CheckedNameSave = CheckedNameSave.Replace("-", "").Replace("  ", " ")
      End If

      ' Mirror of the previous rule for the reference, taken only when the candidate has no
      ' hyphen, so the two rules cannot both fire.
      If OrginalName.ToLower.Contains("-") AndAlso Not CheckedName.ToLower.Contains("-") Then
        OrginalName = OrginalName.ToLower.Replace("-", " ").Replace("  ", " ")
      End If

      ' Drops the word " part " from the candidate when the reference does not use it, so "saga
      ' part 2" is compared as "saga 2".
      If CheckedName.ToLower.Contains(" part ") AndAlso Not OrginalName.ToLower.Contains(" part ") Then
        CheckedName = CheckedName.ToLower.Replace(" part ", " ")
        CheckedNameSave = CheckedNameSave.Replace(" part ", " ")
      End If

      ' Runs before the next rule so that a mid-title " dr. " is kept as " dr " when the reference
      ' spells it without the dot, rather than being deleted outright.
      If CheckedName.ToLower.Contains(" dr. ") AndAlso OrginalName.ToLower.Contains(" dr ") Then
        CheckedName = CheckedName.ToLower.Replace(" dr. ", " dr ")
        CheckedNameSave = CheckedNameSave.Replace(" dr. ", " dr ")
      End If

      ' Any "dr. " still left is removed completely when the reference never writes "dr. ".
      If CheckedName.ToLower.Contains("dr. ") AndAlso Not OrginalName.ToLower.Contains("dr. ") Then
        CheckedName = CheckedName.ToLower.Replace("dr. ", "")
        CheckedNameSave = CheckedNameSave.Replace("dr. ", "")
      End If

      ' Removes a " 3d: " infix down to a single space, so "saga 3d: rise" becomes "saga rise".
      If CheckedName.ToLower.Contains(" 3d: ") AndAlso Not OrginalName.ToLower.Contains(" 3d: ") Then
        CheckedName = CheckedName.ToLower.Replace(" 3d: ", " ")
        CheckedNameSave = CheckedNameSave.Replace(" 3d: ", " ")
      End If

      ' Candidate "doctor " becomes "dr " only when the reference already uses "dr ".
      If CheckedName.ToLower.Contains("doctor ") AndAlso OrginalName.ToLower.Contains("dr ") Then
        CheckedName = CheckedName.ToLower.Replace("doctor ", "dr ")
        CheckedNameSave = CheckedNameSave.Replace("doctor ", "dr ")
      End If

      ' Reverse direction: reference "doctor " becomes "dr " when the candidate already uses "dr
      ' ".
      If OrginalName.ToLower.Contains("doctor ") AndAlso CheckedName.ToLower.Contains("dr ") Then
        OrginalName = OrginalName.ToLower.Replace("doctor ", "dr ")
      End If

      ' Drops the abbreviation " pt " from the candidate when the reference lacks it, paralleling
      ' the " part " rule above.
      If CheckedName.ToLower.Contains(" pt ") AndAlso Not OrginalName.ToLower.Contains(" pt ") Then
        CheckedName = CheckedName.ToLower.Replace(" pt ", " ")
        CheckedNameSave = CheckedNameSave.Replace(" pt ", " ")
      End If

      ' These two rules align "and" with "&" toward whichever form the reference uses. They run
      ' one after the other on the updated candidate.
      If CheckedName.ToLower.Contains(" and ") AndAlso OrginalName.ToLower.Contains(" & ") Then
        CheckedName = CheckedName.ToLower.Replace(" and ", " & ")
        CheckedNameSave = CheckedNameSave.Replace(" and ", " & ")
      End If

      If CheckedName.ToLower.Contains(" & ") AndAlso OrginalName.ToLower.Contains(" and ") Then
        CheckedName = CheckedName.ToLower.Replace(" & ", " and ")
        CheckedNameSave = CheckedNameSave.Replace(" & ", " and ")
      End If

      ' Punctuation rules from here on follow one pattern: a mark is stripped from whichever side
      ' has it, when the other side lacks it.
      If CheckedName.ToLower.Contains(":") AndAlso Not OrginalName.ToLower.Contains(":") Then
        CheckedName = CheckedName.ToLower.Replace(":", "")
        CheckedNameSave = CheckedNameSave.Replace(":", "")
      End If

      ' Stripping the reference colon here means a reference with a colon and a candidate without
      ' one both lose the colon before the cascade.
      If OrginalName.ToLower.Contains(":") AndAlso Not CheckedName.ToLower.Contains(":") Then
        OrginalName = OrginalName.ToLower.Replace(":", "")
      End If

      ' Asterisks are removed from the candidate when the reference has none.
      If CheckedName.ToLower.Contains("*") AndAlso Not OrginalName.ToLower.Contains("*") Then
        CheckedName = CheckedName.ToLower.Replace("*", "")
        CheckedNameSave = CheckedNameSave.Replace("*", "")
      End If

      ' When only the reference has asterisks, the reference loses them and the candidate loses
      ' all spaces. Example: reference "m*a*s*h" and candidate "m a s h" both become "mash".
      If OrginalName.ToLower.Contains("*") AndAlso Not CheckedName.ToLower.Contains("*") Then
        OrginalName = OrginalName.ToLower.Replace("*", "")
        CheckedName = CheckedName.Replace(" ", "")
        CheckedNameSave = CheckedNameSave.Replace(" ", "")
      End If

      ' Commas are dropped on the side that has them when the other side has none; the two rules
      ' together leave at most one side with commas.
      If CheckedName.ToLower.Contains(",") AndAlso Not OrginalName.ToLower.Contains(",") Then
        CheckedName = CheckedName.ToLower.Replace(",", "")
        CheckedNameSave = CheckedNameSave.Replace(",", "")
      End If

      If OrginalName.ToLower.Contains(",") AndAlso Not CheckedName.ToLower.Contains(",") Then
        OrginalName = OrginalName.ToLower.Replace(",", "")
      End If

      ' The candidate loses its apostrophes, but the snapshot gets a space instead, so "don't"
      ' becomes "dont" and "don t" respectively.
      If CheckedName.ToLower.Contains("'") AndAlso Not OrginalName.ToLower.Contains("'") Then
        CheckedName = CheckedName.ToLower.Replace("'", "")
        CheckedNameSave = CheckedNameSave.Replace("'", " ")
      End If

      If OrginalName.ToLower.Contains("'") AndAlso Not CheckedName.ToLower.Contains("'") Then
        OrginalName = OrginalName.ToLower.Replace("'", "")
      End If

      ' The word " is " shrinks to a single space on whichever side alone contains it.
      If OrginalName.ToLower.Contains(" is ") AndAlso Not CheckedName.ToLower.Contains(" is ") Then
        OrginalName = OrginalName.ToLower.Replace(" is ", " ")
      End If

      If CheckedName.ToLower.Contains(" is ") AndAlso Not OrginalName.ToLower.Contains(" is ") Then
        CheckedName = CheckedName.ToLower.Replace(" is ", " ")
        CheckedNameSave = CheckedNameSave.ToLower.Replace(" is ", " ")
      End If

      ' This Contains is case-sensitive, but "/" has no case, so the result is unaffected. Slashes
      ' become spaces in the candidate and are removed from the snapshot.
      If CheckedName.Contains("/") AndAlso Not OrginalName.Contains("/") Then
        CheckedName = CheckedName.Replace("/", " ")
        CheckedNameSave = CheckedNameSave.ToLower.Replace("/", "")
      End If

      ' Adds a space before "'n" in the reference when only the candidate has the spaced form, so
      ' "rock'n roll" becomes "rock 'n roll".
      If CheckedName.ToLower.Contains(" 'n") AndAlso Not OrginalName.ToLower.Contains(" 'n") AndAlso OrginalName.ToLower.Contains("'n") Then
        OrginalName = OrginalName.ToLower.Replace("'n", " 'n")
      End If

      ' Reference " le " becomes " the " when the candidate does not contain " le ".
      If OrginalName.ToLower.Contains(" le ") AndAlso Not CheckedName.ToLower.Contains(" le ") Then
        OrginalName = OrginalName.ToLower.Replace(" le ", " the ")
      End If

      If OrginalName.ToLower.Contains(" le ") AndAlso Not CheckedName.ToLower.Contains(" le ") Then
        OrginalName = OrginalName.ToLower.Replace(" le ", " the ")
      End If

      ' Case-sensitive match: it only sees "in 4d" if the candidate is already lowercase, either
      ' from an earlier branch or from the caller. The removal can leave a leading space, which
      ' the TrimStart test further down handles.
      If CheckedName.Contains("in 4d") AndAlso Not OrginalName.Contains("in 4d") Then
        CheckedName = CheckedName.Replace("in 4d", "")
        CheckedNameSave = CheckedNameSave.ToLower.Replace("in 4d", "")
      End If

      ' The accented-letter rules fold a letter to its plain form on one side only, when the other
      ' side lacks that letter. If both sides share the accent, it is kept, and the two sides can
      ' still compare equal.
      If CheckedName.ToLower.Contains("à") AndAlso Not OrginalName.ToLower.Contains("à") Then
        CheckedName = CheckedName.ToLower.Replace("à", "a")
        CheckedNameSave = CheckedNameSave.ToLower.Replace("à", "a")
      End If

      If OrginalName.ToLower.Contains("à") AndAlso Not CheckedName.ToLower.Contains("à") Then
        OrginalName = OrginalName.ToLower.Replace("à", "a")
      End If

      If CheckedName.ToLower.Contains("ă") AndAlso Not OrginalName.ToLower.Contains("ă") Then
        CheckedName = CheckedName.ToLower.Replace("ă", "a")
        CheckedNameSave = CheckedNameSave.ToLower.Replace("ă", "a")
      End If

      If OrginalName.ToLower.Contains("ă") AndAlso Not CheckedName.ToLower.Contains("ă") Then
        OrginalName = OrginalName.ToLower.Replace("ă", "a")
      End If

      If CheckedName.ToLower.Contains("â") AndAlso Not OrginalName.ToLower.Contains("â") Then
        CheckedName = CheckedName.ToLower.Replace("â", "a")
        CheckedNameSave = CheckedNameSave.ToLower.Replace("â", "a")
      End If

      If OrginalName.ToLower.Contains("â") AndAlso Not CheckedName.ToLower.Contains("â") Then
        OrginalName = OrginalName.ToLower.Replace("â", "a")
      End If

      ' Only the candidate side of this letter is handled here; the reference side comes later,
      ' after the ç rules.
      If CheckedName.ToLower.Contains("è") AndAlso Not OrginalName.ToLower.Contains("è") Then
        CheckedName = CheckedName.ToLower.Replace("è", "e")
        CheckedNameSave = CheckedNameSave.ToLower.Replace("è", "e")
      End If

      If OrginalName.ToLower.Contains("ş") AndAlso Not CheckedName.ToLower.Contains("ş") Then
        OrginalName = OrginalName.ToLower.Replace("ş", "s")
      End If

      If CheckedName.ToLower.Contains("ş") AndAlso Not OrginalName.ToLower.Contains("ş") Then
        CheckedName = CheckedName.ToLower.Replace("ş", "s")
        CheckedNameSave = CheckedNameSave.ToLower.Replace("ş", "s")
      End If

      If OrginalName.ToLower.Contains("ă") AndAlso Not CheckedName.ToLower.Contains("ă") Then
        OrginalName = OrginalName.ToLower.Replace("ă", "a")
      End If

      If CheckedName.ToLower.Contains("ă") AndAlso Not OrginalName.ToLower.Contains("ă") Then
        CheckedName = CheckedName.ToLower.Replace("ă", "a")
        CheckedNameSave = CheckedNameSave.ToLower.Replace("ă", "a")
      End If

      If OrginalName.ToLower.Contains("ţ") AndAlso Not CheckedName.ToLower.Contains("ţ") Then
        OrginalName = OrginalName.ToLower.Replace("ţ", "t")
      End If

      If CheckedName.ToLower.Contains("ţ") AndAlso Not OrginalName.ToLower.Contains("ţ") Then
        CheckedName = CheckedName.ToLower.Replace("ţ", "t")
        CheckedNameSave = CheckedNameSave.ToLower.Replace("ţ", "t")
      End If

      If OrginalName.ToLower.Contains("î") AndAlso Not CheckedName.ToLower.Contains("î") Then
        OrginalName = OrginalName.ToLower.Replace("î", "i")
      End If

      If CheckedName.ToLower.Contains("î") AndAlso Not OrginalName.ToLower.Contains("î") Then
        CheckedName = CheckedName.ToLower.Replace("î", "i")
        CheckedNameSave = CheckedNameSave.ToLower.Replace("î", "i")
      End If

      If OrginalName.ToLower.Contains("ç") AndAlso Not CheckedName.ToLower.Contains("ç") Then
        OrginalName = OrginalName.ToLower.Replace("ç", "c")
      End If

      If CheckedName.ToLower.Contains("ç") AndAlso Not OrginalName.ToLower.Contains("ç") Then
        CheckedName = CheckedName.ToLower.Replace("ç", "c")
        CheckedNameSave = CheckedNameSave.ToLower.Replace("ç", "c")
      End If

      If OrginalName.ToLower.Contains("è") AndAlso Not CheckedName.ToLower.Contains("è") Then
        OrginalName = OrginalName.ToLower.Replace("è", "e")
      End If

      ' A trailing " 1" is removed only when the other side has no trailing " 1", so "rocky 1"
      ' matches "rocky". Replace drops every " 1" in the string, not just the last, and the
      ' snapshot is not updated.
      If CheckedName.ToLower.EndsWith(" 1") AndAlso Not OrginalName.ToLower.EndsWith(" 1") Then
        CheckedName = CheckedName.ToLower.Replace(" 1", "")
      End If

      ' Mirror for the reference, so the two sides never both lose a trailing " 1" here.
      If OrginalName.ToLower.EndsWith(" 1") AndAlso Not CheckedName.ToLower.EndsWith(" 1") Then
        OrginalName = OrginalName.ToLower.Replace(" 1", "")
      End If

      ' " vs. " becomes " vs " in the candidate; the later cascade also tries the opposite
      ' direction.
      If CheckedName.ToLower.Contains(" vs. ") AndAlso Not OrginalName.ToLower.Contains(" vs. ") Then
        CheckedName = CheckedName.ToLower.Replace(" vs. ", " vs ")
        CheckedNameSave = CheckedNameSave.Replace(" vs. ", " vs ")
      End If

      ' Handles an article moved to the end. Reference "la strada" and candidate "strada la" both
      ' reduce to "strada".
      If OrginalName.ToLower.StartsWith("la ") AndAlso CheckedName.ToLower.EndsWith(" la") Then
        OrginalName = OrginalName.ToLower.Replace("la ", "")
        CheckedName = CheckedName.ToLower.Replace(" la", "")
      End If

      ' These two letters are folded only in the candidate, without condition. The snapshot keeps
      ' them.
      CheckedName = CheckedName.Replace("É", "E")
      CheckedName = CheckedName.Replace("ø", "o")

      'supprimes double espace
      CheckedName = CheckedName.Replace("  ", " ")
      OrginalName = OrginalName.Replace("  ", " ")

      'supprimes accents trop complexe à gerer
      OrginalName = OrginalName.Replace("é", "e")

      ' First retest after normalization. From here until the snapshot test, each line compares a
      ' temporary variant and changes nothing, so these tests act as one long OR.
      If CheckedName.ToLower = OrginalName.ToLower Then Return True
      ' Catches a leading space left by an earlier removal, for example "in 4d saga" reduced to "
      ' saga".
      If CheckedName.ToLower.TrimStart(" ") = OrginalName.ToLower Then Return True

      If CheckedName.ToLower = OrginalName.ToLower.Replace("'", "") Then Return True

      ' Dots are dropped on both sides, so "e.t." and "et" compare equal.
      If CheckedName.ToLower.Replace(".", "") = OrginalName.ToLower.Replace(".", "") Then Return True

      ' Dots become spaces on the candidate side and double spaces on the reference side, each
      ' followed by a single collapse pass.
      If CheckedName.ToLower.Replace(".", " ").Replace("  ", " ") = OrginalName.ToLower.Replace(".", "  ").Replace("  ", " ") Then Return True

      If CheckedName.ToLower = OrginalName.ToLower.Replace(" - ", " ") Then Return True

      If CheckedName.ToLower = OrginalName.ToLower.Replace("-", " ") Then Return True
      ' Treats a reference subtitle separator ": " as equivalent to " - " in the candidate.
      If CheckedName.ToLower = OrginalName.ToLower.Replace(": ", " - ") Then Return True

      If CheckedName.ToLower.Replace("-", " ") = OrginalName.ToLower Then Return True

      ' Removes every "all " from the candidate, including one that ends a longer word.
      If CheckedName.ToLower.Replace("all ", "") = OrginalName.ToLower Then Return True

      If CheckedName.ToLower.Replace("'", "") = OrginalName.ToLower Then Return True
      ' The & and "and" tests here use plain "&" without spaces, unlike the spaced rules in the
      ' normalization phase.
      If CheckedName.ToLower.Replace("&", "and") = OrginalName.ToLower Then Return True

      If CheckedName.ToLower = OrginalName.ToLower.Replace("&", "and") Then Return True
      If CheckedName.ToLower.Replace(":", "") = OrginalName.ToLower Then Return True
      If CheckedName.ToLower = OrginalName.ToLower.Replace(",", "") Then Return True
      If OrginalName.ToLower = CheckedName.ToLower.Replace(",", "") Then Return True
      ' Covers a trailing space left in the candidate, the counterpart of the TrimStart test
      ' above.
      If CheckedName.ToLower.TrimEnd(" ") = OrginalName.ToLower Then Return True
      If CheckedName.ToLower.Replace("_", " ") = OrginalName.ToLower Then Return True


      ' Candidate dots become spaces and trailing spaces are trimmed, so "saga." matches "saga".
      If CheckedName.ToLower.Replace(".", " ").TrimEnd(" ") = OrginalName.ToLower Then Return True

      If OrginalName.ToLower.Replace(".", " ").TrimEnd(" ") = CheckedName.ToLower Then Return True

      If CheckedName.ToLower = OrginalName.ToLower.Replace("_", " ") Then Return True
      If OrginalName.ToLower = CheckedName.ToLower.Replace("_", " ") Then Return True

      ' Exclamation marks are ignored on either side.
      If CheckedName.ToLower = OrginalName.ToLower.Replace("!", "") Then Return True
      If OrginalName.ToLower = CheckedName.ToLower.Replace("!", "") Then Return True

      ' Replace rewrites every occurrence, so "1" turns "11" into "oneone" and "10" into "one0".
      ' The tens and teens only match through their own whole-number tests, and each group tests
      ' one number at a time.
      If CheckedName.ToLower = OrginalName.ToLower.Replace("1", "one") Then Return True   'When, 1 is replaced by "one" always with using letters in the file names
      If CheckedName.ToLower = OrginalName.ToLower.Replace("2", "two") Then Return True   'When, 2 is replaced by "two" always with using letters in the file names
      If CheckedName.ToLower = OrginalName.ToLower.Replace("3", "three") Then Return True   'When, 3 is replaced by "three" always with using letters in the file names
      If CheckedName.ToLower = OrginalName.ToLower.Replace("4", "four") Then Return True   'When, 4 is replaced by "four" always with using letters in the file names
      If CheckedName.ToLower = OrginalName.ToLower.Replace("5", "five") Then Return True   'When, 5 is replaced by "five" always with using letters in the file names
      If CheckedName.ToLower = OrginalName.ToLower.Replace("6", "six") Then Return True   'When, 6 is replaced by "six" always with using letters in the file names
      If CheckedName.ToLower = OrginalName.ToLower.Replace("7", "seven") Then Return True   'When, 7 is replaced by "seven" always with using letters in the file names
      If CheckedName.ToLower = OrginalName.ToLower.Replace("8", "eight") Then Return True   'When, 8 is replaced by "eight" always with using letters in the file names
      If CheckedName.ToLower = OrginalName.ToLower.Replace("9", "nine") Then Return True   'When, 9 is replaced by "nine" always with using letters in the file names
      If CheckedName.ToLower = OrginalName.ToLower.Replace("10", "ten") Then Return True   'When, 10 is replaced by "ten" always with using letters in the file names
      If CheckedName.ToLower = OrginalName.ToLower.Replace("11", "eleven") Then Return True 'When, 11 is replaced by "eleven" always with using letters in the file names
      If CheckedName.ToLower = OrginalName.ToLower.Replace("12", "twelve") Then Return True 'When, 12 is replaced by "twelve" always with using letters in the file names
      If CheckedName.ToLower = OrginalName.ToLower.Replace("13", "thirteen") Then Return True 'When, 13 is replaced by "thirteen" always with using letters in the file names

      ' Same number spelling, applied to the candidate: "chapter 2" becomes "chapter two" and
      ' matches a reference written in words.
      If CheckedName.ToLower.Replace("1", "one") = OrginalName.ToLower Then Return True   'When, 1 is replaced by "one" always with using letters in the file names
      If CheckedName.ToLower.Replace("2", "two") = OrginalName.ToLower Then Return True   'When, 2 is replaced by "two" always with using letters in the file names
      If CheckedName.ToLower.Replace("3", "three") = OrginalName.ToLower Then Return True   'When, 3 is replaced by "three" always with using letters in the file names
      If CheckedName.ToLower.Replace("4", "four") = OrginalName.ToLower Then Return True   'When, 4 is replaced by "four" always with using letters in the file names
      If CheckedName.ToLower.Replace("5", "five") = OrginalName.ToLower Then Return True   'When, 5 is replaced by "five" always with using letters in the file names
      If CheckedName.ToLower.Replace("6", "six") = OrginalName.ToLower Then Return True   'When, 6 is replaced by "six" always with using letters in the file names
      If CheckedName.ToLower.Replace("7", "seven") = OrginalName.ToLower Then Return True   'When, 7 is replaced by "seven" always with using letters in the file names
      If CheckedName.ToLower.Replace("8", "eight") = OrginalName.ToLower Then Return True   'When, 8 is replaced by "eight" always with using letters in the file names
      If CheckedName.ToLower.Replace("9", "nine") = OrginalName.ToLower Then Return True   'When, 9 is replaced by "nine" always with using letters in the file names
      If CheckedName.ToLower.Replace("10", "ten") = OrginalName.ToLower Then Return True   'When, 10 is replaced by "ten" always with using letters in the file names
      If CheckedName.ToLower.Replace("11", "eleven") = OrginalName.ToLower Then Return True 'When, 11 is replaced by "eleven" always with using letters in the file names
      If CheckedName.ToLower.Replace("12", "twelve") = OrginalName.ToLower Then Return True 'When, 12 is replaced by "twelve" always with using letters in the file names
      If CheckedName.ToLower.Replace("13", "thirteen") = OrginalName.ToLower Then Return True 'When, 13 is replaced by "thirteen" always with using letters in the file names

      If OrginalName.ToLower.Replace("1", "one") = CheckedName.ToLower Then Return True   'When, 1 is replaced by "one" always with using letters in the file names
      If OrginalName.ToLower.Replace("2", "two") = CheckedName.ToLower Then Return True   'When, 2 is replaced by "two" always with using letters in the file names
      If OrginalName.ToLower.Replace("3", "three") = CheckedName.ToLower Then Return True   'When, 3 is replaced by "three" always with using letters in the file names
      If OrginalName.ToLower.Replace("4", "four") = CheckedName.ToLower Then Return True   'When, 4 is replaced by "four" always with using letters in the file names
      If OrginalName.ToLower.Replace("5", "five") = CheckedName.ToLower Then Return True   'When, 5 is replaced by "five" always with using letters in the file names
      If OrginalName.ToLower.Replace("6", "six") = CheckedName.ToLower Then Return True   'When, 6 is replaced by "six" always with using letters in the file names
      If OrginalName.ToLower.Replace("7", "seven") = CheckedName.ToLower Then Return True   'When, 7 is replaced by "seven" always with using letters in the file names
      If OrginalName.ToLower.Replace("8", "eight") = CheckedName.ToLower Then Return True   'When, 8 is replaced by "eight" always with using letters in the file names
      If OrginalName.ToLower.Replace("9", "nine") = CheckedName.ToLower Then Return True   'When, 9 is replaced by "nine" always with using letters in the file names
      If OrginalName.ToLower.Replace("10", "ten") = CheckedName.ToLower Then Return True   'When, 10 is replaced by "ten" always with using letters in the file names
      If OrginalName.ToLower.Replace("11", "eleven") = CheckedName.ToLower Then Return True 'When, 11 is replaced by "eleven" always with using letters in the file names
      If OrginalName.ToLower.Replace("12", "twelve") = CheckedName.ToLower Then Return True 'When, 12 is replaced by "twelve" always with using letters in the file names
      If OrginalName.ToLower.Replace("13", "thirteen") = CheckedName.ToLower Then Return True 'When, 13 is replaced by "thirteen" always with using letters in the file names

      ' Expands "tryin" in the candidate; an existing "trying" would become "tryingg" and not
      ' match.
      If CheckedName.ToLower.Replace("tryin", "trying") = OrginalName.ToLower Then Return True
      If CheckedName.ToLower = OrginalName.ToLower.Replace(" vs ", " vs. ") Then Return True
      If OrginalName.ToLower = CheckedName.ToLower.Replace(" vs ", " vs. ") Then Return True

      ' Reference dots are removed and each ", " becomes an underscore, the form some file names
      ' use.
      If CheckedName.ToLower = OrginalName.ToLower.Replace(".", "").Replace(", ", "_") Then Return True
      If OrginalName.ToLower.Replace(".", "").Replace(", ", "_") = CheckedName.ToLower Then Return True

      If CheckedName.ToLower = OrginalName.ToLower.Replace("?", "") Then Return True
      If OrginalName.ToLower = CheckedName.ToLower.Replace("?", "") Then Return True

      ' Article tests: " the" or "the " is removed on one side or both, in every pairing. "the
      ' gate" and "gate the" both reduce to "gate" at the crossed tests below.
      If CheckedName.ToLower = OrginalName.ToLower.Replace(" the", "") Then Return True
      If OrginalName.ToLower = CheckedName.ToLower.Replace(" the", "") Then Return True

      If OrginalName.ToLower = CheckedName.ToLower.Replace("the ", "") Then Return True

      If CheckedName.ToLower = OrginalName.ToLower.Replace("the ", "") Then Return True

      If CheckedName.ToLower.Replace("the ", "") = OrginalName.ToLower.Replace("the ", "") Then Return True
      If CheckedName.ToLower.Replace(" the", "") = OrginalName.ToLower.Replace(" the", "") Then Return True

      If CheckedName.ToLower.Replace(" the", "") = OrginalName.ToLower.Replace("the ", "") Then Return True
      If CheckedName.ToLower.Replace("the ", "") = OrginalName.ToLower.Replace(" the", "") Then Return True

      ' Colon removal retried here on either side, after the "the" variants.
      If CheckedName.ToLower.Replace(":", "") = OrginalName.ToLower Then Return True
      If CheckedName.ToLower = OrginalName.ToLower.Replace(":", "") Then Return True
      ' Roman numerals and digits from one to six are swapped in both directions, alone and after
      ' "part" or "pt". Replace works on raw text, so " i" also hits words that start with i, for
      ' example "rise in time" becoming "rise 1n time".
      If CheckedName.ToLower.Replace(" i", " 1") = OrginalName.ToLower Then Return True
      If CheckedName.ToLower.Replace(" 1", " i") = OrginalName.ToLower Then Return True
      If CheckedName.ToLower.Replace(" part i", " 1").Replace("  ", " ") = OrginalName.ToLower Then Return True
      If CheckedName.ToLower.Replace(" pt i", " 1").Replace("  ", " ") = OrginalName.ToLower Then Return True
      If CheckedName.ToLower = OrginalName.ToLower.Replace(" 1", " i") Then Return True
      If CheckedName.ToLower = OrginalName.ToLower.Replace(" i", " 1") Then Return True
      If CheckedName.ToLower.Replace(" part i", " 1").Replace("  ", " ") = OrginalName.ToLower.Replace(" i", " 1").Replace("  ", " ") Then Return True
      If CheckedName.ToLower.Replace(" pt i", " 1").Replace("  ", " ") = OrginalName.ToLower.Replace(" i", " 1").Replace("  ", " ") Then Return True
      ' Dropping a standalone numeral in the middle of the reference lets "saga ii rise" match
      ' "saga rise".
      If CheckedName.ToLower = OrginalName.ToLower.Replace(" i ", " ") Then Return True
      If CheckedName.ToLower = OrginalName.ToLower.Replace(" 1 ", " ") Then Return True

      If CheckedName.ToLower.Replace(" ii", " 2").Replace("  ", " ") = OrginalName.ToLower Then Return True
      If CheckedName.ToLower.Replace(" 2", " ii") = OrginalName.ToLower Then Return True
      If CheckedName.ToLower.Replace(" part ii", " 2").Replace("  ", " ") = OrginalName.ToLower Then Return True
      If CheckedName.ToLower.Replace(" pt ii", " 2").Replace("  ", " ") = OrginalName.ToLower Then Return True
      If CheckedName.ToLower = OrginalName.ToLower.Replace(" 2", " ii") Then Return True
      If CheckedName.ToLower = OrginalName.ToLower.Replace(" ii", " 2").Replace("  ", " ") Then Return True
      If CheckedName.ToLower.Replace(" part ii", " 2").Replace("  ", " ") = OrginalName.ToLower.Replace(" ii", " 2").Replace("  ", " ") Then Return True
      If CheckedName.ToLower.Replace(" pt ii", " 2").Replace("  ", " ") = OrginalName.ToLower.Replace(" ii", " 2").Replace("  ", " ") Then Return True
      If CheckedName.ToLower = OrginalName.ToLower.Replace(" ii ", " ") Then Return True
      If CheckedName.ToLower = OrginalName.ToLower.Replace(" 2 ", " ") Then Return True

      ' Three-letter numeral: " iii" must be tried on its own, because the earlier " i"
      ' replacement turns " iii" into " 1ii".
      If CheckedName.ToLower.Replace(" iii", " 3").Replace("   ", " ") = OrginalName.ToLower Then Return True
      If CheckedName.ToLower.Replace(" 3", " iii") = OrginalName.ToLower Then Return True
      If CheckedName.ToLower.Replace(" part iii", " 3").Replace("  ", " ") = OrginalName.ToLower Then Return True
      If CheckedName.ToLower.Replace(" pt iii", " 3").Replace("  ", " ") = OrginalName.ToLower Then Return True
      If CheckedName.ToLower = OrginalName.ToLower.Replace(" 3", " iii") Then Return True
      If CheckedName.ToLower = OrginalName.ToLower.Replace(" iii", " 3") Then Return True
      If CheckedName.ToLower.Replace(" part iii", " 3").Replace("  ", " ") = OrginalName.ToLower.Replace(" iii", " 3").Replace("  ", " ") Then Return True
      If CheckedName.ToLower.Replace(" pt iii", " 3").Replace("  ", " ") = OrginalName.ToLower.Replace(" iii", " 3").Replace("  ", " ") Then Return True
      If CheckedName.ToLower = OrginalName.ToLower.Replace(" iii ", " ") Then Return True
      If CheckedName.ToLower = OrginalName.ToLower.Replace(" 3 ", " ") Then Return True

      If CheckedName.ToLower.Replace(" iv", " 4").Replace("  ", " ") = OrginalName.ToLower Then Return True
      If CheckedName.ToLower.Replace(" 4", " iv") = OrginalName.ToLower Then Return True
      If CheckedName.ToLower.Replace(" part iv", " 4").Replace("  ", " ") = OrginalName.ToLower Then Return True
      If CheckedName.ToLower.Replace(" pt iv", " 4").Replace("  ", " ") = OrginalName.ToLower Then Return True
      If CheckedName.ToLower = OrginalName.ToLower.Replace(" 4", " iv") Then Return True
      If CheckedName.ToLower = OrginalName.ToLower.Replace(" iv", " 4") Then Return True
      If CheckedName.ToLower.Replace(" part iv", " 4").Replace("  ", " ") = OrginalName.ToLower.Replace(" iv", " 4").Replace("  ", " ") Then Return True
      If CheckedName.ToLower.Replace(" pt iv", " 4").Replace("  ", " ") = OrginalName.ToLower.Replace(" iv", " 4").Replace("  ", " ") Then Return True
      If CheckedName.ToLower = OrginalName.ToLower.Replace(" iv ", " ") Then Return True
      If CheckedName.ToLower = OrginalName.ToLower.Replace(" 4 ", " ") Then Return True

      ' " v" replaces the start of every word beginning with v, so this test only helps titles
      ' without other such words.
      If CheckedName.ToLower.Replace(" v", " 5") = OrginalName.ToLower Then Return True
      If CheckedName.ToLower.Replace(" 5", " v") = OrginalName.ToLower Then Return True
      If CheckedName.ToLower.Replace(" part v", " 5").Replace("  ", " ") = OrginalName.ToLower Then Return True
      If CheckedName.ToLower.Replace(" pt v", " 5").Replace("  ", " ") = OrginalName.ToLower Then Return True
      If CheckedName.ToLower = OrginalName.ToLower.Replace(" 5", " v") Then Return True
      If CheckedName.ToLower = OrginalName.ToLower.Replace(" v", " 5") Then Return True
      If CheckedName.ToLower.Replace(" part v", " 5").Replace("  ", " ") = OrginalName.ToLower.Replace(" v", " 5").Replace("  ", " ") Then Return True
      If CheckedName.ToLower.Replace(" pt v", " 5").Replace("  ", " ") = OrginalName.ToLower.Replace(" v", " 5").Replace("  ", " ") Then Return True
      If CheckedName.ToLower = OrginalName.ToLower.Replace(" v ", " ") Then Return True
      If CheckedName.ToLower = OrginalName.ToLower.Replace(" 5 ", " ") Then Return True

      ' Number six is covered only in these combined and standalone-removal forms.
      If CheckedName.ToLower.Replace(" part vi", " 6").Replace("  ", " ") = OrginalName.ToLower.Replace(" vi", " 6").Replace("  ", " ") Then Return True
      If CheckedName.ToLower.Replace(" pt vi", " 6").Replace("  ", " ") = OrginalName.ToLower.Replace(" vi", " 6").Replace("  ", " ") Then Return True
      If CheckedName.ToLower = OrginalName.ToLower.Replace(" vi ", " ") Then Return True
      If CheckedName.ToLower = OrginalName.ToLower.Replace(" 6 ", " ") Then Return True

      ' A numbered subtitle either loses " n:" entirely or keeps just the colon, so "saga 2: rise"
      ' matches "saga: rise".
      If CheckedName.ToLower.Replace(" 1:", "") = OrginalName.ToLower Then Return True
      If CheckedName.ToLower.Replace(" 1:", ":") = OrginalName.ToLower Then Return True
      If CheckedName.ToLower.Replace(" 2:", "") = OrginalName.ToLower Then Return True
      If CheckedName.ToLower.Replace(" 2:", ":") = OrginalName.ToLower Then Return True
      If CheckedName.ToLower.Replace(" 3:", "") = OrginalName.ToLower Then Return True
      If CheckedName.ToLower.Replace(" 3:", ":") = OrginalName.ToLower Then Return True
      If CheckedName.ToLower.Replace(" 4:", "") = OrginalName.ToLower Then Return True
      If CheckedName.ToLower.Replace(" 4:", ":") = OrginalName.ToLower Then Return True
      If CheckedName.ToLower.Replace(" 5:", "") = OrginalName.ToLower Then Return True
      If CheckedName.ToLower.Replace(" 5:", ":") = OrginalName.ToLower Then Return True

      ' Colon and hyphen are tried as interchangeable in all four directions.
      If CheckedName.ToLower.Replace(":", "-") = OrginalName.ToLower Then Return True
      If CheckedName.ToLower = OrginalName.ToLower.Replace(":", "-") Then Return True
      If CheckedName.ToLower = OrginalName.ToLower.Replace("-", ":") Then Return True
      If CheckedName.ToLower.Replace("-", ":") = OrginalName.ToLower Then Return True

      ' Lowercase ligature fold, tried on each side, since the normalization above folds only the
      ' uppercase form.
      If CheckedName.ToLower.Replace("æ", "ae") = OrginalName.ToLower Then Return True
      If CheckedName.ToLower = OrginalName.ToLower.Replace("æ", "ae") Then Return True

      ' Reference part suffixes from 1 to 5 are dropped, in long and short form, so "saga part 2"
      ' matches "saga".
      If CheckedName.ToLower = OrginalName.ToLower.Replace(" part 1", "") Then Return True
      If CheckedName.ToLower = OrginalName.ToLower.Replace(" part 2", "") Then Return True
      If CheckedName.ToLower = OrginalName.ToLower.Replace(" part 3", "") Then Return True
      If CheckedName.ToLower = OrginalName.ToLower.Replace(" part 4", "") Then Return True
      If CheckedName.ToLower = OrginalName.ToLower.Replace(" part 5", "") Then Return True
      If CheckedName.ToLower = OrginalName.ToLower.Replace(" pt 1", "") Then Return True
      If CheckedName.ToLower = OrginalName.ToLower.Replace(" pt 2", "") Then Return True
      If CheckedName.ToLower = OrginalName.ToLower.Replace(" pt 3", "") Then Return True
      If CheckedName.ToLower = OrginalName.ToLower.Replace(" pt 4", "") Then Return True
      If CheckedName.ToLower = OrginalName.ToLower.Replace(" pt 5", "") Then Return True

      If CheckedName.ToLower.Replace("$", "s") = OrginalName.ToLower Then Return True 'SE7EN
      ' Both parentheses are removed from the candidate only.
      If CheckedName.ToLower.Replace("(", "").Replace(")", "") = OrginalName.ToLower Then Return True

      If CheckedName.ToLower.Replace("2nd", "second") = OrginalName.ToLower Then Return True 'Part 2nd -- Part second

      ' Rebuilds a reference of the form "gate, a" as "a gate" before comparing it with the
      ' candidate.
      If CheckedName.ToLower = "a " & OrginalName.ToLower.Replace(",a", "").Replace(", a", "") Then Return True

      If CheckedName.ToLower.Replace("ô", "o") = OrginalName.ToLower Then Return True
      If CheckedName.ToLower.Replace("ä", "a") = OrginalName.ToLower Then Return True

      ' Removes every "a " on one side, including after words ending in a, so "a gate" matches
      ' "gate".
      If CheckedName.ToLower.Replace("a ", "") = OrginalName.ToLower Then Return True
      If OrginalName.ToLower.Replace("a ", "") = CheckedName.ToLower Then Return True

      If OrginalName.ToLower.Replace("î", "i") = CheckedName.ToLower Then Return True

      ' The word " movie" is ignored on either side.
      If CheckedName.ToLower.Replace(" movie", "") = OrginalName.ToLower Then Return True
      If OrginalName.ToLower.Replace(" movie", "") = CheckedName.ToLower Then Return True

      ' An ellipsis is dropped on either side.
      If OrginalName.ToLower.Replace("...", "") = CheckedName.ToLower Then Return True
      If CheckedName.ToLower.Replace("...", "") = OrginalName.ToLower Then Return True

      If CheckedName.ToLower.Replace("colours", "colors") = OrginalName.ToLower Then Return True

      ' A standalone digit from 1 to 5 inside the title is dropped on one side, so "saga 2 rise"
      ' matches "saga rise".
      If CheckedName.ToLower.Replace(" 1 ", " ") = OrginalName.ToLower Then Return True
      If OrginalName.ToLower.Replace(" 1 ", " ") = CheckedName.ToLower Then Return True
      If CheckedName.ToLower.Replace(" 2 ", " ") = OrginalName.ToLower Then Return True
      If OrginalName.ToLower.Replace(" 2 ", " ") = CheckedName.ToLower Then Return True
      If CheckedName.ToLower.Replace(" 3 ", " ") = OrginalName.ToLower Then Return True
      If OrginalName.ToLower.Replace(" 3 ", " ") = CheckedName.ToLower Then Return True
      If CheckedName.ToLower.Replace(" 4 ", " ") = OrginalName.ToLower Then Return True
      If OrginalName.ToLower.Replace(" 4 ", " ") = CheckedName.ToLower Then Return True
      If CheckedName.ToLower.Replace(" 5 ", " ") = OrginalName.ToLower Then Return True
      If OrginalName.ToLower.Replace(" 5 ", " ") = CheckedName.ToLower Then Return True

      If CheckedName.ToLower.Replace("michael", "micheal") = OrginalName.ToLower Then Return True
      ' Joins a detached " 'em" to the word before it in the candidate.
      If CheckedName.ToLower.Replace(" 'em", "'em") = OrginalName.ToLower Then Return True

      ' Commas are dropped on both sides at once, which covers titles where both sides still carry
      ' commas.
      If CheckedName.ToLower.Replace(",", "") = OrginalName.ToLower.Replace(",", "") Then Return True

      If CheckedName.ToLower.Replace("oncle", "uncle") = OrginalName.ToLower.Replace(",", "") Then Return True

      ' The only containment test in the cascade: it returns True when each side holds its fixed
      ' fragment, whatever else the titles contain.
      If CheckedName.ToLower.Contains("cha´me") AndAlso OrginalName.ToLower.Contains("chome") Then Return True

      ' The candidate loses " il" and the reference loses "il ", covering a leading article on the
      ' reference side.
      If CheckedName.ToLower.Replace(" il", "") = OrginalName.ToLower.Replace("il ", "") Then Return True

      If CheckedName.ToLower.Replace("youre", "your") = OrginalName.ToLower Then Return True

      ' Last chance for the snapshot, which got different edits. Candidate "Spider-Man" against
      ' reference "spiderman" succeeds here through the hyphen-removal snapshot.
      If CheckedNameSave = OrginalName.ToLower Then Return True

      ' Once this branch is entered it decides the result, so the two heuristics below are
      ' skipped. "gate a" against "a gate" reduces to "gate" on both sides and returns True.
      If CheckedName.ToLower.EndsWith(" a") AndAlso OrginalName.ToLower.StartsWith("a ") Then
        If CheckedName.ToLower.Replace(" a", "") = OrginalName.ToLower.Replace("a ", "") Then Return True
        Return False
      End If

      ' For names longer than 10 characters where the reference has a space, only a
      ' space-insensitive match is tried, and the answer is final. "dark nightrises" matches "dark
      ' night rises". This comparison is case-sensitive.
      If OrginalName.Length > 10 AndAlso CheckedName.Length > 10 AndAlso OrginalName.IndexOf(" ") > -1 Then
        If CheckedName.Replace(" ", "") = OrginalName.Replace(" ", "") Then Return True
        Return False
      End If

      ' Compares the candidate with the reference text before its first colon, so "saga" matches
      ' "saga: rise". Contains guarantees that IndexOf is non-negative for Substring.
      If OrginalName.Contains(":") AndAlso Not CheckedName.Contains(":") Then
        If OrginalName.ToLower.Substring(0, OrginalName.IndexOf(":")) = CheckedName.ToLower Then
          Return True
        Else
          Return False
        End If
      End If

      ' No rule matched, so the titles are treated as different.
      Return False

    Catch ex As Exception
    End Try
    ' Reached only after an exception, because every path inside the Try returns.
    Return False

  End Function

#End Region

End Class
