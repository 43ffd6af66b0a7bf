Imports System.IO
Imports System.Diagnostics
Imports Microsoft.Win32
Imports LanviVo

Public Class C_SupportCenter
    Private Shared ReadOnly exePath As String = "O:\MidetorCenter_Exe\MidetorCenterXXXX.exe"
    Private Shared ReadOnly exeName As String = "MidetorCenter"

    ''' <summary>
    ''' Soll beim Programmstart aufgerufen werden um MidetorCenter anzumelden und bei Bedarf zu starten
    ''' </summary>
    ''' <returns>False - Anmeldung ist fehlgeschlagen </returns>
    Public Shared Function InitSupportExe() As Boolean

        Dim bolAction As Integer = C_Optionen.GetNumber("MIDETOR_CENTER")
        If bolAction = 0 Then Return True

        If File.Exists(exePath) = False Then
            If bolAction < 0 Then RefreshRegistryEntry(bolAction)
            Return False
        End If

        ' Eintrag in HKEY_CURRENT_USER\SOFTWARE\Microsoft\Windows\CurrentVersion\Run
        RefreshRegistryEntry(bolAction)

        If bolAction > 0 AndAlso IsProcessRunning(exeName) = False Then
            Try
                Process.Start(exePath)

            Catch ex As Exception
                MessageBox.Show($"Failed to start MidetorCenter.exe {ex.Message}")
                Return False
            End Try
        End If

        Return True
    End Function

    Private Shared Sub AddToStartupFolder()
        Dim startupFolder As String = Environment.GetFolderPath(Environment.SpecialFolder.Startup)
    End Sub

    Private Shared Sub RefreshRegistryEntry(bolAction As Integer)
        Try
            ' Open the registry key for the current user's startup programs
            Dim registryKey As RegistryKey = Registry.CurrentUser.OpenSubKey("SOFTWARE\Microsoft\Windows\CurrentVersion\Run", True)
            Dim existingValue As Object = registryKey.GetValue(exeName)

            If bolAction > 0 AndAlso existingValue Is Nothing Then
                ' Add the value if it does not exist
                registryKey.SetValue(exeName, exePath, RegistryValueKind.String)
            ElseIf bolAction > 0 AndAlso Not existingValue Is Nothing Then
                ' Check if the path differs and update if necessary
                If Not existingValue.ToString().Equals(exePath, StringComparison.OrdinalIgnoreCase) Then
                    registryKey.SetValue(exeName, exePath, RegistryValueKind.String)
                End If
            ElseIf bolAction < 0 AndAlso Not existingValue Is Nothing Then
                ' Delete the value if it exists
                registryKey.DeleteValue(exeName)
            End If

            ' Close the registry key
            registryKey.Close()

        Catch ex As Exception
            MessageBox.Show("An error occurred while trying to add MidetorCenter to startup: " & ex.Message, $"Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Shared Function IsProcessRunning(processName As String) As Boolean
        Return Process.GetProcessesByName(processName).Length > 0
    End Function

End Class
