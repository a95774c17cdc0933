' Reads every line of data\synonyms.txt into two parallel lists when an instance is built. For
' each line with at least two comma-separated parts and a non-blank last part, nickname gets the
' whole line and fullname gets the trimmed last part, so one index links them. Other lines are
' skipped. A missing file is logged to DupChecker.error_log, and read errors are caught silently.
Imports System
Imports System.IO
Imports System.Collections.generic

Public Class synonyms


    Public nickname As New List(Of String)
    Public fullname As New List(Of String)
    Public synonym_file_name As String
    Sub New()
        If System.IO.File.Exists(util.get_my_path("\data\synonyms.txt")) Then
            '''load the synonyms in the arr splitting them by comma
            Try
                Dim sr As New StreamReader(util.get_my_path("\data\synonyms.txt"))
                Me.synonym_file_name = util.get_my_path("\data\synonyms.txt")
                While sr.EndOfStream = False
                    Dim synonymline = sr.ReadLine
                    Dim sp() As String = synonymline.Split(","c)
                    If sp.Count > 1 And Not (String.IsNullOrEmpty(sp(sp.Count - 1).Trim)) Then ''check if we have two values on each line
                        nickname.Add(synonymline)
                        fullname.Add(sp(sp.Count - 1).Trim)
                    End If
                End While
                sr.Close()

            Catch
            End Try
        Else
            DupChecker.error_log.Add("can not find \data\synonyms.txt")
        End If

    End Sub

End Class
