''' <summary>
''' A table of an ACL dictionary: its name and the name of its .FIL data file.
''' </summary>
Public Class acl_class
    Public table_name As String
    Public table_file_name As String
End Class

''' <summary>
''' A column of an ACL table: its name and its positions in the fixed-width record.
''' </summary>
Public Class acl_column_class
    Public acl_column_name As String
    Public acl_starting_position As Integer
    Public acl_ending_position As Integer
End Class
