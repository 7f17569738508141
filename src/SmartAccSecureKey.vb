''' <summary>
''' The TripleDES key and IV with which the login password is encrypted before it goes to i-Center.
''' </summary>
Public NotInheritable Class SmartAccSecureKey

    Public Shared Function SmartTripleDesKey() As Byte()
        Return System.Text.Encoding.ASCII.GetBytes("SmartIMSSQLClientSocket!")
    End Function

    Public Shared Function SmartTripleDesIV() As Byte()
        Return System.Text.Encoding.ASCII.GetBytes("iCenter!")
    End Function

End Class
