' Stand-in for Metaphone3, a third-party phonetic encoder that no package registry serves.
' A small encoder written from what the callers need: words that sound alike get the same key.
' Only the members the programs call are here.
Imports System.Text

Public Class Metaphone3

    Private m_word As String = ""
    Private m_metaph As String = ""
    Private m_encodeVowels As Boolean = False
    Private m_encodeExact As Boolean = False

    ''' <summary>True: every vowel sound after the first letter gives "A"; False: only a leading vowel does.</summary>
    Public Sub SetEncodeVowels(ByVal inEncodeVowels As Boolean)
        m_encodeVowels = inEncodeVowels
    End Sub

    ''' <summary>True: voiced and unvoiced consonants (B/P, D/T, G/K, V/F, Z/S) keep apart.</summary>
    Public Sub SetEncodeExact(ByVal inEncodeExact As Boolean)
        m_encodeExact = inEncodeExact
    End Sub

    Public Sub SetWord(ByVal inWord As String)
        m_word = If(inWord, "")
        m_metaph = ""
    End Sub

    Public Function GetMetaph() As String
        Return m_metaph
    End Function

    ''' <summary>Encodes the word given to SetWord; GetMetaph returns the key.</summary>
    Public Sub Encode()
        Dim w As New StringBuilder()
        For Each ch As Char In m_word.ToUpperInvariant()
            If ch >= "A"c AndAlso ch <= "Z"c Then w.Append(ch)
        Next
        Dim s As String = w.ToString()
        Dim key As New StringBuilder()
        If s.Length = 0 Then
            m_metaph = ""
            Return
        End If

        ' Silent first letters and initial X.
        If s.StartsWith("KN") OrElse s.StartsWith("GN") OrElse s.StartsWith("PN") OrElse s.StartsWith("WR") OrElse s.StartsWith("AE") Then
            s = s.Substring(1)
        ElseIf s.StartsWith("WH") Then
            s = "W" & s.Substring(2)
        ElseIf s.StartsWith("X") Then
            s = "S" & s.Substring(1)
        End If

        Dim i As Integer = 0
        While i < s.Length
            Dim c As Char = s(i)
            ' A doubled letter sounds once, except CC as in "accent".
            If i > 0 AndAlso c = s(i - 1) AndAlso c <> "C"c Then
                i += 1
                Continue While
            End If
            Select Case c
                Case "A"c, "E"c, "I"c, "O"c, "U"c, "Y"c
                    If c = "Y"c AndAlso IsVowel(s, i + 1) Then
                        Add(key, "Y")
                    ElseIf i = 0 Then
                        Add(key, "A")
                    ElseIf m_encodeVowels AndAlso Not key.ToString().EndsWith("A") Then
                        Add(key, "A")
                    End If
                Case "B"c
                    ' Silent in a final MB, as in "lamb".
                    If Not (i = s.Length - 1 AndAlso i > 0 AndAlso s(i - 1) = "M"c) Then
                        Add(key, If(m_encodeExact, "B", "P"))
                    End If
                Case "C"c
                    If At(s, i, "CH") Then
                        Add(key, If(At(s, i + 2, "R"), "K", "X"))
                        i += 1
                    ElseIf At(s, i + 1, "I") OrElse At(s, i + 1, "E") OrElse At(s, i + 1, "Y") Then
                        Add(key, "S")
                    ElseIf At(s, i + 1, "K") OrElse At(s, i + 1, "Q") Then
                        ' CK and CQ sound as one K.
                    Else
                        Add(key, "K")
                    End If
                Case "D"c
                    If At(s, i, "DG") AndAlso (At(s, i + 2, "E") OrElse At(s, i + 2, "I") OrElse At(s, i + 2, "Y")) Then
                        Add(key, "J")
                        i += 1
                    Else
                        Add(key, If(m_encodeExact, "D", "T"))
                    End If
                Case "G"c
                    If At(s, i + 1, "H") Then
                        ' GH is silent unless it starts the word or a vowel follows.
                        If i = 0 OrElse IsVowel(s, i + 2) Then Add(key, If(m_encodeExact, "G", "K"))
                        i += 1
                    ElseIf At(s, i + 1, "N") AndAlso (i + 2 = s.Length OrElse At(s, i + 2, "ED") AndAlso i + 4 = s.Length) Then
                        ' Silent in a final GN or GNED, as in "sign".
                    ElseIf At(s, i + 1, "E") OrElse At(s, i + 1, "I") OrElse At(s, i + 1, "Y") Then
                        Add(key, "J")
                    Else
                        Add(key, If(m_encodeExact, "G", "K"))
                    End If
                Case "H"c
                    ' Sounded only before a vowel and not after a letter it modifies.
                    If IsVowel(s, i + 1) AndAlso Not (i > 0 AndAlso "CGPST".IndexOf(s(i - 1)) >= 0) Then Add(key, "H")
                Case "K"c
                    Add(key, "K")
                Case "P"c
                    If At(s, i + 1, "H") Then
                        Add(key, "F")
                        i += 1
                    Else
                        Add(key, "P")
                    End If
                Case "Q"c
                    Add(key, "K")
                Case "S"c
                    If At(s, i, "SCH") Then
                        Add(key, "SK")
                        i += 2
                    ElseIf At(s, i + 1, "H") Then
                        Add(key, "X")
                        i += 1
                    ElseIf At(s, i + 1, "IO") OrElse At(s, i + 1, "IA") Then
                        Add(key, "X")
                    Else
                        Add(key, "S")
                    End If
                Case "T"c
                    If At(s, i + 1, "H") Then
                        Add(key, "0")
                        i += 1
                    ElseIf At(s, i + 1, "IO") OrElse At(s, i + 1, "IA") Then
                        Add(key, "X")
                    ElseIf At(s, i + 1, "CH") Then
                        ' The T of TCH is not heard.
                    Else
                        Add(key, "T")
                    End If
                Case "V"c
                    Add(key, If(m_encodeExact, "V", "F"))
                Case "W"c
                    If IsVowel(s, i + 1) Then Add(key, "W")
                Case "X"c
                    Add(key, "KS")
                Case "Z"c
                    Add(key, If(m_encodeExact, "Z", "S"))
                Case Else
                    ' F, J, L, M, N, R sound as written.
                    Add(key, c.ToString())
            End Select
            i += 1
        End While
        m_metaph = key.ToString()
    End Sub

    ''' <summary>Adds a sound unless the key already ends with it (so "KK" from "CK" stays one).</summary>
    Private Shared Sub Add(ByVal key As StringBuilder, ByVal sound As String)
        If Not key.ToString().EndsWith(sound) Then key.Append(sound)
    End Sub

    Private Shared Function At(ByVal s As String, ByVal pos As Integer, ByVal part As String) As Boolean
        Return pos >= 0 AndAlso pos + part.Length <= s.Length AndAlso String.CompareOrdinal(s, pos, part, 0, part.Length) = 0
    End Function

    Private Shared Function IsVowel(ByVal s As String, ByVal pos As Integer) As Boolean
        Return pos < s.Length AndAlso "AEIOUY".IndexOf(s(pos)) >= 0
    End Function

End Class
