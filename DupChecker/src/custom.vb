' Reads the first line of data\custom.txt, found through util.get_my_path, when an instance is
' built and splits it on commas into custom_arr. An empty file leaves custom_arr as Nothing
' because the line is checked before splitting. A missing file is logged to DupChecker.error_log,
' and read errors are caught silently.
Imports System
Imports System.IO


Public Class custom

    Public custom_arr() As String

    Public custom_file_name As String
    Sub New()

        If System.IO.File.Exists(util.get_my_path("\data\custom.txt")) Then
            '''load the letters in the arr splitting them by comma
            Try

                Dim sr As New StreamReader(util.get_my_path("\data\custom.txt"))
                Me.custom_file_name = util.get_my_path("\data\custom.txt")
                Dim customline = sr.ReadLine()
                sr.Close()
                If Not (customline Is Nothing) Then

                    Me.custom_arr = customline.Split(","c)
                End If
            Catch

            End Try
        Else
            DupChecker.error_log.Add("can not find \data\custom.txt")
        End If

    End Sub

End Class
