' Stands in for the maker's SmartAccLibrary, which can't be had: Security.SmartAccSecurity, TripleDES
' encryption of a text to Base64 with the key and IV it is given.
Imports System.Security.Cryptography

Namespace Global.SmartAccLibrary.Security

    Public Class SmartAccSecurity

        Private ReadOnly FKey As Byte()
        Private ReadOnly FIV As Byte()

        Public Sub New(ByVal key As Byte(), ByVal iv As Byte())
            FKey = key
            FIV = iv
        End Sub

        ''' <summary>The UTF-8 bytes of text, TripleDES-encrypted (CBC, PKCS7), as Base64.</summary>
        Public Function Encrypt(ByVal text As String) As String
            Dim data As Byte() = System.Text.Encoding.UTF8.GetBytes(text)
            Using des As TripleDES = TripleDES.Create(), encryptor As ICryptoTransform = des.CreateEncryptor(FKey, FIV)
                Return Convert.ToBase64String(encryptor.TransformFinalBlock(data, 0, data.Length))
            End Using
        End Function

    End Class

End Namespace
