' Handles the ribbon button that applies the form's edits to the selected addresses. The user
' first confirms, with a message showing how many IDs are in the comma-separated SelIDs. Required
' fields are then checked on the grids for the active tab. The update statements built by
' GenUpdSQL are run one after another. bolChange is set when at least one statement ran, and a
' closing message repeats the count.
Imports DevExpress.XtraBars

Partial Public Class F_ADR_Anderung
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

#Region "Globals"
#End Region

#Region "Form Events"
    Private Sub bbiAnderung_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiAnderung.ItemClick
        ' The count is the number of comma-separated parts, so "4,8,15" gives 3.
        If LanviVo.C_MssgBox.Meldung("SI-AD-05{" & Split(SelIDs, ",").Length & "}", LanviVo.ucMssgBoxTyp.JaNein, "", "") = MsgBoxResult.No Then Exit Sub
        Select Case xtcAdr.SelectedTabPage.Name
            Case xtpAdresse2.Name
                If LanviVo.C_Layout.RequiredCheckDX("", gcAdresse2) = False Then Exit Sub
            Case xtpAdresse3.Name
                If LanviVo.C_Layout.RequiredCheckDX("", gcAdresse3) = False Then Exit Sub
        End Select
        ' Tabs 2 and 3 pass their own grid check above and must also pass the gcAdresse1 check
        ' here; the Kategorie tab has no check.
        Select Case xtcAdr.SelectedTabPage.Name
            Case xtpAdresse1.Name, xtpAdresse2.Name, xtpAdresse3.Name
                If LanviVo.C_Layout.RequiredCheckDX("", gcAdresse1) = False Then Exit Sub
            Case xtpKategorie.Name
            Case xtpZert.Name
                If LanviVo.C_Layout.RequiredCheckDX("", gcZerti) = False Then Exit Sub
            Case xtpBeitrage.Name
                If LanviVo.C_Layout.RequiredCheckDX("", gcBeitrages) = False Then Exit Sub
            Case xtpGebuhren.Name
                If LanviVo.C_Layout.RequiredCheckDX("", gcGebuhr) = False Then Exit Sub
            Case xtpWaldb.Name
                If LanviVo.C_Layout.RequiredCheckDX("", gcWaldb) = False Then Exit Sub
        End Select
        Dim strSQLs As ArrayList = GenUpdSQL()
        '
        For i = 0 To strSQLs.Count - 1
            DorlaVex.C_Data.ExecuteSQL(CStr(strSQLs(i)))
        Next
        ' An empty list leaves bolChange unchanged.
        If strSQLs.Count > 0 Then bolChange = True
        LanviVo.C_MssgBox.Meldung("IN-AD-07{" & Split(SelIDs, ",").Length & "}", LanviVo.ucMssgBoxTyp.Information, "", "")

    End Sub

#End Region

End Class
