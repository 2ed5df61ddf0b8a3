' Computes the MD5 digest of a string's ASCII bytes and returns it as 32 lowercase hexadecimal
' characters.
Imports System.Text
Imports System.Security.Cryptography

Public Class MD5
    Private Shared BytInPtr() As Byte
    Private Shared BytMD5Ptr() As Byte
    Private Shared md5Provider As MD5CryptoServiceProvider
    Private Shared strHash As String
    Private Shared enc As Encoding = Encoding.ASCII

    Sub New()

    End Sub

    Shared Function GetHast(ByVal strIn As String) As String
        md5Provider = New MD5CryptoServiceProvider
        BytInPtr = enc.GetBytes(strIn)
        BytMD5Ptr = md5Provider.ComputeHash(BytInPtr)
        strHash = BitConverter.ToString(BytMD5Ptr)
        ' BitConverter gives dash-separated uppercase pairs, so removing the dashes and
        ' lowercasing yields plain hex.
        strHash = strHash.Replace("-", "").ToLower()
        md5Provider.Clear()
        Return strHash
    End Function
End Class
