' Stand-in for System.Security.Cryptography.AesGcm of .NET Core 3 and later, which .NET Framework 4.8
' lacks: only the members that CalbeTra's C_PasswordEncryption calls. The cipher is BouncyCastle's GCM
' over AES. Compiled into CalbeTra.
Imports System.Security.Cryptography
Imports Org.BouncyCastle.Crypto
Imports Org.BouncyCastle.Crypto.Engines
Imports Org.BouncyCastle.Crypto.Modes
Imports Org.BouncyCastle.Crypto.Parameters

Public NotInheritable Class AesGcm
    Implements IDisposable

    Private ReadOnly _key As Byte()
    Private ReadOnly _tagSize As Integer

    ''' <summary>
    ''' Unlike .NET's AesGcm, which rejects a key that is not 16, 24 or 32 bytes long and a tag size
    ''' outside 12 to 16 bytes, this stub stores both unchecked, and its methods accept nonces that
    ''' are not 12 bytes.
    ''' </summary>
    Public Sub New(ByVal key As Byte(), ByVal tagSizeInBytes As Integer)
        _key = CType(key.Clone(), Byte())
        _tagSize = tagSizeInBytes
    End Sub

    Public Sub Encrypt(ByVal nonce As Byte(), ByVal plaintext As Byte(), ByVal ciphertext As Byte(), ByVal tag As Byte(), Optional ByVal associatedData As Byte() = Nothing)
        Dim output As Byte() = Run(True, nonce, plaintext, associatedData)
        Buffer.BlockCopy(output, 0, ciphertext, 0, plaintext.Length)
        Buffer.BlockCopy(output, plaintext.Length, tag, 0, _tagSize)
    End Sub

    Public Sub Decrypt(ByVal nonce As Byte(), ByVal ciphertext As Byte(), ByVal tag As Byte(), ByVal plaintext As Byte(), Optional ByVal associatedData As Byte() = Nothing)
        Dim input As Byte() = New Byte(ciphertext.Length + tag.Length - 1) {}
        Buffer.BlockCopy(ciphertext, 0, input, 0, ciphertext.Length)
        Buffer.BlockCopy(tag, 0, input, ciphertext.Length, tag.Length)
        Dim output As Byte()
        Try
            output = Run(False, nonce, input, associatedData)
        Catch ex As InvalidCipherTextException
            Throw New CryptographicException("The computed authentication tag did not match the input authentication tag.", ex)
        End Try
        Buffer.BlockCopy(output, 0, plaintext, 0, output.Length)
    End Sub

    Private Function Run(ByVal forEncryption As Boolean, ByVal nonce As Byte(), ByVal input As Byte(), ByVal associatedData As Byte()) As Byte()
        Dim cipher As New GcmBlockCipher(New AesEngine())
        cipher.Init(forEncryption, New AeadParameters(New KeyParameter(_key), _tagSize * 8, nonce, associatedData))
        Dim output As Byte() = New Byte(cipher.GetOutputSize(input.Length) - 1) {}
        Dim len As Integer = cipher.ProcessBytes(input, 0, input.Length, output, 0)
        cipher.DoFinal(output, len)
        Return output
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        Array.Clear(_key, 0, _key.Length)
    End Sub
End Class
