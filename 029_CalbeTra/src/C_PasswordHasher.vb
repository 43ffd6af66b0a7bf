Imports System.Security.Cryptography
Imports System.Text
Imports Konscious.Security.Cryptography
Public Class C_PasswordHasher

    ' Konstanten für Versionierung
    Private Const VERSION_LEGACY As Integer = 1 ' Bisheriger Algorithmus
    Private Const VERSION_ARGON2 As Integer = 2 ' Sicherer Standard

    ''' <summary>
    ''' Prüft das Passwort und gibt Infos zurück, ob es aktualisiert werden sollte.
    ''' </summary>
    Public Shared Function CheckPassword(username As String, plainPassword As String, storedHash As String, version As Integer) As PasswordResult

        Dim result As New PasswordResult()

        Select Case version

#Region "Legacy"

            Case VERSION_LEGACY
                ' Ruft den ursprünglichen Algorithmus auf
                result.IsValid = (storedHash = c_cryption.encryptPassword(username, plainPassword))

                ' Sicherheits-Upgrade: Wenn Login OK war, erstellen wir sofort Argon2 Hash
                ' Damit ist das Passwort für die Zukunft sicherer.
                If result.IsValid Then
                    result.NewHash = HashPasswordArgon2(plainPassword)
                    result.NewVersion = VERSION_ARGON2
                End If
#End Region

#Region "Argon2"

            Case VERSION_ARGON2
                result.IsValid = CheckHashArgon2(plainPassword, storedHash)

#End Region
            Case Else
                Throw New NotSupportedException($"Neznama verzia hashu: {version}")
        End Select

        Return result

    End Function

    ''' <summary>
    ''' Prüft ob plainPassword zum gespeicherten Argon2-Hash passt.
    ''' Format: [Base64(Salt)]:[Base64(HashBytes)]
    ''' </summary>
    Private Shared Function CheckHashArgon2(ByVal plainPassword As String, ByVal storedHash As String) As Boolean

        ' 1. Parsen des gespeicherten Hashes
        Dim parts As String() = storedHash.Split(":"c)
        If parts.Length <> 2 Then Return False ' Ungültiges Format

        Dim saltBytes As Byte() = Convert.FromBase64String(parts(0))
        Dim hashBytes As Byte() = Convert.FromBase64String(parts(1))

        ' 2. Hash neu berechnen (muss exakt gleich konfiguriert sein!)
        Using hasher As New Argon2id(Encoding.UTF8.GetBytes(plainPassword))
            hasher.Salt = saltBytes
            hasher.Iterations = 3
            hasher.MemorySize = 65536 ' 64 MB
            hasher.DegreeOfParallelism = 2

            Dim hashToCheck As Byte() = hasher.GetBytes(32)

            ' 3. Zeitkonstanter Vergleich (Schutz gegen Timing-Attacken)
            Return CryptographicOperations.FixedTimeEquals(hashToCheck, hashBytes)
        End Using

    End Function

    ''' <summary>
    ''' Erstellt einen neuen sicheren Hash (nur für neue Passwörter oder Upgrades).
    ''' </summary>
    Public Shared Function HashPasswordArgon2(ByVal plainPassword As String) As String

        ' 1. Salt generieren (16 Bytes)
        Dim saltBytes As Byte() = New Byte(15) {} : RandomNumberGenerator.Create().GetBytes(saltBytes)

        ' 2. Hashen mit Argon2id
        Using hasher As New Argon2id(Encoding.UTF8.GetBytes(plainPassword))
            hasher.Salt = saltBytes
            hasher.Iterations = 3
            hasher.MemorySize = 65536 ' 64 MB RAM benötigt (sehr sicher)
            hasher.DegreeOfParallelism = 2

            Dim hashBytes As Byte() = hasher.GetBytes(32) ' 32 Bytes Ausgabe

            ' 3. Kombinieren für DB (mit ':' getrennt)
            ' WICHTIG: Speichern als Base64, um gültige Strings zu haben
            Return Convert.ToBase64String(saltBytes) & ":" & Convert.ToBase64String(hashBytes)
        End Using

    End Function

End Class

Public Class PasswordResult

    Public Property IsValid As Boolean
    ''' <summary>
    ''' Nur gefüllt, wenn ein Upgrade nötig ist.
    ''' </summary>
    Public Property NewHash As String
    Public Property NewVersion As Integer?

End Class
