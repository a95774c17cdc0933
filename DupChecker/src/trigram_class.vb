''' <summary>
''' Holds three integers for one record: its record number, a match count and a number of trigrams.
''' Each is a read/write property over a private field, with no validation or derived values.
''' </summary>
Public Class trigram_class

    Private _recno As Integer
    Private _match_count As Integer
    Private _number_of_trigrams As Integer

    Public Property recno() As Integer
        Get
            Return _recno
        End Get
        Set(ByVal value As Integer)
            _recno = value
        End Set
    End Property

    Public Property match_count() As Integer
        Get
            Return _match_count
        End Get
        Set(ByVal value As Integer)
            _match_count = value
        End Set
    End Property

    Public Property number_of_trigrams() As Integer
        Get
            Return _number_of_trigrams
        End Get
        Set(ByVal value As Integer)
            _number_of_trigrams = value
        End Set
    End Property

End Class
