Imports System.Windows.Forms
Imports System.Drawing.Design
Imports System.Drawing.Text
Imports System.Security.Cryptography
Imports System.Text

''' <summary>
''' Encrypts values kept in the registry: TripleDES under the MD5 hash of the key, as Base64 text.
''' Reverse undoes Transform under the same key.
''' </summary>
Public NotInheritable Class ReservedPlaceholder

    Public Shared Function Transform(ByVal value As String, ByVal key As String) As String
        Dim data As Byte() = Encoding.UTF8.GetBytes(value)
        Using des As TripleDES = CreateCipher(key)
            Return Convert.ToBase64String(des.CreateEncryptor().TransformFinalBlock(data, 0, data.Length))
        End Using
    End Function

    Public Shared Function Reverse(ByVal value As String, ByVal key As String) As String
        Dim data As Byte() = Convert.FromBase64String(value)
        Using des As TripleDES = CreateCipher(key)
            Return Encoding.UTF8.GetString(des.CreateDecryptor().TransformFinalBlock(data, 0, data.Length))
        End Using
    End Function

    Private Shared Function CreateCipher(ByVal key As String) As TripleDES
        Dim des As New TripleDESCryptoServiceProvider
        Using md5 As New MD5CryptoServiceProvider
            des.Key = md5.ComputeHash(Encoding.UTF8.GetBytes(key))
        End Using
        des.Mode = CipherMode.ECB
        des.Padding = PaddingMode.PKCS7
        Return des
    End Function
End Class
