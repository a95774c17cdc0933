Public Class rectangularComparer
    Implements System.Collections.IComparer

    ' Declare variables used.
    Private sortArray As String(,)
    Private _ColumnNumber As Integer

    ' ***************************************************************************************
    ' This class passes to an array that needs to be sorted.
    ' Pass the two dimensional array and the column you would like to sort on.
    ' ***************************************************************************************
    Public Sub New(ByVal theArray As String(,), ByVal colNum As Integer)
        ' The array is held by reference, so later changes to its cells change the ordering.
        sortArray = theArray
        _ColumnNumber = colNum
    End Sub

    ' ***********************************************************************************
    ' *** Implement IComparer's Compare method to
    ' *** compare based on the column selected.
    ' ***********************************************************************************
    Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer _
                            Implements System.Collections.IComparer.Compare

        ' x and y must be boxed Integer row indexes; anything else throws InvalidCastException.
        ' String.CompareTo is culture-sensitive, and a Nothing cell on the left throws.
        Dim row1 As Integer = DirectCast(x, Integer)
        Dim row2 As Integer = DirectCast(y, Integer)

        Return sortArray(row1, _ColumnNumber).CompareTo(sortArray(row2, _ColumnNumber))
    End Function
End Class
