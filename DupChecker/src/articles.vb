' Reads the first line of data\articles.txt, found through util.get_my_path, when an instance is
' built and splits it on commas into articles_arr. A missing file is logged to
' DupChecker.error_log. A failed read, or an empty file whose line is Nothing, is caught silently
' and leaves articles_arr unset.
Imports System
Imports System.IO


Public Class articles

    Public articles_arr() As String

    Public articles_file_name As String

    Sub New()

        If System.IO.File.Exists(util.get_my_path("\data\articles.txt")) Then
            '''load the letters in the arr splitting them by comma
            Try

                Dim sr As New StreamReader(util.get_my_path("\data\articles.txt"))
                Me.articles_file_name = util.get_my_path("\data\articles.txt")

                Dim articles_line = sr.ReadLine()
                sr.Close()

                Me.articles_arr = articles_line.Split(","c)
            Catch
            End Try
        Else
            DupChecker.error_log.Add("can not find \data\articles.txt")
        End If

    End Sub

End Class
