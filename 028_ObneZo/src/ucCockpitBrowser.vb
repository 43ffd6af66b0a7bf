Imports DorlaVex
Imports LanviVo

''' <summary>
''' Written from its callers (C_Cockpit: a tile of TYPE "WEB"; no part held it): a cockpit tile that shows the web page
''' whose address is the tile's COMMAND in EINST_COCKPIT (placeholders resolved as for the other tiles' SQL).
''' </summary>
Public Class ucCockpitBrowser
    Inherits CockpitModule

    Private ReadOnly wbPage As New WebBrowser With {.Dock = DockStyle.Fill, .ScriptErrorsSuppressed = True}

    Public Sub New()
        Controls.Add(wbPage)
    End Sub

    Public Sub LoadPage(ByVal pID As Integer)
        Dim dt As DataTable = C_Data.Table("SELECT COMMAND FROM EINST_COCKPIT WHERE ID = @ID", {C_Data.ParBindInt32("ID", pID)})
        If dt.Rows.Count = 0 Then Exit Sub
        Dim url As String = C_Comm.SpecialStrUpd(dt.Rows(0)("COMMAND").ToString).Trim
        If url <> "" Then wbPage.Navigate(url)
    End Sub

End Class
