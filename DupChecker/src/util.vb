' Normalizes text for matching with regular expressions and reshapes lists and arrays. createregex
' compiles each word list held in the shared fields into one case-insensitive whole-word
' alternation. remove_words_in_arr_from_str turns its matches into spaces that
' remove_consecutive_blanks can later collapse. nickname and fullname are parallel lists:
' createregex_synonyms must run after nickname is filled and before remove_synonyms, which
' replaces matches of the i-th pattern with fullname(i). A path lookup, a quote-aware split and
' matrix helpers round out the set.
Imports System.IO
Imports System.Text.RegularExpressions

Public Class util

    'shared variables
    Public Shared shared_honorific() As String
    Public Shared regex_shared_honorific As Regex

    Public Shared shared_articles() As String
    Public Shared regex_shared_articles As Regex

    Public Shared shared_custom() As String
    Public Shared regex_shared_custom As Regex

    Public Shared nickname As List(Of String)
    Public Shared fullname As List(Of String)
    Public Shared regex_shared_synonyms As List(Of Regex) = New List(Of Regex)

    Public Shared Function get_my_path(ByVal infilename As String) As String
        Dim output_path As String = IO.Path.GetFullPath(".")

        ' Strips the whole folders "\Debug", "\Release" and "\bin", so "C:\app\bin\Debug" becomes
        ' "C:\app" while "C:\binaries" stays. infilename is appended with no separator, so it
        ' should start with "\".
        output_path = Regex.Replace(IO.Path.GetDirectoryName(Windows.Forms.Application.ExecutablePath), "\\Debug(?=\\|$)", "")

        output_path = Regex.Replace(output_path, "\\Release(?=\\|$)", "")
        output_path = Regex.Replace(output_path, "\\bin(?=\\|$)", "")


        If Not String.IsNullOrEmpty(infilename) Then
            output_path = output_path & infilename
        End If

        Return output_path
    End Function

    ''' <summary>
    ''' Every character outside ASCII letters and digits, accented letters included, becomes one
    ''' space, so the string keeps its length.
    ''' </summary>
    Public Shared Function remove_punctuation_and_unprintable(ByVal instr As String) As String
        Dim outstr As String = instr
        Dim regexstr As String = "[^a-zA-Z0-9]"
        Dim regexobj As Regex = New Regex(regexstr, RegexOptions.Compiled)

        outstr = regexobj.Replace(outstr, " ")

        Return outstr
    End Function

    Public Shared Function remove_digits(ByVal instr As String) As String
        Dim outstr As String = instr
        Dim regexstr As String = "\d"
        Dim regexobj As Regex = New Regex(regexstr, RegexOptions.Compiled)

        outstr = regexobj.Replace(outstr, " ")

        Return outstr
    End Function

    Public Shared Function remove_letters(ByVal instr As String) As String
        Dim outstr As String = instr
        ' \D matches every non-digit, so only the digits stay in place and everything else becomes
        ' a space.
        Dim regexstr As String = "\D"
        Dim regexobj As Regex = New Regex(regexstr, RegexOptions.Compiled)

        outstr = regexobj.Replace(outstr, " ")

        Return outstr
    End Function

    ''' <summary>
    ''' Each nickname line is split on commas, and all pieces but the last become whole-word
    ''' alternatives, so "Bob, Rob, Robert" gives \bBob\b|\bRob\b. Pieces are not escaped, and a
    ''' line with no comma gives an empty pattern, which matches at every position.
    ''' </summary>
    Public Shared Sub createregex_synonyms()
        Dim myst() As String
        Dim regexstr As String = ""
        Dim regexobj As Regex
        Dim i As Integer

        regex_shared_synonyms.Clear()

        For i = 0 To nickname.Count - 1

            myst = Split(nickname(i), ",")
            regexstr = ""

            For j = 0 To myst.Count - 2
                If Not String.IsNullOrEmpty(regexstr) Then
                    regexstr = regexstr & "|"
                End If

                regexstr = regexstr & "\b" & myst(j).Trim() & "\b"
            Next
            regexobj = New Regex(regexstr, RegexOptions.Compiled Or RegexOptions.IgnoreCase)

            regex_shared_synonyms.Add(regexobj)
        Next

    End Sub

    Public Shared Function remove_synonyms(ByVal instr As String) As String
        Dim myst As String = instr
        Dim i As Integer = 0

        For Each regx_synonym In regex_shared_synonyms
            ' Patterns and fullname entries are paired by index, so fullname needs at least as
            ' many entries as there are patterns.
            myst = regx_synonym.Replace(myst, fullname(i))

            i = i + 1
        Next

        Return myst
    End Function

    Public Shared Function remove_words_in_arr_from_str(instr As String, reg As Regex) As String
        Dim myst As String = instr

        If reg IsNot Nothing Then

            myst = reg.Replace(myst, " ")

        End If

        Return myst
    End Function

    ''' <summary>
    ''' Nothing in gives Nothing out, which remove_words_in_arr_from_str treats as leaving the text
    ''' alone. Words enter the pattern unescaped, so regex metacharacters in them keep their
    ''' meaning.
    ''' </summary>
    Public Shared Function createregex(ByVal inarr As String()) As Regex
        Dim myst As String = ""
        Dim regexobj As Regex

        If inarr IsNot Nothing Then
            For Each st In inarr
                If Not String.IsNullOrEmpty(myst) Then
                    myst = myst & "|"
                End If

                myst = myst & "\b" & st & "\b"
            Next
            regexobj = New Regex(myst, RegexOptions.Compiled Or RegexOptions.IgnoreCase)
        Else
            regexobj = Nothing
        End If

        Return regexobj

    End Function

    Public Shared Function remove_consecutive_blanks(ByVal instr As String) As String
        Dim regexstr As String
        Dim regexobj As Regex
        Dim myst As String

        myst = instr

        ' Only runs of spaces are collapsed; tabs and other whitespace stay.
        regexstr = " +"

        regexobj = New Regex(regexstr, RegexOptions.IgnoreCase Or RegexOptions.Compiled)

        myst = regexobj.Replace(myst, " ")

        Return myst
    End Function

    ''' <summary>
    ''' Splits on delimiter outside qualifier pairs and drops the qualifiers. Trace for "a,b",c with
    ''' a comma and a double quote: index 0 opens the quote and moves the start to 1, and the comma
    ''' at 2 is ignored. The quote at 4 closes and sets the correction to -1, the comma at 5 emits
    ''' Substring(1, 3) = a,b, and the tail gives c.
    ''' </summary>
    Public Shared Function mySplit( _
    ByVal expression As String, _
    ByVal delimiter As String, _
    ByVal qualifier As String, _
    ByVal ignoreCase As Boolean) As String()

        Dim _Quote As Boolean = False
        Dim _StartIndex As Integer = 0
        Dim _Result As New ArrayList
        Dim i As Integer = 0
        Dim _CorrectionValue As Integer = 0
        If qualifier.Trim = "" Then qualifier = Nothing

        For i = 0 To expression.Length - 1

            If Not qualifier Is Nothing AndAlso String.Compare(expression.Substring(i, qualifier.Length), qualifier, ignoreCase) = 0 Then
                _Quote = Not _Quote

                If _Quote Then
                    _StartIndex += 1
                Else
                    _CorrectionValue = -1
                End If

            ElseIf (_Quote = False) AndAlso Not delimiter Is Nothing AndAlso String.Compare(expression.Substring(i, delimiter.Length), delimiter, ignoreCase) = 0 Then

                _Result.Add(expression.Substring(_StartIndex, i - _StartIndex + _CorrectionValue))
                ' The start moves one character past the delimiter position, so a trailing
                ' delimiter adds no empty last field, and an empty expression yields an empty
                ' array.
                _StartIndex = i + 1
                _CorrectionValue = 0
            End If
        Next

        If (_StartIndex < expression.Length) Then
            _Result.Add(expression.Substring(_StartIndex, expression.Length - _StartIndex + _CorrectionValue))
        End If

        mySplit = New String(_Result.Count - 1) {}
        _Result.CopyTo(mySplit)
        _Result = Nothing

    End Function

    Public Shared Sub ReleaseMemory()
        Try
            ' Waiting for pending finalizers after the collection lets queued finalizers run
            ' before returning; any error is ignored.
            GC.Collect()
            GC.WaitForPendingFinalizers()
        Catch
        End Try
    End Sub

    Public Shared Function TransposeMatrix(ByVal arr As String(,)) As String(,)
        ' The dimensions are swapped, so a 2 by 3 array becomes 3 by 2, with element (a, b) taken
        ' from (b, a).
        Dim tempArray(arr.GetUpperBound(1), arr.GetUpperBound(0)) As String
        For a As Integer = 0 To arr.GetUpperBound(1)
            For b As Integer = 0 To arr.GetUpperBound(0)
                tempArray(a, b) = arr(b, a)
            Next
        Next
        Return tempArray
    End Function

    Public Shared Function listToArray(ByVal tempList As List(Of List(Of String))) As String(,)

        ' An empty list still yields a 1 by 1 array holding "EMPTY".
        If tempList.Count = 0 Then
            Dim _localarray As String(,) = New String(0, 0) {}

            _localarray(0, 0) = "EMPTY"

            listToArray = _localarray
        Else

            Dim x As Integer = 0
            Dim y As Integer
            ' The column count comes from the first row: a longer later row runs past the bounds,
            ' and a shorter one leaves its trailing cells Nothing. y starts at the Integer default
            ' of 0.
            Dim localarray(tempList.Count - 1, tempList.FirstOrDefault.Count - 1) As String

            For Each m_list In tempList
                x = 0
                For Each item In m_list
                    ' Nothing items are stored as empty strings.
                    If String.IsNullOrEmpty(item) Then
                        item = ""
                    End If
                    localarray(y, x) = item
                    x = x + 1
                Next
                y = y + 1
            Next

            listToArray = localarray
        End If
    End Function


End Class
