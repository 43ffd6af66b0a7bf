Imports System.Security.Cryptography
Imports System.Text

Public Class c_cryption
    Private Shared m_key As String
    Private Shared m_iv As String

    Private Shared key() As Byte
    Private Shared iv() As Byte

    'Prpcedure setvalue if key & Iv is callculated once only
    Private Shared Sub SetValue(ByVal pKey As String, ByVal pIv As String)
        ReDim key(31)
        ReDim iv(15)
        Dim index As Integer
        m_key = pKey
        m_iv = pIv
        ' can't set the key & iv if key & iv is change for every session of ecrypt / decrypt data
        For index = 0 To Math.Min(m_key.Length, key.Length) - 1
            key(index) = CByte(AscW(m_key.Chars(index)) And &HFF)
        Next
        For index = 0 To Math.Min(m_iv.Length, iv.Length) - 1
            iv(index) = CByte(AscW(m_iv.Chars(index)) And &HFF)
        Next
    End Sub

    Public Shared Function decrypt(ByVal pKey As String, ByVal pIv As String, ByVal s As String) As String

        SetValue(pKey, pIv)
        Dim bytes As List(Of Byte)
        Dim j As Integer
        Dim decryptStr As String
        Try

            bytes = New List(Of Byte)

            Dim m_byteText() As Byte
            For j = 0 To s.Length - 1 Step 2
                Dim a As Integer = Convert.ToInt32(s.Substring(j, 2), 16)
                bytes.Add(CByte(a))
            Next

            m_byteText = bytes.ToArray
            Dim ascEnc As New UTF8Encoding()
            decryptStr = ascEnc.GetString(m_byteText)

        Catch ex As Exception
            decryptStr = "---"
        End Try

        Return decryptStr

    End Function

    Public Shared Function encryptPassword(ByVal pStrUser As String, ByVal pStrPasswd As String) As String
        Return encryptPassword(pStrUser, pStrPasswd, 20)
    End Function
    'Used to encrypt password, string just in case need to mix up the password with original User.
    Public Shared Function encryptPassword(ByVal pStrUser As String, ByVal pStrPasswd As String, ByVal pMaxLengthPasswd As Integer) As String

        Dim lngI, lngJ, lngK As Long
        Dim aryBuf(pMaxLengthPasswd) As Long

        For lngI = 1 To Len(pStrPasswd)
            ' Characters past the buffer are folded back onto it, so none is dropped.
            lngK = (lngI - 1) Mod pMaxLengthPasswd + 1
            aryBuf(lngK) += Asc(Mid(pStrPasswd, lngI, 1))
            If lngI <= Len(pStrUser) Then
                aryBuf(lngK) += Asc(Mid(pStrUser, lngI, 1))
            End If
        Next lngI

        For lngJ = 1 To pMaxLengthPasswd
            For lngI = 1 To pMaxLengthPasswd
                lngK = (lngI + lngJ) Mod (pMaxLengthPasswd - 1) + 1
                aryBuf(lngI) = (aryBuf(lngI) + aryBuf(lngK)) Mod 1000
            Next lngI
        Next lngJ

        encryptPassword = ""
        For lngI = 1 To pMaxLengthPasswd
            encryptPassword = encryptPassword & num2CChar(aryBuf(lngI))
        Next lngI

    End Function

    Public Shared Function encrypt(ByVal pKey As String, ByVal pIv As String, ByVal s As String) As String

        SetValue(pKey, pIv)
        Dim encryptStr As String
        Dim ascEnc As New UTF8Encoding()
        Dim byteText As Byte() = ascEnc.GetBytes(s)
        encryptStr = BitConverter.ToString(byteText).Replace("-", "")
        Return encryptStr

    End Function

    Private Shared Function num2CChar(ByVal n As Long) As String
        'all code between numbers in ASCI is free
        num2CChar = ""
        n = n Mod 62

        Select Case n
            Case 0 To 9
                num2CChar = Chr(48 + n)
            Case 10 To 35
                num2CChar = Chr(65 + n - 10)
            Case 36 To 61
                num2CChar = Chr(97 + n - 36)
            Case Else
                MsgBox("Debug: Error in function Num2CChar", 16)
        End Select

    End Function

    Public Shared Function EncodeMD5(ByVal originalPassword As String) As String

        Return BitConverter.ToString(System.Security.Cryptography.MD5.Create().ComputeHash(System.Text.Encoding.Default.GetBytes(originalPassword)))

    End Function
    'Purpose:  Encode strings using MD5
    'Inputs:   pCleantext (the text to be encoded)
    'Output:    MD5 hash as hex string
    Public Shared Function EncodeMD5CyneRix(ByVal pCleanString As String) As String

        'Unicode encoding is used so that international characters can be accepted.  
        'This is absolutely essential for web applications.
        Dim objEncoder As New UnicodeEncoding()
        'Get the bytes from the string
        Dim bytSource As Byte() = objEncoder.GetBytes(pCleanString)

        'Setup the encoder
        Dim objMD5 As HashAlgorithm = CryptoConfig.CreateFromName("MD5")

        EncodeMD5CyneRix = BitConverter.ToString(objMD5.ComputeHash(bytSource))

    End Function

End Class
