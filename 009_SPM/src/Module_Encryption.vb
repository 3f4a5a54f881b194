Imports System.Security.Cryptography
Imports System.Text

''' <summary>
''' Passwords are kept (UTILISATEUR.PASSWORD) and compared only in encrypted form: FRM_User and
''' FRM_PwdChange store EncryptData of the text typed, and the sign-in of the start sends EncryptData
''' of the password typed, which the server compares with the stored value.
''' </summary>
Module Module_Encryption

    ''' <summary>
    ''' The SHA-256 digest of the UTF-8 text, in upper-case hexadecimal: the same text always gives
    ''' the same value, and the text cannot be read back from it.
    ''' </summary>
    Public Function EncryptData(ByVal Texte As String) As String
        Using Hash As SHA256 = SHA256.Create()
            Dim Octets As Byte() = Hash.ComputeHash(Encoding.UTF8.GetBytes(If(Texte, "")))
            Dim Resultat As New StringBuilder(Octets.Length * 2)
            For Each Octet As Byte In Octets
                Resultat.Append(Octet.ToString("X2"))
            Next
            Return Resultat.ToString
        End Using
    End Function

End Module
