Imports CyvaTra
Imports LanviVo

''' <summary>
''' Written from its caller AppMgr.Main (no part holds it): the program version that this
''' workstation ran last, kept in the ini file, and the step that records a newly installed one.
''' </summary>
Public Class C_Reinstall

    Private Const KeyLastVersion As String = "LastVersion"

    ''' <summary>
    ''' The version that the ini file holds; "0.0.0.0" on a first start.
    ''' </summary>
    Public Shared Function ReadLastVersion() As String
        Return C_XML.IniXmlConfigKey(KeyLastVersion, "0.0.0.0", C_SharedData.IniFilePath)
    End Function

    ''' <summary>
    ''' Records AssemblyVersion as the version last run once it differs from LastVersion.
    ''' False when the ini file can't be written.
    ''' </summary>
    Public Shared Function RunReinstal(ByVal LastVersion As String, ByVal AssemblyVersion As String, ByVal AppName As String) As Boolean
        If LastVersion = AssemblyVersion Then Return True
        Try
            C_XML.SaveXmlConfigKey(KeyLastVersion, AssemblyVersion, C_SharedData.IniFilePath)
            Return True
        Catch ex As Exception
            C_MssgBox.ucMssgBox(AppName & ": " & ex.Message, ucMssgBoxTyp.Error, "", "")
            Return False
        End Try
    End Function

End Class
