' Holds the settings for one column as a serializable object: its number and name, a search value,
' a filter value, a matching-character count and a set of boolean switches. The class only stores
' these values and applies none of them itself. A private changed flag records that a setting was
' altered since the last reset. Most setters raise it, and callers read it and clear it through
' changed. search_value never raises it, and col_number raises it only when the new number differs
' from the old one.
Imports Microsoft.VisualBasic
Imports System

''' <summary>
''' Serializable covers every private field, so _changed is stored along with the settings and a
''' restored object keeps its pending-change state.
''' </summary>
<Serializable()> _
Public Class columns

    ''' <summary>
    ''' Backing field for col_number; it stays 0 until a value is assigned.
    ''' </summary>
    Private _col_number As Integer

    Public Property col_number() As Integer
        Get
            Return _col_number
        End Get
        Set(ByVal value As Integer)
            ' Only this setter compares first: assigning the current number, e.g. 3 over 3, leaves
            ' _changed as it was, while every other flag-raising setter sets it even when the new
            ' value is identical.
            If Not _col_number.Equals(value) Then
                _col_number = value
                _changed = True
            End If
        End Set
    End Property
    Private _col_name As String

    Public Property col_name() As String
        Get
            Return _col_name
        End Get
        Set(ByVal value As String)
            _col_name = value
            _changed = True
        End Set
    End Property
    Private _search_value As String

    Public Property search_value() As String
        Get
            Return _search_value
        End Get
        Set(ByVal value As String)
            ' Unlike its neighbours this setter leaves _changed alone, so altering only the search
            ' value is not reported through changed.
            _search_value = value
        End Set
    End Property
    Private _filter_value As String

    Public Property filter_value() As String
        Get
            Return _filter_value
        End Get
        Set(ByVal value As String)
            _filter_value = value
            _changed = True
        End Set
    End Property

    Private _ignore_case As Boolean


    Public Property ignore_case() As Boolean
        Get
            Return _ignore_case
        End Get
        Set(ByVal value As Boolean)
            _ignore_case = value
            _changed = True
        End Set
    End Property

    Private _number_of_matching_characters As Integer


    ''' <summary>
    ''' The property name and its backing field are spelled differently; field-based serialization
    ''' stores _number_of_matching_characters while callers use number_of_matching_caracters. There
    ''' is no range check, so zero or negative counts are stored as given.
    ''' </summary>
    Public Property number_of_matching_caracters() As Integer
        Get
            Return _number_of_matching_characters
        End Get
        Set(ByVal value As Integer)
            _number_of_matching_characters = value
            _changed = True
        End Set
    End Property

    Private _remove_honorific_prefixes As Boolean

    Public Property remove_honorific_prefixes() As Boolean
        Get
            Return _remove_honorific_prefixes
        End Get
        Set(ByVal value As Boolean)
            _remove_honorific_prefixes = value
            _changed = True
        End Set
    End Property
    Private _remove_punctuation As Boolean
    Public Property remove_punctuation() As Boolean
        Get
            Return _remove_punctuation
        End Get
        Set(ByVal value As Boolean)
            _remove_punctuation = value
            _changed = True
        End Set
    End Property
    Private _remove_custom As Boolean
    Public Property remove_custom() As Boolean
        Get
            Return _remove_custom
        End Get
        Set(ByVal value As Boolean)
            _remove_custom = value
            _changed = True
        End Set
    End Property
    Private _use_phonetic As Boolean
    Private _remove_articles As Boolean
    Public Property remove_articles() As Boolean
        Get
            Return _remove_articles
        End Get
        Set(ByVal value As Boolean)
            _remove_articles = value
            _changed = True
        End Set
    End Property
    Public Property use_phonetic() As Boolean
        Get
            Return _use_phonetic
        End Get
        Set(ByVal value As Boolean)
            _use_phonetic = value
            _changed = True
        End Set
    End Property
    Private _remove_blanks As Boolean
    Public Property remove_blanks() As Boolean
        Get
            Return _remove_blanks
        End Get
        Set(ByVal value As Boolean)
            _remove_blanks = value
            _changed = True
        End Set
    End Property
    Private _remove_consecutive_blanks As Boolean
    Public Property remove_consecutive_blanks() As Boolean
        Get
            Return _remove_consecutive_blanks
        End Get
        Set(ByVal value As Boolean)
            _remove_consecutive_blanks = value
            _changed = True
        End Set
    End Property
    Private _remove_digits As Boolean
    Public Property remove_digits() As Boolean
        Get
            Return _remove_digits
        End Get
        Set(ByVal value As Boolean)
            _remove_digits = value
            _changed = True
        End Set
    End Property
    Private _remove_letters As Boolean
    Public Property remove_letters() As Boolean
        Get
            Return _remove_letters
        End Get
        Set(ByVal value As Boolean)
            _remove_letters = value
            _changed = True
        End Set
    End Property
    Private _remove_synonyms As Boolean
    Public Property remove_synonyms() As Boolean
        Get
            Return _remove_synonyms
        End Get
        Set(ByVal value As Boolean)
            _remove_synonyms = value
            _changed = True
        End Set
    End Property
    Private _filter_only As Boolean
    Public Property filter_only() As Boolean
        Get
            Return _filter_only
        End Get
        Set(ByVal value As Boolean)
            _filter_only = value
            _changed = True
        End Set
    End Property
    ''' <summary>
    ''' Dirty flag raised by the setters above; the class itself never clears it, only an assignment
    ''' through the changed property does.
    ''' </summary>
    Private _changed As Boolean
    Private _match_only As Boolean
    Public Property match_only() As Boolean
        Get
            Return _match_only
        End Get
        Set(ByVal value As Boolean)
            _match_only = value
            _changed = True
        End Set
    End Property
    ''' <summary>
    ''' Assigning False here is the only way to reset the flag after a caller has acted on the new
    ''' settings; assigning True marks the object changed without touching any setting.
    ''' </summary>
    Public Property changed() As Boolean
        Get
            Return _changed
        End Get
        Set(ByVal value As Boolean)
            _changed = value
        End Set
    End Property
End Class
