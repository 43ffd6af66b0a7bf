Imports System.IO
Imports CalneRio
Imports DorlaVex
Imports LanviVo
Imports Microsoft.Data.SqlClient
Imports Xunit

''' <summary>
''' 017_CalneRio on a fresh stand-in database (made from db/) in a temp folder.
''' </summary>
Public Class CalneRioTests
    Implements IDisposable

    Private ReadOnly _dir As String = Path.Combine(Path.GetTempPath(), "calnerio-" & Guid.NewGuid().ToString("N"))
    Private ReadOnly _connStr As String = "Data Source=.;Initial Catalog=ObneZoTest;Integrated Security=True"

    Public Sub New()
        Directory.CreateDirectory(_dir)
        Environment.SetEnvironmentVariable("OBNEZO_DB_DIR", _dir)
        Environment.SetEnvironmentVariable("OBNEZO_DB_SCHEMA", RepoDbFolder())
        Using c As New SqlConnection(_connStr)
            c.Open()
        End Using
        Environment.SetEnvironmentVariable("OBNEZO_DB_SCHEMA", Nothing)
        C_Data.CloseConnection()
        C_Data.Instance(_connStr)
    End Sub

    Private Shared Function RepoDbFolder() As String
        Dim d As New DirectoryInfo(AppDomain.CurrentDomain.BaseDirectory)
        While Not File.Exists(Path.Combine(d.FullName, "db", "01_schema.sql"))
            d = d.Parent
        End While
        Return Path.Combine(d.FullName, "db")
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        C_Data.CloseConnection()
        Environment.SetEnvironmentVariable("OBNEZO_DB_DIR", Nothing)
        Directory.Delete(_dir, True)
    End Sub

    <Fact>
    Public Sub Init_QGISfile_WritesTheLayerActionThatStartsWfpNGgis_AndTheExtentOfTheContractAreas()
        C_SharedData.ID_User = 3
        C_SharedData.ID_ACL = 2
        C_Data.ExecuteSQL("INSERT INTO OPTIONEN (PROPERTY, TEXT_VALUE) VALUES ('OBNEZO_GIS', 'gis')")
        C_Data.ExecuteSQL("INSERT INTO GEO_POSITION (GEO) VALUES ('POLYGON ((10 20, 30 20, 30 40, 10 40, 10 20))')")
        C_Data.ExecuteSQL("INSERT INTO T_GEMARKUNG_GEO (ID_T_GEMARKUNG, ID_GEO_POSITION) VALUES (5, 1)")
        C_Data.ExecuteSQL("INSERT INTO T_QUASATOR_GEO (ID_T_QUASATOR, ID_GEO_POSITION) VALUES (7, 1)")
        C_Data.ExecuteSQL("INSERT INTO GIS_EXPORT (ID_USERS, ID_T_GEMARKUNG, ID_T_QUASATOR) VALUES (3, 5, 7)")
        Dim qgs As String = Path.Combine(_dir, "wpv.qgs")
        File.WriteAllText(qgs, "<qgis><mapcanvas><extent><xmin>0</xmin><ymin>0</ymin><xmax>1</xmax><ymax>1</ymax></extent></mapcanvas>" &
                               "<projectlayers><maplayer><datasource></datasource><attributeactions>" &
                               "<actionsetting type=""0"" name=""Open"" action=""x ID_GEO_POSITION=[%ID%]""/>" &
                               "</attributeactions></maplayer></projectlayers></qgis>")

        C_Map.Init_QGISfile(qgs, "WPV", "12", "34")

        Dim doc = XDocument.Load(qgs)
        Assert.Equal("10", doc.<qgis>.<mapcanvas>.<extent>.<xmin>.Value)
        Assert.Equal("40", doc.<qgis>.<mapcanvas>.<extent>.<ymax>.Value)
        Dim action As String = doc...<actionsetting>.@action
        Assert.StartsWith(Path.Combine("gis", "WfpNGgis.exe") & " "" ID_GEO_POSITION=[%""ID""%]|ID_USERS=3|ID_ACL=2|ID_WPV_KOPF=34|ID_ADR=12|CONN_STR=", action)
        Assert.Contains("Initial Catalog=ObneZoTest", action)
        Assert.EndsWith("""", action)
    End Sub

    <Fact>
    Public Sub BooleanToCheckStateConverter_maps_only_Checked_back_to_True()
        Dim conv = BooleanToCheckStateConverter.DefValue
        Assert.Equal(Windows.Forms.CheckState.Checked, conv.Convert(True))
        Assert.Equal(Windows.Forms.CheckState.Unchecked, conv.Convert(False))
        Assert.False(conv.ConvertBack(Windows.Forms.CheckState.Indeterminate))
        Assert.True(conv.ConvertBack(Windows.Forms.CheckState.Checked))
    End Sub

End Class
