Imports System.Security.Cryptography
Imports System.Text

Namespace DrawMarker
''' <summary>
''' 字串加解密 (TripleDES，結果為 Base64)。金鑰與 IV 取自 SHA1 雜湊。
''' </summary>
Public NotInheritable Class Simple3Des
    Private TripleDes As New TripleDESCryptoServiceProvider

    ''' <summary>
    ''' SHA1 gives 20 bytes. ReDim Preserve cuts the array to length, or pads it with zero bytes
    ''' when length is larger. For a 24-byte key, the last 4 bytes are zero.
    ''' </summary>
    Private Function TruncateHash(ByVal key As String, ByVal length As Integer) As Byte()
        Dim hash() As Byte = New SHA1CryptoServiceProvider().ComputeHash(Encoding.Unicode.GetBytes(key))
        ReDim Preserve hash(length - 1)
        Return hash
    End Function

    Public Sub New(ByVal key As String)
        TripleDes.Key = TruncateHash(key, TripleDes.KeySize \ 8)
        ' The IV comes from a constant input, so it does not depend on the key.
        TripleDes.IV = TruncateHash("", TripleDes.BlockSize \ 8)
    End Sub

    Public Function EncryptData(ByVal plaintext As String) As String
        ' The text is encoded as UTF-16, two bytes per character. DecryptData must decode with the
        ' same encoding.
        Dim b() As Byte = Encoding.Unicode.GetBytes(plaintext)
        Return Convert.ToBase64String(TripleDes.CreateEncryptor().TransformFinalBlock(b, 0, b.Length))
    End Function

    Public Function DecryptData(ByVal encryptedtext As String) As String
        ' Malformed Base64 or a wrong key makes this method throw. TestDecoding catches that.
        Dim b() As Byte = Convert.FromBase64String(encryptedtext)
        Return Encoding.Unicode.GetString(TripleDes.CreateDecryptor().TransformFinalBlock(b, 0, b.Length))
    End Function
End Class
End Namespace
