Imports System.IO
Imports System.Security.Cryptography
Imports System.Text

Public NotInheritable Class c_cryption3Des
    Private ReadOnly TripleDesProvider As TripleDES = TripleDES.Create

    Public Sub New(key As String)
        TripleDesProvider.Key = TruncateHash(key, TripleDesProvider.KeySize \ 8)
        TripleDesProvider.IV = TruncateHash("", TripleDesProvider.BlockSize \ 8)
    End Sub

    Private Shared Function TruncateHash(
        key As String,
        length As Integer) As Byte()

        ' Hash the key.
        Dim keyBytes() As Byte =
            SHA1.Create().ComputeHash(Encoding.Unicode.GetBytes(key))

        ' Truncate or pad the hash.
        ReDim Preserve keyBytes(length - 1)
        Return keyBytes
    End Function

    Public Function EncryptData(
        plaintext As String) As String

        Dim plaintextBytes() As Byte =
            Encoding.Unicode.GetBytes(plaintext)

        ' Create the stream.
        Using ms As New IO.MemoryStream
        ' Create the encoder to write to the stream.
        Using encryptor As ICryptoTransform = TripleDesProvider.CreateEncryptor()
        Using encStream As New CryptoStream(ms,
            encryptor,
            CryptoStreamMode.Write)

        ' Use the crypto stream to write the byte array to the stream.
        encStream.Write(plaintextBytes, 0, plaintextBytes.Length)
        encStream.FlushFinalBlock()

        ' Convert the encrypted stream to a printable string.
        Return Convert.ToBase64String(ms.ToArray)
        End Using
        End Using
        End Using
    End Function

    Public Function DecryptData(
        encryptedtext As String) As String

        ' Convert the encrypted text string to a byte array.
        Dim encryptedBytes() As Byte = Convert.FromBase64String(encryptedtext)

        ' Create the stream.
        Using ms As New IO.MemoryStream
        ' Create the decoder to write to the stream.
        Using decryptor As ICryptoTransform = TripleDesProvider.CreateDecryptor()
        Using decStream As New CryptoStream(ms,
            decryptor,
            CryptoStreamMode.Write)

        ' Use the crypto stream to write the byte array to the stream.
        decStream.Write(encryptedBytes, 0, encryptedBytes.Length)
        decStream.FlushFinalBlock()

        ' Convert the plaintext stream to a string.
        Return Encoding.Unicode.GetString(ms.ToArray)
        End Using
        End Using
        End Using
    End Function

End Class
