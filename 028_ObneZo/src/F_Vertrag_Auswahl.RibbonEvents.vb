' Lists contracts in a grid and lets the user open, create or reload them from the ribbon. Editing
' and creating both look up the address category's TYP, build the right key with HOLZVERTRAGE_ to
' get the read-only flag, and open F_Vertrag modally. Each handler then rebuilds the grid through
' RefreshGrid, passing the record key and the numeric IDs taken from the Tag of every visible
' column. Double-click and Enter both forward to bbiAuswahl.
Partial Public Class F_Vertrag_Auswahl
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

#Region "Deklarationen"
#End Region

#Region "Eventhandler Ribbonbar"

    Private Sub bbiBearbeiten_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiBearbeiten.ItemClick

        'Kein Datensatz
        If (gvMain.FocusedRowHandle < 0) Then LanviVo.C_MssgBox.Meldung("FE-GL-01") : Return

        'Primarykey holen
        Dim sPrimary As Integer = "0" & gvMain.GetDataRow(gvMain.FocusedRowHandle)("ID").ToString
        If sPrimary = 0 Then Return

        'Kategorie holen
        Dim strKat As String = ""
        Dim dt As DataTable = DorlaVex.C_Data.Table("SELECT T_KAT_ADRESS.TYP " &
                                         "FROM VERTRAG_KOPF LEFT JOIN T_KAT_ADRESS ON VERTRAG_KOPF.ID_T_KAT_ADRESS = T_KAT_ADRESS.ID " &
                                         "WHERE VERTRAG_KOPF.ID = 0" & sPrimary)
        ' With no matching row, or a contract without a category, strKat stays empty and the
        ' handler returns silently.
        If dt.Rows.Count > 0 Then strKat = dt.Rows(0)("TYP").ToString 'Kategorie Holz (Verkauf, Einkauf etc.)
        dt = Nothing

        If strKat = "" Then Return

        'Form laden
        ValvaLia.WaitCursor.Show(Me)
        Dim F_Vertrag As New F_Vertrag
        ValvaLia.WaitCursor.Close()

        'Datensatz in Form bearbeiten
        Dim ok As Boolean = F_Vertrag.RunModal(sPrimary, LanviVo.C_Rights.IsNodeReadOnly("HOLZVERTRAGE_" & strKat), strKat)
        ' The form is disposed only after RunModal returns, so the same instance is not reused.
        F_Vertrag.Dispose()

        'Änderungen einlesen
        If ok = True Then
            'Sichtbare Spalten einlesen
            Dim al As New ArrayList
            For iLoop As Integer = 0 To gvMain.Columns.Count - 1
                ' Reads the number after the first underscore in the Tag: "X_17" gives 17. A Tag
                ' without an underscore makes InStr return 0, so the whole Tag is converted.
                If gvMain.Columns(iLoop).Visible Then al.Add(System.Convert.ToInt32(Mid(gvMain.Columns(iLoop).Tag, InStr(gvMain.Columns(iLoop).Tag, "_") + 1)))
            Next
            ' The grid is reloaded only when RunModal reported a change, and the edited key is
            ' passed along.
            RefreshGrid(sPrimary, al)
        End If

    End Sub

    Private Sub bbiNeu_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiNeu.ItemClick
        Dim strTyp As String = ""
        ' Offers only categories that are not blocked, are marked IST_RECHNUNG, and have a TYP
        ' listed in strTypKat. The label falls back from BEZEICHNUNG_VERTRAG to LANG to KURZ.
        Dim strSQL As String = "SELECT ID,ISNULL(ISNULL(BEZEICHNUNG_VERTRAG,LANG),KURZ) AS LANG " &
                               "FROM T_KAT_ADRESS WHERE ISNULL(UNZULASSIG,0)=0 AND ISNULL(IST_RECHNUNG,0)=1 AND " &
                               "TYP IN (" & strTypKat & ") ORDER BY LDNR"
        Dim dt As DataTable = DorlaVex.C_Data.Table(strSQL)

        If dt.Rows.Count = 0 Then Exit Sub
        ' With exactly one category the selection dialog is skipped.
        If dt.Rows.Count = 1 Then
            strTyp = DorlaVex.C_Data.Table("SELECT TYP FROM T_KAT_ADRESS WHERE ID = " & dt.Rows(0)("ID")).Rows(0)(0).ToString
        Else
            Dim strAuswahl As String = ""
            Dim frm As Form = Me
            ' The ID chosen in GridHelp comes back in strAuswahl; returning False cancels
            ' creation.
            If LanviVo.C_Position.GridHelp(frm, Me.Text, strAuswahl, strSQL) = False Then Exit Sub

            'Kategorie holen
            strTyp = DorlaVex.C_Data.Table("SELECT TYP FROM T_KAT_ADRESS WHERE ID = " & strAuswahl).Rows(0)(0).ToString
        End If
        dt = Nothing

        'Neuen Datensatz erfassen
        Dim sPrimary As Integer = 0

        ' Read-only rights for this TYP stop creation before any number check or insert.
        If LanviVo.C_Rights.IsNodeReadOnly("HOLZVERTRAGE_" & strTyp) Then LanviVo.C_MssgBox.Meldung("FE-G1-25") : Exit Sub

        'GenVertragNummer checken und wenn ok melden
        Dim iKat As Integer = CType(DorlaVex.C_Data.Table("SELECT ID FROM T_KAT_ADRESS WHERE  TYP = '" & strTyp & "'").Rows(0)(0), Integer)
        Dim bInfo As Boolean = False
        If c_vertrag.CheckGenVertragNummer(iKat, bInfo) = False Then Exit Sub

        ' sPrimary starts at 0 and is passed to New_Vertrag. The same variable is then the key for
        ' the form and the refresh.
        If c_vertrag.New_Vertrag(Me, sPrimary, strTyp) Then
            'Datensatz in Form bearbeiten
            ValvaLia.WaitCursor.Show(Me)
            Dim F_Vertrag As New F_Vertrag
            ValvaLia.WaitCursor.Close()

            F_Vertrag.RunModal(sPrimary, LanviVo.C_Rights.IsNodeReadOnly("HOLZVERTRAGE_" & strTyp), strTyp)
            F_Vertrag.Dispose()

            'Sichtbare Spalten einlesen
            Dim al As New ArrayList
            For iLoop As Integer = 0 To gvMain.Columns.Count - 1
                If gvMain.Columns(iLoop).Visible Then al.Add(System.Convert.ToInt32(Mid(gvMain.Columns(iLoop).Tag, InStr(gvMain.Columns(iLoop).Tag, "_") + 1)))
            Next
            ' Unlike editing, the grid is reloaded whatever RunModal returns.
            RefreshGrid(sPrimary, al)
        End If
    End Sub

    Private Sub bbiAktualisieren_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAktualisieren.ItemClick
        Dim strPK As String = ""
        ' Keeps the focused key so RefreshGrid can use it; with no focused row it passes an empty
        ' string.
        If gvMain.FocusedRowHandle >= 0 Then strPK = gvMain.GetDataRow(gvMain.FocusedRowHandle)("ID").ToString

        Dim al As New ArrayList
        For iLoop As Integer = 0 To gvMain.Columns.Count - 1
            If gvMain.Columns(iLoop).Visible Then al.Add(System.Convert.ToInt32(Mid(gvMain.Columns(iLoop).Tag, InStr(gvMain.Columns(iLoop).Tag, "_") + 1)))
        Next

        RefreshGrid(strPK, al)
    End Sub

#End Region

    Private Sub gcMain_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles gcMain.DoubleClick

        'Ereignis an Auswahl senden
        bbiAuswahl.PerformClick()
    End Sub

    Private Sub gcMain_ProcessGridKey(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles gcMain.ProcessGridKey
        ' Enter acts only when a data row is focused, so it does nothing on an empty grid.
        If e.KeyCode = Windows.Forms.Keys.Enter AndAlso gvMain.FocusedRowHandle >= 0 Then bbiAuswahl.PerformClick()
    End Sub

    Private Sub bbiGridFilterClear_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiGridFilterClear.ItemClick
        ' Clears both the column filters and the find-panel text.
        gvMain.ClearColumnsFilter() : gvMain.FindFilterText = String.Empty
    End Sub

End Class
