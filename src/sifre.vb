Imports System.Security.Cryptography
Imports System.Text

''' <summary>
''' Encrypts the lines of a saved site (AppData\sf\&lt;site&gt;): site, user and password.
''' </summary>
Public Class sifre

    ''' <summary>
    ''' Encrypts text with key into one Base64 line.
    ''' </summary>
    Public Function sifrele(ByVal text As String, ByVal key As String) As String
        Dim bytes() As Byte = Encoding.UTF8.GetBytes(text)
        Return Convert.ToBase64String(Sifreleyici(key).CreateEncryptor().TransformFinalBlock(bytes, 0, bytes.Length))
    End Function

    ''' <summary>
    ''' Gives back the text that sifrele encrypted with the same key.
    ''' </summary>
    Public Function sifrecoz(ByVal text As String, ByVal key As String) As String
        Dim bytes() As Byte = Convert.FromBase64String(text)
        Return Encoding.UTF8.GetString(Sifreleyici(key).CreateDecryptor().TransformFinalBlock(bytes, 0, bytes.Length))
    End Function

    Private Function Sifreleyici(ByVal key As String) As TripleDESCryptoServiceProvider
        Dim des As New TripleDESCryptoServiceProvider
        des.Key = New MD5CryptoServiceProvider().ComputeHash(Encoding.UTF8.GetBytes(key))
        des.Mode = CipherMode.ECB
        Return des
    End Function

End Class
