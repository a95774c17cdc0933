' Cleans column values and scores how closely rows match a set of search values, either by edit
' distance over the joined column values or by the trigrams two values share. fix_value applies
' each column's cleaning flags in a fixed order, and fix_row and fix_row_arr write its results
' back into a DataRow or a 2-D string array row. check_row and returnldresult_trigram_new compare
' rows with each column's search_value and use number_of_matching_caracters as a prefix gate: a
' positive count requires equal prefixes and a negative count requires different ones. They add a
' reporting_rec for each row whose score is within distance.
Option Explicit On

Imports Microsoft.VisualBasic
Imports System
Imports System.Collections.Generic
Imports System.Data
Imports System.Diagnostics
Imports System.Linq
Imports System.Text
Public Class fuzzysearch
    ''' <summary>
    ''' Builds only the schema of to_table, with no rows: an Int32 "Approximation Value" column
    ''' first, then the name and type of each from_table column except the last. Example: from_table
    ''' columns A, B, C, D give to_table the columns Approximation Value, A, B, C.
    ''' </summary>
    Public Sub copy_columns(ByVal from_table As DataTable, ByRef to_table As DataTable)
        'the first column is always the distance
        Dim dc_distance = New DataColumn()
        dc_distance.ColumnName = "Approximation Value"
        dc_distance.DataType = System.Type.GetType("System.Int32")
        to_table.Columns.Add(dc_distance)

        'then copy the rest of the columns, except the last one.
        Dim i = 0
        For Each v_column As DataColumn In from_table.Columns
            ' i counts columns from 1, so the test fails only on the last column of from_table,
            ' which is the one left out.
            i = i + 1
            If i <> from_table.Columns.Count Then
                Dim a_column = New DataColumn()
                a_column.ColumnName = v_column.ColumnName
                a_column.DataType = v_column.DataType
                to_table.Columns.Add(a_column)
            End If
        Next

    End Sub

    ''' <summary>
    ''' Replaces, in place, each non-filter_only column of dr with the fix_value result for its
    ''' trimmed text.
    ''' </summary>
    Public Sub fix_row(ByRef dr As DataRow, ByVal vl_columns As List(Of columns), ByVal trigram As Boolean, ByVal m3 As Metaphone3)
        Dim temp_srcString As String
        ''Process src file one row at a time
        For Each vc As columns In vl_columns.Where(Function(t) Not t.filter_only)
            ' A DataRow gives DBNull rather than Nothing for a null cell. DBNull converts to an
            ' empty string, so such a cell ends up as "".
            If (dr(vc.col_number) IsNot Nothing) Then
                temp_srcString = dr(vc.col_number).ToString.Trim
                temp_srcString = fix_value(temp_srcString, vc, trigram, m3)
                If temp_srcString Is Nothing Then
                    temp_srcString = ""
                End If
            Else
                temp_srcString = ""
            End If
            ' A value the column cannot hold, such as text in a typed or read-only column, makes
            ' the assignment fail. The empty Catch leaves that cell as it was and moves on to the
            ' next column.
            Try
                dr(vc.col_number) = temp_srcString.Trim
            Catch ex As Exception

            End Try
        Next

    End Sub
    ''' <summary>
    ''' Same cleaning as fix_row, but on row rowNumber of a 2-D string array with col_number as the
    ''' second index. A Nothing element becomes an empty string.
    ''' </summary>
    Public Sub fix_row_arr(ByRef srcArr As String(,), ByVal rowNumber As Integer, ByVal vl_columns As List(Of columns), ByVal trigram As Boolean, ByVal m3 As Metaphone3)
        Dim temp_srcString As String
        ''Process src file one row at a time
        For Each vc As columns In vl_columns.Where(Function(t) Not t.filter_only)
            If (srcArr(rowNumber, vc.col_number) IsNot Nothing) Then
                temp_srcString = srcArr(rowNumber, vc.col_number).ToString.Trim
                temp_srcString = fix_value(temp_srcString, vc, trigram, m3)
                If temp_srcString Is Nothing Then
                    temp_srcString = ""
                End If
            Else
                temp_srcString = ""
            End If
            Try
                srcArr(rowNumber, vc.col_number) = temp_srcString.Trim
            Catch ex As Exception

            End Try
        Next
    End Sub

    ''' <summary>
    ''' Applies the column's cleaning flags in a fixed order. Punctuation goes first, before the
    ''' word lists are applied, followed by honorifics, custom words, articles, synonyms, blank
    ''' handling, digits and letters. The optional phonetic key comes next, and upper-casing runs
    ''' last so it also covers that key. Nothing or empty input returns "" without running any step.
    ''' </summary>
    Public Function fix_value(ByVal instr As String, ByVal vc As columns, ByVal trigram As Boolean, ByVal m3 As Metaphone3) As String
        If String.IsNullOrEmpty(instr) Then
            Return ""
        End If

        Dim dst As String = instr.Trim
        If vc.remove_punctuation Then
            dst = util.remove_punctuation_and_unprintable(dst)
        End If
        If vc.remove_honorific_prefixes Then
            dst = util.remove_words_in_arr_from_str(dst, util.regex_shared_honorific)
        End If
        If vc.remove_custom Then
            dst = util.remove_words_in_arr_from_str(dst, util.regex_shared_custom)
        End If
        If vc.remove_articles Then
            dst = util.remove_words_in_arr_from_str(dst, util.regex_shared_articles)
        End If
        If vc.remove_synonyms Then
            dst = util.remove_synonyms(dst)
        End If
        If vc.remove_consecutive_blanks Then
            dst = util.remove_consecutive_blanks(dst)
        End If
        ' Every space is removed, which joins words: "NEW YORK" becomes "NEWYORK".
        If vc.remove_blanks Then
            dst = Replace(dst, " ", "")
        End If
        If vc.remove_digits Then
            dst = util.remove_digits(dst)
        End If
        If vc.remove_letters Then
            dst = util.remove_letters(dst)
        End If

        ' With trigram False and a nonzero number_of_matching_caracters, the first |n| cleaned
        ' characters are kept as plain text ahead of the phonetic key. Example: n = -3 with
        ' "JOHNSON" gives prefix "JOH"; n = 5 with "ANN" gives "ANN", because Math.Min caps the
        ' length.
        If vc.use_phonetic Then
            Dim prefix As String = ""
            If trigram = False Then
                If vc.number_of_matching_caracters <> 0 Then
                    If dst.Length > 0 Then
                        ''will substring only the number of characters specified.
                        prefix = dst.Substring(0, Math.Min(dst.Length, Math.Abs(vc.number_of_matching_caracters)))
                    End If
                End If
            End If
            m3.SetWord(dst)
            m3.Encode() ''just encode don't do DM
            dst = prefix & m3.GetMetaph()
        End If
        If vc.ignore_case Then
            dst = dst.ToUpper
        End If

        dst = dst.Trim
        Return dst
    End Function

    ''' <summary>
    ''' Scores one DataRow against the search values and appends a reporting_rec holding the rounded
    ''' score and cleanrow when the score is within distance. With trigGUID empty it uses edit
    ''' distance over the joined values of the non-match_only columns. Otherwise it compares
    ''' searchtrigvalue with the trigram list stored in the row's trigGUID column. Any failed prefix
    ''' gate leaves the sub early with nothing added.
    ''' </summary>
    Public Sub check_row(ByRef temp_dt As List(Of reporting_rec), ByVal dr As DataRow, ByVal column_count As Integer, ByVal distance As Integer, ByVal vl_columns As List(Of columns), ByVal cleanrow As Integer, ByRef hitsortedend As Boolean, ByVal trigGUID As String, ByVal searchtrigvalue As List(Of String))
        ' first column is distance
        ' second column is the row record of the file
        ' all other columns are the selected columns comparing

        Dim ddtValue1 As StringBuilder
        Dim ddtValue2 As StringBuilder
        Dim dvalue1 As String = ""
        Dim dvalue2 As String = ""
        Dim watch As New Stopwatch
        Dim ld As Int32
        Dim rec_ar As List(Of String)
        Dim textdistance As Decimal
        Dim isthefirstcolumn As Boolean = True
        Dim usetrigram As Boolean

        If String.IsNullOrEmpty(trigGUID) Then
            usetrigram = False
        Else
            usetrigram = True
        End If

        ddtValue1 = New StringBuilder
        ddtValue2 = New StringBuilder
        ' figure which column to compare using distance
        For Each vc As columns In vl_columns.Where(Function(t) Not t.filter_only)
            dvalue1 = vc.search_value.Trim
            dvalue2 = dr.ItemArray(vc.col_number).ToString.Trim


            ' Negative gate: a row whose first |n| characters equal the search value's, ignoring
            ' case, is dropped. Example: with n = -2, "SMITH" and "SMYTH" share "SM", so the row
            ' is skipped.
            If vc.number_of_matching_caracters < 0 Then
                If StrComp(Microsoft.VisualBasic.Left(dvalue2, vc.number_of_matching_caracters * -1), Microsoft.VisualBasic.Left(dvalue1, vc.number_of_matching_caracters * -1), CompareMethod.Text) = 0 Then
                    Exit Sub
                End If
            End If

            ' Positive gate: the first n characters must match, ignoring case. If they differ on
            ' the first compared column and the row's prefix sorts after the search prefix
            ' (StrComp returns 1), hitsortedend is set for the caller before the sub exits.
            If vc.number_of_matching_caracters > 0 Then
                If StrComp(Microsoft.VisualBasic.Left(dvalue2, vc.number_of_matching_caracters), Microsoft.VisualBasic.Left(dvalue1, vc.number_of_matching_caracters), CompareMethod.Text) <> 0 Then
                    If isthefirstcolumn = True Then
                        If StrComp(Microsoft.VisualBasic.Left(dvalue2, vc.number_of_matching_caracters), Microsoft.VisualBasic.Left(dvalue1, vc.number_of_matching_caracters), CompareMethod.Text) = 1 Then
                            hitsortedend = True
                        End If

                    End If
                    Exit Sub
                End If
            End If
            ' match_only columns take part only in the gates above. Trigram mode joins nothing
            ' here because it scores from trigGUID instead.
            If usetrigram = False And Not vc.match_only Then
                ddtValue1.Append(dvalue1)
                ddtValue2.Append(dvalue2)
            End If
            isthefirstcolumn = False
        Next

        ''''''''''figure out of the array
        If Not usetrigram Then
            ''''''check to see how much we need to permed to get an even match with file_array_value
            If Object.Equals(ddtValue1, ddtValue2) Then
                ld = 1 - 1
            Else
                ' computeld seeds its table one higher, so for two non-empty strings it returns
                ' the edit distance plus one; the -1 removes that. With one side empty it returns
                ' the other's length, which is the distance.
                ld = computeld(ddtValue2.ToString, ddtValue1.ToString) - If(ddtValue1.ToString.Trim.Length = 0 Or ddtValue2.ToString.Trim.Length = 0, 0, 1)
            End If

            ' The score is the edit distance as a percent of the joined search text's length.
            ' Example: "SMITH" against "SMYTH" gives distance 1, so 1 / 5 * 100 = 20. An empty
            ' search text scores 100, so it passes only when distance is 100 or more.
            textdistance = 0
            If ddtValue1.Length <> 0 Then
                textdistance = CDec((ld / ddtValue1.Length) * 100)
            Else
                textdistance = 100
            End If
        Else
            ' Trigram score: the shared trigrams are divided by the size of the union of both
            ' lists and scaled so identical sets give 0 and no overlap gives 33. Example: 10
            ' search trigrams and 8 row trigrams with 6 shared give a union of 12, and 33 - 0.5 *
            ' 33 = 16.5.
            If searchtrigvalue IsNot Nothing Then
                If dr(trigGUID) IsNot Nothing Then
                    ld = searchtrigvalue.Intersect(dr(trigGUID)).Count
                    rec_ar = dr(trigGUID)
                    textdistance = 33 - ((ld / ((rec_ar.Count + searchtrigvalue.Count) - ld)) * 33)
                End If
            End If

        End If

        ''''''''''when we have not found a match return distance '''''''''''''''''''''""""""
        If textdistance <= distance Then '''only count it when distance is wihtin allowed range '''''""
            ''''''''''''''''capture the passed data'''''''''''''''''''''""
            Dim arec_new = New reporting_rec
            ' Convert.ToInt32 rounds halves to the even integer, so 16.5 is stored as 16, while
            ' the test above compared the unrounded value.
            arec_new.approximation = Convert.ToInt32(textdistance)
            arec_new.record = cleanrow
            temp_dt.Add(arec_new)
        End If
    End Sub

    ''' <summary>
    ''' Finds rows close to one search row by trigram overlap. trigram_rec serves as an index from
    ''' each trigram, its primary key for Rows.Find, to a sorted Int32 array of row numbers in
    ''' column 1. Only rows listed under the first few search trigrams are scored, and rec_index
    ''' ensures each row is scored at most once. Prefix gates drop rows before or after scoring, and
    ''' one reporting_rec is returned per kept row.
    ''' </summary>
    Public Function returnldresult_trigram_new(ByVal srcArr As String(,), ByVal distance As Integer, ByVal vl_columns As List(Of columns), ByVal skiprows As Integer, ByVal trigArray As String()(), ByVal searchtrigvalue() As String, ByRef trigram_rec As DataTable, ByVal rec_index() As Integer, ByRef cancel_threads As Boolean, ByVal search_row_number As Integer) As List(Of reporting_rec)
        Dim resultfound As Integer
        Dim l_data = New DataTable
        Dim l_temp_dt As New List(Of reporting_rec)
        Dim has_gt_0 As Boolean = vl_columns.Any(Function(g) g.number_of_matching_caracters > 0)
        Dim has_lt_0 As Boolean = vl_columns.Any(Function(g) g.number_of_matching_caracters < 0)

        Dim dtValue1 As New StringBuilder
        Dim dtValue2 As New StringBuilder
        Dim dvalue1 As String
        Dim dvalue2 As String
        Dim isfirstcolumn As Boolean = False

        Dim dk As Integer
        Dim maxrowthatmatch As Integer = srcArr.GetUpperBound(0)
        Dim rec_lessthanzero As New List(Of Integer)

        ''''''check to see if any search contains rows that match neagtive chars so we can skip the first compare
        If has_gt_0 = True Then

            ' Pre-pass over the rows after skiprows for the positive-prefix columns: a row whose
            ' prefix differs is added to rec_lessthanzero and excluded later. If the first such
            ' column's row prefix sorts after the search prefix, maxrowthatmatch becomes the
            ' previous row and the scan stops, so every later row is ignored. This cut-off treats
            ' srcArr as sorted on that column.
            Dim du As Integer
            du = srcArr.GetUpperBound(0)

            dk = 1
            While dk <= du
                If dk > skiprows Then
                    Dim dtValue1_temp = New StringBuilder
                    isfirstcolumn = True
                    For Each vc As columns In vl_columns.Where(Function(t) t.number_of_matching_caracters > 0)

                        dvalue2 = srcArr(dk, vc.col_number)
                        If vc.number_of_matching_caracters > 0 Then
                            ' This StrComp passes no CompareMethod, so it follows the Option
                            ' Compare setting, while the sort check below always ignores case.
                            If StrComp(Microsoft.VisualBasic.Left(vc.search_value, vc.number_of_matching_caracters), Microsoft.VisualBasic.Left(dvalue2, vc.number_of_matching_caracters)) <> 0 Then
                                If isfirstcolumn = True Then
                                    If StrComp(Microsoft.VisualBasic.Left(dvalue2, vc.number_of_matching_caracters), Microsoft.VisualBasic.Left(vc.search_value, vc.number_of_matching_caracters), CompareMethod.Text) = 1 Then
                                        maxrowthatmatch = dk - 1
                                        Exit While
                                    End If
                                End If
                                rec_lessthanzero.Add(dk)
                                Exit For
                            Else
                                isfirstcolumn = False
                            End If
                        End If
                    Next
                End If
                dk = dk + 1
            End While

        End If

        dk = 0

        '''''''see how many trigrams we will have to permute to come up with a value close to distance
        Dim number_of_trigrams_to_permut As Integer = 1 + ((searchtrigvalue.Count * distance) / 100)
        ' The lookup count is 1 plus distance percent of the search trigrams, rounded on
        ' assignment to Integer and capped at the list size. Example: 20 trigrams and distance 25
        ' give 1 + 5 = 6 lookups; 10 trigrams and distance 25 give 1 + 2.5, which rounds to even,
        ' 4.
        If number_of_trigrams_to_permut > searchtrigvalue.Count Then number_of_trigrams_to_permut = searchtrigvalue.Count
        ''''''''''''''''''''''
        Dim ddk As Integer
        For ddk = 0 To number_of_trigrams_to_permut - 1
            ' A trigram with no entry in trigram_rec has no candidate rows and is skipped.
            Dim trigRow = trigram_rec.Rows.Find(searchtrigvalue(ddk))
            If trigRow IsNot Nothing Then
                Dim rec_ar() As Integer = CType(trigRow(1), Int32())

                ' BinarySearch and the early Exit below both rely on rec_ar being sorted
                ' ascending. Rows past maxrowthatmatch are never scored.
                For z As Integer = Array.BinarySearch(rec_ar, skiprows) To rec_ar.GetUpperBound(0)
                    If rec_ar(z) > maxrowthatmatch Then
                        Exit For
                    End If

                    If has_gt_0 Then
                        If rec_lessthanzero.IndexOf(rec_ar(z)) > -1 Then
                            Continue For
                        End If
                    End If

                    ' rec_index marks a row by storing its own number, so a row listed under
                    ' several search trigrams is scored only once. The array object is shared with
                    ' the caller, which sees the marks.
                    If rec_index(rec_ar(z)) = 0 Then
                        rec_index(rec_ar(z)) = rec_ar(z)

                        resultfound = trigArray(rec_ar(z)).Intersect(searchtrigvalue).Count
                        ' Same scale as in check_row: 0 when the trigram sets are identical, 33
                        ' when they share none.
                        Dim textdistance As Decimal = 33 - ((resultfound / ((trigArray(rec_ar(z)).Count + searchtrigvalue.Count) - resultfound)) * 33)

                        If Convert.ToInt32(textdistance) <= distance Then '''only count it when distance is wihtin allowed range '''''""
                            ''''''''''''''''capture the passed data'''''''''''''''''''''""
                            Dim final_rec As Integer = rec_ar(z)
                            ' Negative-prefix columns are checked only for rows that already
                            ' passed the score, and the search row itself is exempt. A single
                            ' column with an equal prefix jumps to go_next_nextrow and skips the
                            ' row, which stays marked in rec_index.
                            If has_lt_0 AndAlso search_row_number <> final_rec Then
                                For Each vc As columns In vl_columns.Where(Function(t) t.number_of_matching_caracters < 0)
                                    ''even if one column is bad skip the row
                                    dvalue2 = srcArr(final_rec, vc.col_number)
                                    If StrComp(Microsoft.VisualBasic.Left(vc.search_value, vc.number_of_matching_caracters * -1), Microsoft.VisualBasic.Left(dvalue2, vc.number_of_matching_caracters * -1)) = 0 Then
                                        GoTo go_next_nextrow
                                    End If
                                Next
                            End If

                            Dim arec_new = New reporting_rec
                            arec_new.approximation = Convert.ToInt32(textdistance)
                            arec_new.record = final_rec
                            l_temp_dt.Add(arec_new)
                        End If
                    End If
