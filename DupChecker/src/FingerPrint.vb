Imports System.Security.Cryptography
Imports System.Text

''' <summary>
''' The identity of this machine: a hash of its name, its user and its operating system, the same
''' at every start.
''' </summary>
Public Class FingerPrint
    Public Shared Function Value() As String
        Using sha As SHA256 = SHA256.Create()
            Dim bytes = sha.ComputeHash(Encoding.UTF8.GetBytes(Environment.MachineName & "|" & Environment.UserName & "|" & Environment.OSVersion.ToString()))
            Return BitConverter.ToString(bytes, 0, 16).Replace("-", "")
        End Using
    End Function
End Class
