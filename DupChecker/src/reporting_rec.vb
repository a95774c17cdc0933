''' <summary>
''' One match found by a search: the row index of the matching record and its approximation.
''' </summary>
Public Class reporting_rec
    Public record As Integer
    Public approximation As Integer
End Class
