Imports System.Security.Cryptography
Imports System.Text

''' <summary>
''' Passwort-Verschlüsselung für Master Password Feature.
''' 
''' Bietet:
''' - DPAPI für Master Password Verschlüsselung (Windows-benutzergebunden)
''' - AES-256-GCM für Passwort-Verschlüsselung (moderne AEAD-Cipher)
''' - Vollständig rückwärtskompatibel zu bestehenden Passwörtern
''' </summary>
''' <remarks>
''' Bibliotheks-konform: Kein UI-Code, keine Messagebox.
''' 
''' Verwendung:
'''   ' Master Password verschlüsseln (DPAPI)
'''   Dim encrypted As String = C_PasswordEncryption.EncryptMasterPassword("MyMasterPassword")
''' 
'''   ' Master Password entschlüsseln (DPAPI)
'''   Dim decrypted As String = C_PasswordEncryption.DecryptMasterPassword(encrypted)
''' 
'''   ' Passwort mit Master Password verschlüsseln (AES-GCM)
'''   Dim protected As String = C_PasswordEncryption.EncryptPassword("SstpPassword", masterPassword)
''' 
'''   ' Passwort mit Master Password entschlüsseln (AES-GCM)
'''   Dim password As String = C_PasswordEncryption.DecryptPassword(protected, masterPassword)
''' </remarks>
Public Class C_PasswordEncryption

    ' ============================================================================
    ' KONSTANTEN
    ' ============================================================================

    '''<summary>Verifizierungskonstante für Master Password-Prüfung</summary>
    Private Const VERIFICATION_CONSTANT As String = "VERIFICATION_OK"

    '''<summary>Entropy-Größe für DPAPI (256 Bits)</summary>
    Private Const DPAPI_ENTROPY_SIZE As Integer = 32

    '''<summary>Tag-Größe für AES-GCM (128 Bits)</summary>
    Private Const AES_GCM_TAG_SIZE As Integer = 16

    '''<summary>Nonce-Größe für AES-GCM (96 Bits)</summary>
    Private Const AES_GCM_NONCE_SIZE As Integer = 12

    '''<summary>Salz-Größe für die Schlüsselableitung (128 Bits)</summary>
    Private Const KDF_SALT_SIZE As Integer = 16

    '''<summary>PBKDF2-Iterationen für die Schlüsselableitung</summary>
    Private Const KDF_ITERATIONS As Integer = 100000

    '''<summary>Kennung für Werte mit Salz (PBKDF2); Werte ohne Kennung sind mit SHA256 ohne Salz verschlüsselt</summary>
    Private Const SALTED_FORMAT As String = "S:"

    '''<summary>Kennung für DPAPI-verschlüsselte simple Passwörter</summary>
    Public Const EncryptionCode_DPAPI As String = "ENC2"

    ' ============================================================================
    ' DPAPI-VERSCHLÜSSELUNG (Master Password)
    ' ============================================================================

    ''' <summary>
    ''' Verschlüsselt das Master Password mit DPAPI (DataProtectionScope.CurrentUser).
    ''' 
    ''' Die Verschlüsselung ist benutzergebunden: Nur der Windows-Benutzer, der
    ''' verschlüsselt hat, kann entschlüsseln.
    ''' 
    ''' Format: Base64(entropy(32) + encrypted_data)
    ''' </summary>
    ''' <param name="pMasterPassword">Das zu verschlüsselnde Master Password (Klartext)</param>
    ''' <returns>Base64-encodierter verschlüsselter String (entropy + encrypted data)</returns>
    ''' <exception cref="System.ArgumentNullException">Wenn pMasterPassword leer ist</exception>
    ''' <exception cref="System.Security.Cryptography.CryptographicException">Bei DPAPI-Fehlern</exception>
    ''' <example>
    ''' ' Master Password verschlüsseln
    ''' Dim encrypted As String = C_PasswordEncryption.EncryptMasterPassword("MyMasterPassword")
    ''' ' Speichern: f.MasterPasswordEncrypted = encrypted
    ''' 
    ''' ' Master Password entschlüsseln
    ''' Dim decrypted As String = C_PasswordEncryption.DecryptMasterPassword(encrypted)
    ''' </example>
    Public Shared Function EncryptMasterPassword(pMasterPassword As String) As String

        If String.IsNullOrEmpty(pMasterPassword) Then
            Throw New ArgumentNullException(NameOf(pMasterPassword), "Master Password cannot be empty.")
        End If

        ' Entropy generieren (256 Bits, cryptographically secure)
        Dim entropy As Byte() = New Byte(DPAPI_ENTROPY_SIZE - 1) {}
        Using rng As RandomNumberGenerator = RandomNumberGenerator.Create()
            rng.GetBytes(entropy)
        End Using

        ' Klartext in Bytes konvertieren
        Dim plaintext As Byte() = Encoding.UTF8.GetBytes(pMasterPassword)

        ' DPAPI Protect mit Entropy
        Dim encryptedBytes As Byte() = ProtectedData.Protect(
            plaintext,
            entropy,
            DataProtectionScope.CurrentUser
        )

        ' Format: [Entropy(32)][EncryptedData(N)]
        Dim combined As Byte() = New Byte(entropy.Length + encryptedBytes.Length - 1) {}
        Buffer.BlockCopy(entropy, 0, combined, 0, entropy.Length)
        Buffer.BlockCopy(encryptedBytes, 0, combined, entropy.Length, encryptedBytes.Length)

        Return Convert.ToBase64String(combined)

    End Function

    ''' <summary>
    ''' Entschlüsselt das Master Password mit DPAPI.
    ''' 
    ''' Die Entschlüsselung schlägt fehl, wenn der falsche Windows-Benutzer
    ''' tries to decrypt (DPAPI ist benutzergebunden).
    ''' </summary>
    ''' <param name="pEncryptedBlob">Base64-encodierter verschlüsselter String (entropy + encrypted data)</param>
    ''' <returns>Entschlüsseltes Master Password (Klartext)</returns>
    ''' <exception cref="System.ArgumentNullException">Wenn pEncryptedBlob leer ist</exception>
    ''' <exception cref="System.Security.Cryptography.CryptographicException">
    ''' Wenn:
    ''' - Falscher Windows-Benutzer (DPAPI user-bound)
    ''' - Entropy wurde manipuliert
    ''' - Format-Fehler
    ''' </exception>
    ''' <example>
    ''' ' Master Password entschlüsseln
    ''' Dim decrypted As String = C_PasswordEncryption.DecryptMasterPassword(encrypted)
    ''' </example>
    Public Shared Function DecryptMasterPassword(pEncryptedBlob As String) As String

        If String.IsNullOrEmpty(pEncryptedBlob) Then
            Throw New ArgumentNullException(NameOf(pEncryptedBlob), "Encrypted blob cannot be empty.")
        End If

        Dim combined As Byte() = Convert.FromBase64String(pEncryptedBlob)

        ' Entropy extrahieren (erste 32 Bytes)
        Dim entropy As Byte() = New Byte(DPAPI_ENTROPY_SIZE - 1) {}
        Buffer.BlockCopy(combined, 0, entropy, 0, DPAPI_ENTROPY_SIZE)

        ' Verschlüsselte Daten extrahieren (Rest)
        Dim encryptedBytes As Byte() = New Byte(combined.Length - DPAPI_ENTROPY_SIZE - 1) {}
        Buffer.BlockCopy(combined, DPAPI_ENTROPY_SIZE, encryptedBytes, 0, encryptedBytes.Length)

        ' DPAPI Unprotect mit Entropy
        Dim plaintext As Byte() = ProtectedData.Unprotect(
            encryptedBytes,
            entropy,
            DataProtectionScope.CurrentUser
        )

        Return Encoding.UTF8.GetString(plaintext)

    End Function


    ''' <summary>
    ''' Rückwärtskompatible Zentrale Entschlüsselung.
    ''' </summary>
    ''' <param name="pEncryptedText">Der gespeicherte String (ggf. mit "ENC2:").</param>
    ''' <param name="pDPAPIEnabled">Ob DPAPI/Master-Passwort aktiv ist.</param>
    ''' <param name="pMasterPassword">Master-Passwort (Klartext).</param>
    ''' <param name="pLegacyKey">Alter statischer Key (Optional, Default: "Midetor")</param>
    ''' <param name="pLegacyIv">Alter statischer IV (Optional, Default: "Midetor_vector")</param>
    Public Shared Function getPasswordDecrypt(pEncryptedText As String,
                                              pDPAPIEnabled As Boolean,
                                              pMasterPassword As String,
                                              Optional pLegacyKey As String = "Midetor",
                                              Optional pLegacyIv As String = "Midetor_vector") As String

        ' 1. Fall: Moderne Verschlüsselung (Prefix erkannt)
        If pEncryptedText.StartsWith("ENC2:") Then
            Return DecryptPassword(pEncryptedText.Substring(5), pMasterPassword)

        ' 2. Fall: Kein Master Password aktiv -> Legacy versuchen
        ElseIf Not pDPAPIEnabled Then
            Dim res = DecryptSimple(pEncryptedText, pLegacyKey, pLegacyIv)

            ' Wenn Legacy fehlschlägt (Rückgabe "---"), war der String 
            ' vielleicht gar nicht verschlüsselt (Plaintext alter Config).
            If res = "---" Then Return pEncryptedText
            Return res
        End If

        ' 3. Fall: DPAPI aktiv, aber Text hat KEIN Prefix (Plaintext alternative)
        Return pEncryptedText

    End Function

    ''' <summary>
    ''' Zentrale Verschlüsselung.
    ''' </summary>
    ''' <param name="pPlainText">Klartext-Passwort.</param>
    ''' <param name="pDPAPIEnabled">Ob DPAPI/Master-Passwort aktiv ist.</param>
    ''' <param name="pMasterPassword">Master-Passwort.</param>
    ''' <param name="pLegacyKey">Alter statischer Key (Optional, Default: "Midetor")</param>
    ''' <param name="pLegacyIv">Alter statischer IV (Optional, Default: "Midetor_vector")</param>
    Public Shared Function setPasswordEncrypt(pPlainText As String,
                                              pDPAPIEnabled As Boolean,
                                              pMasterPassword As String,
                                              Optional pLegacyKey As String = "Midetor",
                                              Optional pLegacyIv As String = "Midetor_vector") As String

        If pDPAPIEnabled Then
            ' Moderne Verschlüsselung mit Prefix
            Return "ENC2:" & EncryptPassword(pPlainText, pMasterPassword)
        Else
            ' Legacy Verschlüsselung (kompatibel zu alter Config)
            Return EncryptSimple(pPlainText, pLegacyKey, pLegacyIv)
        End If
    End Function

    ' ============================================================================
    ' AES-256-GCM-VERSCHLÜSSELUNG (Passwörter)
    ' ============================================================================

    ''' <summary>
    ''' Verschlüsselt ein Passwort mit dem Master Password (AES-256-GCM).
    ''' 
    ''' Sicherheitsfeatures:
    ''' - PBKDF2-SHA256 Key Derivation mit zufälligem Salz (Master Password → AES-256 Key)
    ''' - Random 96-bit Nonce pro Verschlüsselung
    ''' - AES-GCM authenticated encryption (AEAD)
    ''' 
    ''' Format: "S:" + Base64(salt(16) + nonce(12) + tag(16) + ciphertext)
    ''' </summary>
    ''' <param name="pPlainText">Das zu verschlüsselnde Passwort (Klartext)</param>
    ''' <param name="pMasterPassword">Das Master Password zur Key Derivation</param>
    ''' <returns>"S:" + Base64-encodierter verschlüsselter String (salt + nonce + tag + ciphertext)</returns>
    ''' <exception cref="System.ArgumentNullException">Wenn pPlainText oder pMasterPassword leer sind</exception>
    ''' <exception cref="System.Security.Cryptography.CryptographicException">Bei Kryptographie-Fehlern</exception>
    ''' <remarks>
    ''' AES-GCM ist ein authenticated encryption Modus (AEAD), d.h. Integrität und Vertraulichkeit werden gewährleistet.
    ''' </remarks>
    ''' <example>
    ''' ' Passwort mit Master Password verschlüsseln
    ''' Dim encrypted As String = C_PasswordEncryption.EncryptPassword("MySstpPassword", masterPassword)
    ''' ' Speichern: s.PasswordSstpProtected = encrypted
    ''' </example>
    Public Shared Function EncryptPassword(pPlainText As String, pMasterPassword As String) As String

        If String.IsNullOrEmpty(pPlainText) Then
            Throw New ArgumentNullException(NameOf(pPlainText), "Password cannot be empty.")
        End If

        If String.IsNullOrEmpty(pMasterPassword) Then
            Throw New ArgumentNullException(NameOf(pMasterPassword), "Master Password cannot be empty.")
        End If

        ' Zufälliges Salz und zufällige Nonce erzeugen (12 Bytes für GCM, cryptographically secure)
        Dim salt As Byte() = New Byte(KDF_SALT_SIZE - 1) {}
        Dim nonce As Byte() = New Byte(AES_GCM_NONCE_SIZE - 1) {}
        Using rng As RandomNumberGenerator = RandomNumberGenerator.Create()
            rng.GetBytes(salt)
            rng.GetBytes(nonce)
        End Using

        ' Abgeleiteten Schlüssel ableiten (Master Password + Salz → AES-256 Key via PBKDF2)
        Dim keyBytes As Byte() = DeriveKey(pMasterPassword, salt)

        ' Klartext in Bytes konvertieren
        Dim plaintext As Byte() = Encoding.UTF8.GetBytes(pPlainText)
        Dim ciphertext As Byte() = New Byte(plaintext.Length - 1) {}
        Dim tag As Byte() = New Byte(AES_GCM_TAG_SIZE - 1) {}

        ' AES-GCM Verschlüsselung mit Nonce und Tag
        Using aesCipher As New AesGcm(keyBytes, AES_GCM_TAG_SIZE)
            aesCipher.Encrypt(
                nonce,                 ' Nonce (12 Bytes, random per encryption)
                plaintext,             ' Klartext
                ciphertext,            ' Chiffretext (gleiche Länge wie Klartext)
                tag,                   ' Authentizitäts-Tag (16 Bytes)
                Nothing                ' Associated data (optional, kann genutzt werden)
            )
        End Using

        ' Format: [Salt(16)][Nonce(12)][Tag(16)][Ciphertext(N)]
        Dim combined As Byte() = New Byte(salt.Length + nonce.Length + tag.Length + ciphertext.Length - 1) {}
        Buffer.BlockCopy(salt, 0, combined, 0, salt.Length)
        Buffer.BlockCopy(nonce, 0, combined, salt.Length, nonce.Length)
        Buffer.BlockCopy(tag, 0, combined, salt.Length + nonce.Length, tag.Length)
        Buffer.BlockCopy(ciphertext, 0, combined, salt.Length + nonce.Length + tag.Length, ciphertext.Length)

        Return SALTED_FORMAT & Convert.ToBase64String(combined)

    End Function

    ''' <summary>
    ''' Entschlüsselt ein Passwort mit dem Master Password (AES-256-GCM).
    ''' 
    ''' Bei falscher Master Password schlägt die Tag-Verifizierung fehl
    ''' (Authentifizierung schlägt fehl = falscher Key).
    ''' </summary>
    ''' <param name="pEncryptedText">"S:" + Base64(salt + nonce + tag + ciphertext), oder Base64(nonce + tag + ciphertext) ohne Salz</param>
    ''' <param name="pMasterPassword">Das Master Password zur Key Derivation</param>
    ''' <returns>Entschlüsseltes Passwort (Klartext)</returns>
    ''' <exception cref="System.ArgumentNullException">Wenn pEncryptedText oder pMasterPassword leer sind</exception>
    ''' <exception cref="System.Security.Cryptography.CryptographicException">
    ''' Wenn die Entschlüsselung fehlschlägt (falsche Master Password oder manipulierte Daten)
    ''' </exception>
    ''' <remarks>
    ''' AES-GCM gewährleistet Integrität und Vertraulichkeit durch authenticated encryption
    ''' </remarks>
    ''' <example>
    ''' ' Passwort mit Master Password entschlüsseln
    ''' Dim password As String = C_PasswordEncryption.DecryptPassword(s.PasswordSstpProtected, masterPassword)
    ''' </example>
    Public Shared Function DecryptPassword(pEncryptedText As String, pMasterPassword As String) As String

        If String.IsNullOrEmpty(pEncryptedText) Then
            Throw New ArgumentNullException(NameOf(pEncryptedText), "Encrypted text cannot be empty.")
        End If

        If String.IsNullOrEmpty(pMasterPassword) Then
            Throw New ArgumentNullException(NameOf(pMasterPassword), "Master Password cannot be empty.")
        End If

        ' Mit Kennung "S:" steht das Salz vor der Nonce; ohne Kennung ist der Key ein SHA256 ohne Salz
        Dim salt As Byte() = Nothing
        Dim combined As Byte()
        If pEncryptedText.StartsWith(SALTED_FORMAT) Then
            combined = Convert.FromBase64String(pEncryptedText.Substring(SALTED_FORMAT.Length))
            salt = combined.Take(KDF_SALT_SIZE).ToArray()
            combined = combined.Skip(KDF_SALT_SIZE).ToArray()
        Else
            combined = Convert.FromBase64String(pEncryptedText)
        End If

        ' Abgeleiteten Schlüssel ableiten (Master Password → AES-256 Key)
        Dim keyBytes As Byte() = DeriveKey(pMasterPassword, salt)

        ' Komponenten aus dem kombinierten Array extrahieren
        Dim nonce As Byte() = New Byte(AES_GCM_NONCE_SIZE - 1) {}
        Dim tag As Byte() = New Byte(AES_GCM_TAG_SIZE - 1) {}
        Dim ciphertext As Byte() = New Byte(combined.Length - AES_GCM_NONCE_SIZE - AES_GCM_TAG_SIZE - 1) {}

        ' [Nonce(12)][Tag(16)][Ciphertext(N)] extrahieren
        Buffer.BlockCopy(combined, 0, nonce, 0, AES_GCM_NONCE_SIZE)
        Buffer.BlockCopy(combined, AES_GCM_NONCE_SIZE, tag, 0, AES_GCM_TAG_SIZE)
        Buffer.BlockCopy(combined, AES_GCM_NONCE_SIZE + AES_GCM_TAG_SIZE, ciphertext, 0, ciphertext.Length)

        Dim plaintext As Byte() = New Byte(ciphertext.Length - 1) {}

        ' AES-GCM Entschlüsselung mit Tag-Verifizierung
        Using aesCipher As New AesGcm(keyBytes, AES_GCM_TAG_SIZE)
            aesCipher.Decrypt(
                nonce,                 ' Nonce (12 Bytes)
                ciphertext,            ' Chiffretext
                tag,                   ' Authentizitäts-Tag zur Verifizierung
                plaintext,             ' Entschlüsselter Klartext
                Nothing                ' Associated data (optional)
            )
        End Using

        Return Encoding.UTF8.GetString(plaintext)

    End Function

    ' ============================================================================
    ' VERIFICATION TOKEN
    ' ============================================================================

    ''' <summary>
    ''' Erstellt einen verschlüsselten Verifizierungstoken für das Master Password.
    ''' 
    ''' Der Token wird verwendet, um zu prüfen, ob das eingegebene Master Password korrekt ist,
    ''' ohne das eigentliche Master Password im Klartext speichern zu müssen.
    ''' </summary>
    ''' <param name="pMasterPassword">Das Master Password</param>
    ''' <returns>Verschlüsselter Verifizierungstoken ("S:" + salt + nonce + tag + ciphertext, Base64-encodiert)</returns>
    ''' <exception cref="System.ArgumentNullException">Wenn pMasterPassword leer ist</exception>
    ''' <example>
    ''' ' Verifizierungstoken erstellen
    ''' Dim token As String = C_PasswordEncryption.CreateVerificationToken("MyMasterPassword")
    ''' ' Speichern: f.MasterPasswordVerification = token
    ''' </example>
    Public Shared Function CreateVerificationToken(pMasterPassword As String) As String
        Return EncryptPassword(VERIFICATION_CONSTANT, pMasterPassword)
    End Function

    ''' <summary>
    ''' Verifiziert, ob das eingegebene Master Password korrekt ist.
    ''' 
    ''' Verwendet den Verifizierungstoken, um zu prüfen, ob das Master Password
    ''' zum Verifizierungstoken passt. Bei falschem Master Password schlägt die
    ''' AES-GCM Authentifizierung fehl.
    ''' </summary>
    ''' <param name="pMasterPassword">Das zu prüfende Master Password</param>
    ''' <param name="pVerificationToken">Der Verifizierungstoken (erstellt mit CreateVerificationToken)</param>
    ''' <returns>True wenn Master Password korrekt ist, sonst False</returns>
    ''' <example>
    ''' ' Master Password verifizieren
    ''' If C_PasswordEncryption.VerifyMasterPassword(userEnteredPassword, f.MasterPasswordVerification) Then
    '''     ' Master Password ist korrekt
    ''' End If
    ''' </example>
    Public Shared Function VerifyMasterPassword(pMasterPassword As String, pVerificationToken As String) As Boolean

        Try
            Dim decrypted As String = DecryptPassword(pVerificationToken, pMasterPassword)
            Return decrypted = VERIFICATION_CONSTANT
        Catch ex As System.Security.Cryptography.CryptographicException
            ' Falsches Master Password führt zu Authentication Failure (Tag-Verifizierung schlägt fehl)
            Return False
        Catch ex As Exception
            ' Unerwarteter Fehler bei Verifizierung
            Return False
        End Try

    End Function

    ' ============================================================================
    ' RÜCKWÄRTSKOMPATIBILITÄT
    ' ============================================================================

    ''' <summary>
    ''' Entschlüsselt ein bestehendes verschlüsseltes Passwort (alter Algorithmus).
    ''' 
    ''' Diese Funktion nutzt den alten statischen Key und IV aus c_cryption
    ''' für Rückwärtskompatibilität zu gespeicherten Passwörtern.
    ''' </summary>
    ''' <param name="pEncryptedText">Der gespeicherte verschlüsselte Text</param>
    ''' <param name="pKey">Der alte statische Key (optional, Default: "Midetor")</param>
    ''' <param name="pIv">Der alte statische IV (optional, Default: "Midetor_vector")</param>
    ''' <returns>Entschlüsseltes Passwort</returns>
    ''' <example>
    ''' ' Altes Passwort entschlüsseln (ohne Master Password)
    ''' Dim oldPassword As String = C_PasswordEncryption.DecryptSimple(s.PasswordSstpEncrypted)
    ''' </example>
    Public Shared Function DecryptSimple(pEncryptedText As String,
                                         Optional pKey As String = "Midetor",
                                         Optional pIv As String = "Midetor_vector") As String

        Return c_cryption.decrypt(pKey, pIv, pEncryptedText)

    End Function

    ''' <summary>
    ''' Verschlüsselt ein Passwort mit dem alten Algorithmus (ohne Master Password).
    ''' 
    ''' Diese Funktion nutzt den alten statischen Key und IV aus c_cryption
    ''' für Rückwärtskompatibilität.
    ''' </summary>
    ''' <param name="pPlainTextPassword">Das zu verschlüsselnde Passwort (Klartext)</param>
    ''' <param name="pKey">Der statische Key (optional, Default: "Midetor")</param>
    ''' <param name="pIv">Der statische IV (optional, Default: "Midetor_vector")</param>
    ''' <returns>Verschlüsseltes Passwort</returns>
    ''' <example>
    ''' ' Passwort ohne Master Password verschlüsseln (alter Weg)
    ''' Dim encrypted As String = C_PasswordEncryption.EncryptSimple("MyPassword")
    ''' ' Speichern: s.PasswordSstpEncrypted = encrypted
    ''' </example>
    Public Shared Function EncryptSimple(pPlainTextPassword As String,
                                         Optional pKey As String = "Midetor",
                                         Optional pIv As String = "Midetor_vector") As String

        Return c_cryption.encrypt(pKey, pIv, pPlainTextPassword)

    End Function

    ' ============================================================================
    ' MIGRATION
    ' ============================================================================

    ''' <summary>
    ''' Migriert ein altes verschlüsseltes Passwort zum neuen AES-GCM Algorithmus.
    ''' 
    ''' Prozess:
    ''' 1. Altes Passwort entschlüsseln (DecryptSimple)
    ''' 2. Neu verschlüsseln mit Master Password (EncryptPassword)
    ''' </summary>
    ''' <param name="pEncryptedText">Der gespeicherte verschlüsselte Text</param>
    ''' <param name="pMasterPassword">Das Master Password</param>
    ''' <param name="pIsPlainText">True wenn pEncryptedText bereits Klartext ist (Migration von ungeschützt)</param>
    ''' <param name="pLegacyKey">Der alte statische Key (optional, wird ignoriert wenn pIsPlainText = True)</param>
    ''' <param name="pLegacyIv">Der alte statische IV (optional, wird ignoriert wenn pIsPlainText = True)</param>
    ''' <returns>Neu-verschlüsseltes Passwort</returns>
    ''' <example>
    ''' ' Altes verschlüsseltes Passwort migrieren
    ''' Dim newEncrypted As String = C_PasswordEncryption.MigratePassword(
    '''     s.PasswordSstpEncrypted,
    '''     masterPassword
    ''' )
    ''' s.PasswordSstpProtected = newEncrypted
    ''' s.PasswordSstpEncrypted = String.Empty
    ''' </example>
    Public Shared Function MigratePassword(pEncryptedText As String,
                                           pMasterPassword As String,
                                           Optional pIsPlainText As Boolean = False,
                                           Optional pLegacyKey As String = Nothing,
                                           Optional pLegacyIv As String = Nothing) As String

        Dim plaintext As String

        If pIsPlainText Then
            plaintext = pEncryptedText
        Else
            plaintext = DecryptSimple(pEncryptedText, pLegacyKey, pLegacyIv)
        End If

        Return EncryptPassword(plaintext, pMasterPassword)

    End Function

    ' ============================================================================
    ' PRIVATE HELPERS
    ' ============================================================================

    ''' <summary>
    ''' Leitet einen 256-Bit-Schlüssel vom Master Password ab (PBKDF2-SHA256 mit Salz).
    ''' 
    ''' Ohne Salz (Werte ohne Kennung "S:", nur noch gelesen) ist der Schlüssel ein SHA256-Hash
    ''' ohne Salz und Iterationen.
    ''' </summary>
    ''' <param name="pMasterPassword">Das Master Password</param>
    ''' <param name="pSalt">Das Salz des Wertes, Nothing für Werte ohne Kennung "S:"</param>
    ''' <returns>256-Bit-Schlüssel (32 Bytes)</returns>
    Private Shared Function DeriveKey(pMasterPassword As String, pSalt As Byte()) As Byte()

        If pSalt IsNot Nothing Then
            Using kdf As New Rfc2898DeriveBytes(pMasterPassword, pSalt, KDF_ITERATIONS, HashAlgorithmName.SHA256)
                Return kdf.GetBytes(32)
            End Using
        End If

        ' SHA256 Hash als Key Derivation
        Using sha As SHA256 = System.Security.Cryptography.SHA256.Create()
            Return sha.ComputeHash(Encoding.UTF8.GetBytes(pMasterPassword))
        End Using

    End Function

End Class
