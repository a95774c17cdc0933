Namespace Global.SeltevanFile040

    ''' <summary>
    ''' Connection and run settings of one data source. XML-serialized into the registry
    ''' ("_connection") and into the first line of a batch .ini file.
    ''' </summary>
    Public Structure exisf040
        ''' <summary>
        ''' In get_odbc_connection, O selects a named DSN, P a PostgreSQL driver and A an Access
        ''' driver; any other letter leaves the ODBC connection string empty.
        ''' </summary>
        Public Property type As Char
        Public Property file_name As String
        Public Property worksheet As String
        Public Property worksheet_columns As String
        Public Property password As String
        Public Property user_id As String
        Public Property server As String
        ''' <summary>
        ''' Used as the Initial Catalog for SQL Server, the database for PostgreSQL and the DBQ file
        ''' path for Access.
        ''' </summary>
        Public Property database As String
        Public Property port As String
        ''' <summary>
        ''' With ODBC_type_selection T or V, the query is SELECT * from followed by this name,
        ''' trimmed.
        ''' </summary>
        Public Property table_name As String
        Public Property sql_text As String
        Public Property acl_dictionary_file_name As String
        Public Property dsn As String
        Public Property firstLineNumberInATextFile As String
        Public Property output_file_name As String
        Public Property skip_first_record As Boolean
        ''' <summary>
        ''' When set, SSL=true;sslmode=require is appended to the PostgreSQL and Access connection
        ''' strings.
        ''' </summary>
        Public Property ssl As Boolean
        ''' <summary>
        ''' When true, SQL Server connections use Windows authentication, and user_id and password
        ''' are ignored.
        ''' </summary>
        Public Property integrated As Boolean
        Public Property override_file_in_batch_mode As Boolean
        Public Property trigram As Boolean
        Public Property levenshtein As Boolean
        Public Property trackball_field As Integer
        Public Property number_of_threads As Integer
        Public Property reporting_interval As Integer
        Public Property batch_number_of_threads As Integer
        Public Property output_to As Char
        Public Property output_delimiter As Char
        Public Property output_text_qualifier As Char
        Public Property batch_output_to As Char
        Public Property batch_output_delimiter As Char
        Public Property batch_output_text_qualifier As Char
        Public Property table_qualifier_left As Char
        Public Property table_qualifier_right As Char
        ''' <summary>
        ''' T reads table_name as a table, V reads it as a view, and S runs sql_text as given.
        ''' </summary>
        Public Property ODBC_type_selection As Char
        Public Property delimiter_type As Char
        Public Property text_qualifier As Char
        Public Property output_type As Char
    End Structure

End Namespace
