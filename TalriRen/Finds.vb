Imports System
Module Finds
#Region "Find"
    ''' <summary>
    ''' Any exception, such as Remove running past the text or a null argument, makes the result an
    ''' empty string.
    ''' </summary>
    Function Find(ByVal WebContent As String, ByVal What As String, ByVal StartSentence As String, ByVal EndSentence As String, _
                  Optional ByVal AddToFirstTrim As Integer = 0, Optional ByVal AddToStart As Integer = 2, Optional ByVal AddToWhat As Integer = 0) As String

        ' Positions are found in this lowercased copy but used to cut the original, so matching
        ' ignores case.
        Dim TrimmedContent As String = WebContent.ToLower()
        Try

            Dim FirstTrimPosition As Integer = TrimmedContent.IndexOf(What.ToLower)
            If FirstTrimPosition = -1 Then Return String.Empty
            'Remove everything before what we wanted
            WebContent = WebContent.Remove(0 + AddToFirstTrim, FirstTrimPosition + AddToWhat)
            ' Both strings must get the same Remove, or their positions stop lining up.
            TrimmedContent = TrimmedContent.Remove(0 + AddToFirstTrim, FirstTrimPosition + AddToWhat)

            'Select from webcontent starting sentence + x
            Dim Part As String = String.Empty
            If TrimmedContent.IndexOf(StartSentence.ToLower()) = -1 Then Return String.Empty
            If TrimmedContent.IndexOf(EndSentence.ToLower()) = -1 Then Return String.Empty
            If TrimmedContent.IndexOf(StartSentence.ToLower()) >= TrimmedContent.IndexOf(EndSentence.ToLower()) Then Return String.Empty

            ' AddToStart counts from where StartSentence begins, not its end: start found at 10
            ' with the default 2 cuts from 12.
            Dim FirstTrim As Integer = TrimmedContent.IndexOf(StartSentence.ToLower()) + AddToStart
            Part += WebContent.Substring(FirstTrim, TrimmedContent.IndexOf(EndSentence.ToLower()) - FirstTrim).TrimStart(Chr(32)) 'Space !
            'Remove the " and return
            Part = Part.TrimEnd(Chr(34)) 'Chr 34 = "
            Part = Part.TrimEnd(Chr(13)) 'Chr 13 = \r
            Return Part

        Catch ex As Exception
            'Let's not care, we didn't found anything ! 
            Return String.Empty
        Finally
            TrimmedContent = "" 'Make sure we free this !
        End Try
    End Function
#End Region
    ''' <summary>
    ''' Decode a dot-separated list of hex values, each dividing by 11 to an ASCII Character code
    ''' </summary>
    ''' <param name="strdata">String to convert</param>
    ''' <returns>Converted String</returns>
    Friend Function Dec(ByRef strdata As String) As String
        Dim TAB() As String = Nothing
        TAB = Split(strdata, ".", -1)
        Dim STR As String = Nothing
        For x As Integer = LBound(TAB) To UBound(TAB)
            ' Each hex value is divided by 11 before becoming a character: "2CB" is 715, 715 / 11
            ' = 65, giving "A".
            STR &= Chr(CInt(CInt("&h" & TAB(x)) / 11))
        Next
        Return STR
    End Function

End Module
