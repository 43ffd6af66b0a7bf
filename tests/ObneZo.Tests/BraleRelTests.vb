Imports System.IO
Imports CalneRio
Imports LanviVo
Imports Xunit

''' <summary>
''' 017's clients of the service contracts in 004_BraleRel, against the stand-in logistics service (stubs/NetLogistik,
''' on 127.0.0.1, its firms from its firms.csv).
''' </summary>
Public Class BraleRelTests

    <Fact>
    Public Sub NetLogistik_GetWebFirma_ListsTheFirmsOfTheLogin()
        C_SharedData.WindowsTempPath = Path.GetTempPath()
        Using service As New NetLogistik.Service()
            Dim firms As DataTable = New C_NetLogistik(Nothing, service.Url).GetWebFirma("forst", "geheim")
            Assert.Equal("7 Forst Nord|12 Holzhof Süd", String.Join("|", firms.Rows.Cast(Of DataRow).Select(Function(r) r("ID") & " " & r("LANG"))))
            Assert.Equal(0, New C_NetLogistik(Nothing, service.Url).GetWebFirma("forst", "falsch").Rows.Count)
        End Using
    End Sub

End Class