go_next_nextrow:
                Next
            End If
        Next

        Return l_temp_dt

    End Function


    ''' <summary>
    ''' Edit distance with unit cost for insert, delete and substitute. Lengths come from the
    ''' trimmed strings, but characters are read from the start of the untrimmed ones. When either
    ''' trimmed string is empty, the other's trimmed length is returned directly.
    ''' </summary>
    Public Function computeld(ByVal s As String, ByVal t As String) As Int32
        Dim n As Int32 = s.Trim.Length
        Dim m As Int32 = t.Trim.Length
        Dim d(n + 1, m + 1) As Int32
        If n = 0 Then
            Return m
        End If

        If m = 0 Then
            Return n
        End If

        Dim i As Int32
        i = 0
        Dim j As Int32
        j = 0
        Dim s_i As Char
        Dim t_j As Char
        Dim cost As Int16

        ' Seeding the borders with i + 1 and j + 1 lifts every cell by one, since each step only
        ' adds to a neighbour. Example: "CAT" and "CUT" return 2, not 1.
        For i = 0 To n
            d(i, 0) = i + 1
        Next

        For j = 0 To m
            d(0, j) = j + 1
        Next

        For i = 1 To n
            s_i = s.Chars(i - 1)
            For j = 1 To m
                t_j = t.Chars(j - 1)
                If t_j = s_i Then
                    cost = 0
                Else
                    cost = 1
                End If
                d(i, j) = Math.Min(Math.Min(d(i - 1, j) + 1, d(i, j - 1) + 1), d(i - 1, j - 1) + cost)
            Next
        Next
        Return d(n, m)
    End Function

    ''' <summary>
    ''' Builds a Soundex-style code of at most Length characters. In non-trigram mode, the first
    ''' numberofmatchingcharacters characters (at least one, at most the whole word) are copied
    ''' unchanged. Coding then starts at index 1 in that mode and at 0 in trigram mode. Words
    ''' shorter than two characters give "".
    ''' </summary>
    Public Shared Function soundex(ByVal Word As String, ByVal Length As Integer, ByVal numberofmatchingcharacters As Integer, ByVal trigram As Boolean) As String
        soundex = ""
        Dim wordlen As Integer = Word.Length
        '''''if number of matching characters is more than the length of the word we must shorten the numberofmatchingcharacters var to point to all the char in the word
        If numberofmatchingcharacters > wordlen Then
            numberofmatchingcharacters = Word.Length
        End If
        If wordlen > 1 Then
            Dim index As Integer
            Dim I As Short
            ' convert to Uppercase
            Word = Word.ToUpper
            Dim carray() As Char = Word.ToCharArray
            Dim sb As New Text.StringBuilder
            sb.Length = 0
            Dim Lastdigit As Integer = 0
            Dim digit As Integer = 0
            ''''
            ''  "numberofmatchingcharacters" tells you how many  chars we must put in place before special soundex kicks in
            If trigram = False Then
                If numberofmatchingcharacters > 1 Then
                    For index = 0 To numberofmatchingcharacters - 1
                        sb.Append(carray(index))
                    Next
                Else
                    sb.Append(carray(0))
                End If
                I = 1
            Else
                I = 0
            End If


            ''' fuzzy search using Soundex
            For index = I To wordlen - 1
                ' A, E, H, I, O, U, W and Y reset the last digit without being written, so a
                ' repeat of the same code after one of them is written again. Characters outside
                ' these cases keep the previous digit and add nothing. Example: "ROBERT" with one
                ' prefix character and Length 4 gives R, then B=1, R=6, T=3, for "R163"; in
                ' trigram mode the same word gives "6163".
                Select Case carray(index)
                    Case "A"c, "E"c, "H"c, "I"c, "O"c, "U"c, "W"c, "Y"c
                        digit = 0
                    Case "B"c, "F"c, "P"c, "V"c
                        digit = 1
                    Case "C"c, "G"c, "J"c, "K"c, "Q"c, "S"c, "X"c, "Z"c
                        digit = 2
                    Case "D"c, "T"c
                        digit = 3
                    Case "L"c
                        digit = 4
                    Case "M"c, "N"c
                        digit = 5
                    Case "R"c
                        digit = 6
                End Select
                If digit <> Lastdigit Then
                    ''  append the code if digit is not consecutive
                    If digit <> 0 Then
                        sb.Append(digit)
                    End If
                    Lastdigit = digit
                End If
                ' The loop stops early only when the code length equals Length exactly.
                If sb.Length = Length Then
                    Exit For
                End If
            Next
            ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
            soundex = sb.ToString

        End If
    End Function
    ''' <summary>
    ''' Returns the distinct n-grams of instr in order of first appearance, after wrapping it by
    ''' appending its first two characters. Example: "ABCD" with ngram 3 becomes "ABCDAB" and gives
    ''' ABC, BCD, CDA, DAB. Nothing, "" or a single character gives a one-element list holding "" or
    ''' that character.
    ''' </summary>
    Public Shared Function trigram(ByVal instr As String, ByVal ngram As Integer) As List(Of String)

        If instr Is Nothing Then instr = ""
        trigram = New List(Of String)

        If instr.Length > 1 Then

            instr = instr & instr.Substring(0, 2)

        Else
            trigram.Add(instr)
            Exit Function
        End If

        For i As Int32 = 0 To instr.Length - 1

            ' Stops once fewer than ngram characters remain from position i.
            If Len(instr) - i < ngram Then Exit For

            If Not trigram.Any(Function(p) p = instr.Substring(i, ngram)) Then
                trigram.Add(instr.Substring(i, ngram))
            End If
        Next

    End Function

End Class
