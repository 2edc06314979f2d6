Imports System.Security.Cryptography
Imports System.Text

Namespace CodeModules
''' <summary>
''' Passwords, hashes and encryption.
''' </summary>
Public Module Romulan

    ''' <summary>
    ''' The Jet database password. The real one is hidden data that is not part of this source, so it
    ''' stays empty.
    ''' </summary>
    Public AccessPassword As String = ""

    Private Const SALT_SIZE As Integer = 8

    ''' <summary>
    ''' Loads the database passwords. They are not part of this source: AccessPassword stays empty.
    ''' </summary>
    Public Sub GetPasswords()
        AccessPassword = ""
    End Sub

    ''' <summary>
    ''' A salted SHA-256 hash of the text, as base64 of the salt followed by the hash.
    ''' </summary>
    Public Function GenerateHash(ByVal PlainText As String) As String
        Dim Salt(SALT_SIZE - 1) As Byte
        Using RNG As New RNGCryptoServiceProvider
            RNG.GetBytes(Salt)
        End Using
        Return Convert.ToBase64String(SaltedHash(PlainText, Salt))
    End Function

    Public Function CompareString2Hash(ByVal PlainText As String, ByVal Hash As String) As Boolean
        Dim Stored As Byte()
        Try
            Stored = Convert.FromBase64String(Hash)
        Catch ex As FormatException
            Return False
        End Try
        If Stored.Length <= SALT_SIZE Then Return False
        Dim Salt(SALT_SIZE - 1) As Byte
        Array.Copy(Stored, Salt, SALT_SIZE)
        Return Convert.ToBase64String(SaltedHash(PlainText, Salt)) = Hash
    End Function

    Private Function SaltedHash(ByVal PlainText As String, ByVal Salt As Byte()) As Byte()
        Dim Data As Byte() = Encoding.UTF8.GetBytes(PlainText)
        Dim Salted(Salt.Length + Data.Length - 1) As Byte
        Salt.CopyTo(Salted, 0)
        Data.CopyTo(Salted, Salt.Length)
        Dim Hash As Byte()
        Using SHA As New SHA256Managed
            Hash = SHA.ComputeHash(Salted)
        End Using
        Dim Result(Salt.Length + Hash.Length - 1) As Byte
        Salt.CopyTo(Result, 0)
        Hash.CopyTo(Result, Salt.Length)
        Return Result
    End Function

    ''' <summary>
    ''' TripleDES keyed from the MD5 of Key; base64 of a random IV followed by the cipher text.
    ''' </summary>
    Public Function EncryptTripleDES(ByVal PlainText As String, ByVal Key As String) As String
        Using TDES As TripleDES = CreateTripleDES(Key)
            TDES.GenerateIV()
            Dim Data As Byte() = Encoding.UTF8.GetBytes(PlainText)
            Dim Cipher As Byte() = TDES.CreateEncryptor().TransformFinalBlock(Data, 0, Data.Length)
            Dim Result(TDES.IV.Length + Cipher.Length - 1) As Byte
            TDES.IV.CopyTo(Result, 0)
            Cipher.CopyTo(Result, TDES.IV.Length)
            Return Convert.ToBase64String(Result)
        End Using
    End Function

    ''' <summary>
    ''' Nothing when the text cannot be decrypted with Key.
    ''' </summary>
    Public Function DecryptTripleDES(ByVal CipherText As String, ByVal Key As String) As String
        Try
            Dim Data As Byte() = Convert.FromBase64String(CipherText)
            Using TDES As TripleDES = CreateTripleDES(Key)
                Dim IV(7) As Byte
                Array.Copy(Data, IV, IV.Length)
                TDES.IV = IV
                Return Encoding.UTF8.GetString(TDES.CreateDecryptor().TransformFinalBlock(Data, IV.Length, Data.Length - IV.Length))
            End Using
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    Private Function CreateTripleDES(ByVal Key As String) As TripleDES
        Dim TDES As TripleDES = TripleDES.Create()
        Using MD5 As New MD5CryptoServiceProvider
            TDES.Key = MD5.ComputeHash(Encoding.UTF8.GetBytes(Key))
        End Using
        Return TDES
    End Function

End Module
End Namespace
