Imports System.IO
Imports Xunit

Public Class ObneZoTests

    <Fact>
    Public Sub FirstStart_WritesLastVersionToTheIni_ThenRecordsTheInstalledVersion()
        Dim dir = Path.Combine(Path.GetTempPath(), "obnezo_" & Guid.NewGuid.ToString("N"))
        Directory.CreateDirectory(dir)
        Dim ini = Path.Combine(dir, "ObneZo_ini.xml")
        Dim iniBefore = LanviVo.C_SharedData.IniFilePath
        Try
            ' As AppMgr.Main starts: the ini file is made, then the version check reads it.
            LanviVo.C_SharedData.IniFilePath = ini
            CyvaTra.C_XML.IniXmlConfigOpen(ini)
            Assert.Equal("0.0.0.0", Global.ObneZo.C_Reinstall.ReadLastVersion())
            Assert.Equal("0.0.0.0", CyvaTra.C_XML.IniXmlConfigKey("LastVersion", ini))
            Assert.True(Global.ObneZo.C_Reinstall.RunReinstal("0.0.0.0", "1.2.3.4", "ObneZo"))
            Assert.Equal("1.2.3.4", Global.ObneZo.C_Reinstall.ReadLastVersion())
        Finally
            LanviVo.C_SharedData.IniFilePath = iniBefore
            Directory.Delete(dir, True)
        End Try
    End Sub

End Class
