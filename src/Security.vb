Option Explicit On

Imports System.Security.Cryptography
Imports System.Text

''' <summary>
''' Reversible encryption of the credentials sent to the service: AES with a key and IV derived
''' from the key text, written out as Base64.
''' </summary>
Public Class Security

    Public Shared Function EncryptText(ByVal sText As String, ByVal sKey As String) As String
        Dim bText() As Byte = Encoding.UTF8.GetBytes(sText)
        Using oAes As Aes = CreateAes(sKey)
            Return Convert.ToBase64String(oAes.CreateEncryptor.TransformFinalBlock(bText, 0, bText.Length))
        End Using
    End Function

    Public Shared Function DecryptText(ByVal sText As String, ByVal sKey As String) As String
        Dim bText() As Byte = Convert.FromBase64String(sText)
        Using oAes As Aes = CreateAes(sKey)
            Return Encoding.UTF8.GetString(oAes.CreateDecryptor.TransformFinalBlock(bText, 0, bText.Length))
        End Using
    End Function

    ''' <summary>
    ''' Protects the remembered settings for the current user alone (DPAPI), written out as Base64.
    ''' </summary>
    Public Shared Function ProtectText(ByVal sText As String) As String
        Return Convert.ToBase64String(ProtectedData.Protect(Encoding.UTF8.GetBytes(sText), Nothing, DataProtectionScope.CurrentUser))
    End Function

    ''' <summary>
    ''' Text that another user or machine protected can't be read here: it comes back empty, to be
    ''' typed again.
    ''' </summary>
    Public Shared Function UnprotectText(ByVal sText As String) As String
        Try
            Return Encoding.UTF8.GetString(ProtectedData.Unprotect(Convert.FromBase64String(sText), Nothing, DataProtectionScope.CurrentUser))
        Catch ex As CryptographicException
            Return ""
        End Try
    End Function

    Private Shared Function CreateAes(ByVal sKey As String) As Aes
        Dim oDerive As New Rfc2898DeriveBytes(sKey, Encoding.UTF8.GetBytes("NorbeLia" & sKey), 1000)
        Dim oAes As Aes = Aes.Create()
        oAes.Key = oDerive.GetBytes(32)
        oAes.IV = oDerive.GetBytes(16)
        Return oAes
    End Function

End Class
