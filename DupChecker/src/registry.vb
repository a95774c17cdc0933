' Stores and reads string settings under HKEY_CURRENT_USER and can encrypt them with Rijndael. The
' key is padded or cut to 32 ASCII characters and the IV is a fixed 16 bytes. write_registry_valye
' creates the key path segment by segment before setting the value. read_registry_value opens the
' path read-only and falls back to a caller-given default. Both use the same literal key string,
' so a value written with encryption must be read with decryption. The same cipher, exchanging
' Base64 text, also wraps XML serialization of any class.
Imports Microsoft.Win32
Imports System.Security.Cryptography
Imports System.Text
Imports System.IO
Imports System.Xml.Serialization

Public Class registry

    ''' <summary>
    ''' Returns none_val in three cases: the key path is missing (the Nothing key makes GetValue
    ''' throw into the Catch), the value is absent, or the result, decrypted or not, is empty.
    ''' </summary>
    Public Function read_registry_value(ByVal software As String, ByVal inregkey As String, ByVal none_val As String, Optional ByVal withdecryption As Boolean = False) As String

        Dim registry_key As Microsoft.Win32.RegistryKey
        Dim myregval As String

        registry_key = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(software, False)

        Try
            myregval = registry_key.GetValue(inregkey, none_val)

            If withdecryption Then
                ' Decryption hands back its input unchanged when that input is not valid Base64,
                ' so a plain-text value of that kind comes back as stored.
                myregval = DecryptString128Bit(myregval, "REGISTRY_ENCRYPTION_KEY")
            End If

            If String.IsNullOrEmpty(myregval) Then
                myregval = none_val
            End If

            registry_key.Close()
        Catch ex As Exception
            Return none_val
        End Try

        Return myregval

    End Function

    ''' <summary>
    ''' Returns an empty string once the value is set, or the exception message when opening,
    ''' creating or writing fails.
    ''' </summary>
    Public Function write_registry_valye(ByVal software As String, ByVal inregkey As String, ByVal invalue As String, Optional ByVal withencryption As Boolean = False) As String

        Dim mysplit() As String = Split(software, "\")
        Dim mysubkey As String = ""
        Dim i As Integer
        ' The first segment is created under HKEY_CURRENT_USER itself.
        Dim registry_key As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser
        Dim registry_key_loop As Microsoft.Win32.RegistryKey


        ' Walks the path one segment at a time: for "A\B" it tries "A", then "A\B". Each missing
        ' segment is created under the key from the previous pass, then the cumulative path is
        ' reopened writable so the next segment can be created under it.
        For i = 0 To UBound(mysplit)
            If Not String.IsNullOrEmpty(mysubkey) Then
                mysubkey = mysubkey & "\"
            End If
            mysubkey = mysubkey & mysplit(i)

            Try
                registry_key_loop = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(mysubkey, True)

                If registry_key_loop Is Nothing Then
                    'software is not here, so create it along with the rest of the sub-keys
                    registry_key.CreateSubKey(mysplit(i))

                    registry_key.Close()

                    registry_key = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(mysubkey, True)

                Else
                    ' The key of the previous pass is closed before the next one takes its place.
                    registry_key.Close()
                    registry_key = registry_key_loop
                End If

            Catch ex As Exception
                Return ex.Message
            End Try
        Next

        Try

            If withencryption Then
                registry_key.SetValue(inregkey, EncryptString128Bit(invalue, "REGISTRY_ENCRYPTION_KEY"))
            Else
                registry_key.SetValue(inregkey, invalue)
            End If

            registry_key.Close()
        Catch ex As Exception
            Return ex.Message
        End Try

        Return ""
    End Function

    ''' <summary>
    ''' Produces Base64 of the Rijndael output for the ASCII bytes of the text. ASCII encoding turns
    ''' characters outside its range into '?', so they do not survive the round trip.
    ''' </summary>
    Function EncryptString128Bit(ByVal vstrTextToBeEncrypted As String, _
            ByVal vstrEncryptionKey As String) As String

        Dim bytValue() As Byte
        Dim bytKey() As Byte
        Dim bytEncoded() As Byte
        Dim bytIV() As Byte = {121, 241, 10, 1, 132, 74, 11, 39, 255, 91,
           45, 78, 14, 211, 22, 62}
        Dim intLength As Integer
        Dim intRemaining As Integer
        Dim objMemoryStream As New MemoryStream
        Dim objCryptoStream As CryptoStream
        Dim objRijndaelManaged As RijndaelManaged

        'Strip any null characters from string
        vstrTextToBeEncrypted = StripNullCharacters(vstrTextToBeEncrypted)

        'Value must be within ASCII range (i.e., no DBCS chars)
        bytValue = System.Text.Encoding.ASCII.GetBytes( _
                    vstrTextToBeEncrypted.ToCharArray)

        ' Example: "REGISTRY_ENCRYPTION_KEY" has 23 characters, so 9 "X" characters are appended
        ' to reach 32 ASCII bytes, a 256-bit key; longer keys keep only their first 32 characters.
        intLength = Len(vstrEncryptionKey)
        'Encryption key is cut or padded to 32 characters (256 bits)
        If intLength >= 32 Then
            vstrEncryptionKey = Strings.Left(vstrEncryptionKey, 32)
        Else
            intLength = Len(vstrEncryptionKey)
            intRemaining = 32 - intLength
            vstrEncryptionKey = vstrEncryptionKey & _
               StrDup(intRemaining, "X")
        End If

        bytKey = System.Text.Encoding.ASCII.GetBytes( _
                    vstrEncryptionKey.ToCharArray)

        objRijndaelManaged = New RijndaelManaged

        'Write encrypted data to the MemoryStream
        Try
            ' RijndaelManaged keeps its default 128-bit block, so the IV must be 16 bytes, and
            ' DecryptString128Bit must use the same IV and key rule to recover the text.
            objCryptoStream = New CryptoStream(objMemoryStream, _
                 objRijndaelManaged.CreateEncryptor(bytKey, bytIV), _
                 CryptoStreamMode.Write)
            objCryptoStream.Write(bytValue, 0, bytValue.Length)

            ' FlushFinalBlock writes the padded last block, so the stream must be read only after
            ' it.
            objCryptoStream.FlushFinalBlock()
            bytEncoded = objMemoryStream.ToArray
            objMemoryStream.Close()
            objCryptoStream.Close()
        Catch
        End Try

        'Return encrypted string
        Return Convert.ToBase64String(bytEncoded)

    End Function

    ''' <summary>
    ''' Reverses EncryptString128Bit with the same key padding and IV. Input that is not valid
    ''' Base64 fails in FromBase64String and is returned unchanged by the outer Catch.
    ''' </summary>
    Function DecryptString128Bit(ByVal vstrStringToBeDecrypted As String, _
          ByVal vstrDecryptionKey As String) As String


        Try

            Dim bytDataToBeDecrypted() As Byte
            Dim bytTemp() As Byte
            Dim bytIV() As Byte = {121, 241, 10, 1, 132, 74, 11, 39, 255, 91, 45, 78, 14, 211, 22, 62}
            Dim objRijndaelManaged As RijndaelManaged = New RijndaelManaged
            Dim objMemoryStream As MemoryStream
            Dim objCryptoStream As CryptoStream
            Dim bytDecryptionKey() As Byte

            Dim intLength As Integer
            Dim intRemaining As Integer
            Dim strReturnString As String = String.Empty

            bytDataToBeDecrypted = Convert.FromBase64String(vstrStringToBeDecrypted)

            intLength = Len(vstrDecryptionKey)
            'Encryption key is cut or padded to 32 characters (256 bits)
            If intLength >= 32 Then
                vstrDecryptionKey = Strings.Left(vstrDecryptionKey, 32)
            Else
                intLength = Len(vstrDecryptionKey)
                intRemaining = 32 - intLength
                vstrDecryptionKey = vstrDecryptionKey & _
                     StrDup(intRemaining, "X")
            End If

            bytDecryptionKey = System.Text.Encoding.ASCII.GetBytes( _
                                vstrDecryptionKey.ToCharArray)

            ' ReDim takes an upper bound, so the buffer holds Length + 1 bytes. Plaintext is never
            ' longer than its ciphertext, and the unused zero bytes at the end are removed by
            ' StripNullCharacters.
            ReDim bytTemp(bytDataToBeDecrypted.Length)

            objMemoryStream = New MemoryStream(bytDataToBeDecrypted)

            Try
                objCryptoStream = New CryptoStream(objMemoryStream, _
                     objRijndaelManaged.CreateDecryptor(bytDecryptionKey, _
                     bytIV), CryptoStreamMode.Read)
                objCryptoStream.Read(bytTemp, 0, bytTemp.Length)

                objCryptoStream.FlushFinalBlock()
                objMemoryStream.Close()
                objCryptoStream.Close()
            Catch
            End Try

            'Remove all null characters from the end of the string and return read value
            Return StripNullCharacters(System.Text.Encoding.ASCII.GetString(bytTemp))

        Catch
            Return vstrStringToBeDecrypted
        End Try

    End Function

    ''' <summary>
    ''' Searches the unchanged input for a null and cuts the same index from a shrinking copy. For
    ''' "ab" plus two nulls: index 3 is found, leaving "ab" plus one null; index 3 is found again in
    ''' the input, leaving "ab"; then the loop stops because 3 exceeds the length 2. Input with no
    ''' null comes back unchanged.
    ''' </summary>
    Function StripNullCharacters(ByVal vstrStringWithNulls As String) As String
        'Define variable and initialize it with posiition of first null character
        Dim intPosition As Integer = 1
        Dim strReturn As String = vstrStringWithNulls

        Do While intPosition > 0
            'Get position of next null character starting from first postion
            intPosition = InStr(intPosition, vstrStringWithNulls, Chr(0))

            If intPosition > 0 Then
                'Remove null character from the string
                strReturn = Left$(strReturn, intPosition - 1) _
                    & Right$(strReturn, Len(strReturn) - intPosition)
            End If

            If intPosition > strReturn.Length Then Exit Do
        Loop

        'Return massaged string
        Return strReturn
    End Function

    ''' <summary>
    ''' Serializes inreg to XML text with an XmlSerializer for T, then encrypts it;
    ''' deserialize_decrypt_class needs the same T and key to read it back.
    ''' </summary>
    Public Function serialize_encrypt_class(Of T)(ByVal inreg As T, ByVal key As String) As String
        Dim myserializer As XmlSerializer = New XmlSerializer(GetType(T))
        Dim mywriter As StringWriter = New StringWriter

        myserializer.Serialize(mywriter, inreg)

        mywriter.Close()

        Return EncryptString128Bit(mywriter.ToString(), key)

    End Function

    Public Function deserialize_decrypt_class(Of T)(ByVal instr As String, ByVal key As String) As T

        Dim myserializer As XmlSerializer = New XmlSerializer(GetType(T))
        ' Text that is not valid Base64 comes back unchanged from decryption and is then parsed as
        ' XML directly.
        Dim myreader As StringReader = New StringReader(DecryptString128Bit(instr, key))
        Dim outt As T

        outt = CType(myserializer.Deserialize(myreader), T)

        myreader.Close()

        Return outt
    End Function

End Class
