Imports Xunit

''' <summary>
''' The rights (LanviVo C_Rights) of the seed administrator ADMIN (user 1, organisation ZENTRALE) on a fresh stand-in
''' database made from db/.
''' </summary>
Public Class RightsTests
    Inherits FreshDatabaseTest

    Public Sub New()
        MyBase.New("rights-")
    End Sub

    <Fact>
    Public Sub SeedAdmin_WritesANodeOfTheMainWindowAndATileOfTheGisProgram()
        Dim user As Integer = LanviVo.C_SharedData.ID_User
        Try
            LanviVo.C_SharedData.ID_User = 1
            ' A node of the main window's navigation (address lists) and the GIS program's address tile.
            Assert.False(LanviVo.C_Rights.IsNodeReadOnly("ADR_ALL"))
            Assert.False(LanviVo.C_Rights.IsNodeReadOnly("ADR_WALDB"))
        Finally
            LanviVo.C_SharedData.ID_User = user
        End Try
    End Sub

End Class
