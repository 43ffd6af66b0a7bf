' Written for the build from its callers (028's C_Imp_Steh and C_Imp_WFP, which read devices' import files): no part
' held GetFileContent.
Imports System.IO

Partial Public Class C_File

    ''' <summary>
    ''' The whole text of a file. A byte order mark decides the encoding; without one, pAnsi True reads it as
    ''' Windows-1252 (the devices' export files), False as UTF-8.
    ''' </summary>
    Public Shared Function GetFileContent(ByVal pFileName As String, Optional ByVal pAnsi As Boolean = False) As String
        Dim enc As System.Text.Encoding = If(pAnsi, System.Text.Encoding.GetEncoding(1252), New System.Text.UTF8Encoding(False))
        Using sr As New StreamReader(pFileName, enc, True)
            Return sr.ReadToEnd()
        End Using
    End Function

End Class
