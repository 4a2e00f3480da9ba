Imports sydevik.bCrypto

''' <summary>
''' Keeps the registration FRegister accepted in a file in the current folder. A key is valid
''' when it is the hash signature of the registered name.
''' </summary>
Public Class RegistrationMng
    Protected Const REGISTRATION_FILE As String = "registration.txt"

    ''' <summary>
    ''' "" for a registered copy, otherwise a text saying it is not registered.
    ''' </summary>
    Public Function isRegistered() As String
        If File.Exists(REGISTRATION_FILE) Then
            Dim lines As String() = File.ReadAllLines(REGISTRATION_FILE)
            If lines.Length = 2 AndAlso isValid(lines(0), lines(1)) Then
                Return ""
            End If
        End If
        Return "This copy is not registered"
    End Function

    Public Function register(ByVal name As String, ByVal key As String) As Boolean
        If Not isValid(name, key) Then
            Return False
        End If
        File.WriteAllLines(REGISTRATION_FILE, New String() {name, key})
        Return True
    End Function

    Protected Function isValid(ByVal name As String, ByVal key As String) As Boolean
        Return name <> "" AndAlso key = Encryptor.hashSignature(name)
    End Function
End Class
