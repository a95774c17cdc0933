''' <summary>
''' Bundles an asynchronous call's IAsyncResult with an untyped caller object and a closedByMe flag;
''' each backing field is exposed through a read/write property that stores and returns the value
''' without checks.
''' </summary>
Public Class mythreads
    Private _myIasyncresult As IAsyncResult
    Private _caller As Object
    ''' <summary>
    ''' Starts as False until a caller sets closedByMe, since Visual Basic initializes Boolean
    ''' fields that way.
    ''' </summary>
    Private _closedByMe As Boolean
    Public Property closedByMe() As Boolean
        Get
            Return _closedByMe
        End Get
        Set(ByVal value As Boolean)
            _closedByMe = value
        End Set
    End Property
    Public Property myIasyncresult() As IAsyncResult
        Get
            Return _myIasyncresult
        End Get
        Set(ByVal value As IAsyncResult)
            _myIasyncresult = value
        End Set
    End Property
    Public Property caller() As Object
        Get
            Return _caller
        End Get
        Set(ByVal value As Object)
            _caller = value
        End Set
    End Property
End Class
