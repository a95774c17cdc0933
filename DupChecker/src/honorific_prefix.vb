' Reads the first line of data\honorific.txt, found through util.get_my_path, when an instance is
' built and splits it on commas into honorific_prefix_arr. A missing file is logged to
' DupChecker.error_log. A failed read, or an empty file whose line is Nothing, is caught silently
' and leaves the array unset.
Imports System
Imports System.IO


Public Class honorific_prefix

    Public honorific_prefix_arr() As String
    Public honorific_file_name As String
    Sub New()

        If System.IO.File.Exists(util.get_my_path("\data\honorific.txt")) Then
            '''load the letters in the arr splitting them by comma
            Try

                Dim sr As New StreamReader(util.get_my_path("\data\honorific.txt"))
                honorific_file_name = util.get_my_path("\data\honorific.txt")
                Dim honorificprefixline = sr.ReadLine()
                sr.Close()
                Me.honorific_prefix_arr = honorificprefixline.Split(","c)
            Catch
            End Try
        Else
            DupChecker.error_log.Add("can not find \data\honorific.txt")
        End If

    End Sub

End Class
