Module modProcess

    ' Connection.dat and Register.dat hold each line as Base64 text of its TripleDES encryption,
    ' under a key derived from this phrase.
    Private Const CRYPT_PHRASE As String = "ImExStore"

    ''' <summary>
    ''' A value as a T-SQL literal: text in quotes with its quotes doubled, a date as
    ''' 'yyyy-MM-dd HH:mm:ss', a number as it is. Nothing or DBNull gives Nothing, which the
    ''' callers turn into NULL.
    ''' </summary>
    Public Function pc_StrToSQL(ByVal pi_objValue As Object) As String
        If pi_objValue Is Nothing OrElse IsDBNull(pi_objValue) Then Return Nothing
        If TypeOf pi_objValue Is Date Then Return "'" & CDate(pi_objValue).ToString("yyyy-MM-dd HH:mm:ss") & "'"
        If TypeOf pi_objValue Is Boolean Then Return IIf(pi_objValue, "1", "0")
        If IsNumeric(pi_objValue) AndAlso Not TypeOf pi_objValue Is String Then
            Return Convert.ToString(pi_objValue, Globalization.CultureInfo.InvariantCulture)
        End If
        Return "'" & CStr(pi_objValue).Replace("'", "''") & "'"
    End Function

    ''' <summary>
    ''' One line of Connection.dat or Register.dat back to its text.
    ''' </summary>
    Public Function pc_Decryption(ByVal pi_strText As String) As String
        Using des As New Security.Cryptography.TripleDESCryptoServiceProvider
            des.Key = Security.Cryptography.MD5.Create().ComputeHash(Text.Encoding.UTF8.GetBytes(CRYPT_PHRASE))
            des.Mode = Security.Cryptography.CipherMode.ECB
            Dim bytes As Byte() = Convert.FromBase64String(pi_strText)
            Return Text.Encoding.UTF8.GetString(des.CreateDecryptor().TransformFinalBlock(bytes, 0, bytes.Length))
        End Using
    End Function

End Module
