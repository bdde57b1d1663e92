' Stand-in for the point-of-sale program's writer of Connection.dat and Register.dat, which is not
' here: it writes both files for a run or a test, each line encrypted as pc_Decryption reads it.
' Usage: DatFiles <folder> <server> <user> <password> <database> <security flag> <branch ID>
Imports System.IO
Imports System.Security.Cryptography
Imports System.Text

Public Module DatFiles

    Function Encrypt(ByVal text As String) As String
        Using des As New TripleDESCryptoServiceProvider
            des.Key = MD5.Create().ComputeHash(Encoding.UTF8.GetBytes("ImExStore"))
            des.Mode = CipherMode.ECB
            Dim bytes As Byte() = Encoding.UTF8.GetBytes(text)
            Return Convert.ToBase64String(des.CreateEncryptor().TransformFinalBlock(bytes, 0, bytes.Length))
        End Using
    End Function

    Sub Main(ByVal args As String())
        Dim lines As New List(Of String)
        For i As Integer = 1 To 5
            lines.Add(Encrypt(args(i)))
        Next
        File.WriteAllLines(Path.Combine(args(0), "Connection.dat"), lines)
        File.WriteAllLines(Path.Combine(args(0), "Register.dat"), {Encrypt(args(6))})
    End Sub

End Module
