' Opens the form for one FOERDER_KOPF record and handles its info and release ribbon commands.
' RunMDI stores the record id and read-only flag in form fields and sets the release and signature
' check items from the database. It then links the custom action menu to GetSelectedIDs and fills
' the header, grids and documents before showing the form. The release click runs a custom
' procedure first. It writes the release user and date back to FOERDER_KOPF only when that
' procedure returns True.
Imports DevExpress.ClipboardSource.SpreadsheetML
Imports DevExpress.XtraBars

Partial Public Class F_Foerder
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

#Region "Vom Windows Form-Designer generierter Code"

#End Region

    Public Sub RunMDI(pIdFoerderKopf As Integer, pReadOnly As Boolean)
        IdFoerderKopf = pIdFoerderKopf
        bolReadOnly = pReadOnly
        ' A zero id marks a new record, so the header query below finds no row and both check
        ' items stay unchecked.
        If IdFoerderKopf = 0 Then bolNew = True

        Dim dt As DataTable = DorlaVex.C_Data.Table(" SELECT DATUM_FREIGABE,UNTERSCHRIFT FROM FOERDER_KOPF WHERE FOERDER_KOPF.ID = " & IdFoerderKopf)
        bciFreigaben.Checked = dt.Rows.Count > 0 AndAlso Not IsDBNull(dt.Rows(0)("DATUM_FREIGABE"))
        bciFreigaben.Enabled = Not bolReadOnly
        ' The signature counts only when the stored byte array is longer than three bytes, so NULL
        ' or a value of up to three bytes leaves the item unchecked.
        bciUnterschrift.Checked = dt.Rows.Count > 0 AndAlso Not IsDBNull(dt.Rows(0)("UNTERSCHRIFT")) AndAlso CType(dt.Rows(0)("UNTERSCHRIFT"), Byte()).Length > 3
        dt = Nothing

        WfpLocCore.C_Loc.LoadFormStrings(Me, True)
        Dim wfpAction = New CalneRio.C_FormAction(Me)
        wfpAction.InitCustomActionMenu()
        ' The action menu calls GetSelectedIDs to get the FOERDER_KOPF id its actions apply to.
        wfpAction.CustomRibbonAction("FOERDER_KOPF", AddressOf GetSelectedIDs)

        gvLeistKalkul.ViewCaption = CStr(colString("3015"))
        gvTatigLeistKalkul.ViewCaption = CStr(colString("3022"))
        gvTatigkeit.ViewCaption = CStr(colString("3016"))
        gvTatigkeitMenu = New JalviVia.C_GridView_Menu(gvTatigkeit)
        dtFL = DorlaVex.C_Data.Table("SELECT ID,NUMMER+' - '+LANG LANG FROM T_FOERDER_LEISTUNGSBEREICH ORDER BY LDNR")
        EnableButtons(True)
        SetRibbonCaption()
        ' A new record starts out as changed and an existing one as unchanged.
        bolChange = bolNew
        RefreshKopf()
        RefreshLetzteDokument()
        RefreshGrid_LeistKalkul()
        Refresh_Gemarkung(0, 0)
        Refresh_Quasator(0, 0)
        RefreshGrid_Tatigkeit(0)
        RefreshDokumente(0)
        InitReportsList()
        EnableButtons(True)
        LanviVo.C_Position.LoadFormDX(Me, New DevExpress.XtraGrid.GridControl() {gcTatigkeit, gcLeistKalkul, gcTatigLeistKalkul})

        gvTatigkeit.OptionsView.NewItemRowPosition = DevExpress.XtraGrid.Views.Grid.NewItemRowPosition.None
        gvTatigkeit.OptionsView.ShowFilterPanelMode = DevExpress.XtraGrid.Views.Base.ShowFilterPanelMode.Default
        gvTatigLeistKalkul.OptionsView.ShowFilterPanelMode = DevExpress.XtraGrid.Views.Base.ShowFilterPanelMode.Default

        ' The form is shown only after the data and the saved grid layouts have been loaded.
        Me.Show()
    End Sub

#Region "Action Menü"
    'Erstellt bei Aufruf der Action Menüpunkte eine Uebersicht der ID
    Public Function GetSelectedIDs() As String
        Return IdFoerderKopf.ToString()
    End Function

    Private Sub bbiInfo_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiInfo.ItemClick
        Dim info As New CalneRio.F_DetailInfo
        Select Case xtc.SelectedTabPage.Name
            Case xtpLeistungskalkulation.Name
                info.Run(IdFoerderKopf.ToString(), "FOERDER_KOPF")
            ' The activity tab opens no info, but info is still disposed below.
            Case xtpTatigkeitsnachweis.Name
            Case xtpDokumente.Name
                If gvDokumente.FocusedRowHandle >= 0 Then
                    info.Run(CStr(gvDokumente.GetFocusedRowCellValue("ID")), "FORDER_DOKUMENTE")
                Else
                    LanviVo.C_MssgBox.Meldung("FE-GL-01", LanviVo.ucMssgBoxTyp.Critical, "", "")
                End If
        End Select
        info.Dispose()
    End Sub
#End Region

    Private Sub bciFreigaben_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bciFreigaben.ItemClick
        Dim bolFreigabenStand As Boolean
        bolFreigabenStand = runCustProc("LEISTUNGSKALKULATION", "FREIGABE", 0)
        ' The grids reload before the procedure result is checked, so they refresh even when the
        ' release is refused.
        RefreshGrid_LeistKalkul()
        If gvTatigkeit.FocusedRowHandle >= 0 Then
            RefreshGrid_Tatigkeit(CInt(gvTatigkeit.GetFocusedRowCellValue("ID")))
        Else
            RefreshGrid_Tatigkeit(0)
        End If
        ' On refusal the check item is reset and FOERDER_KOPF is left unchanged.
        If bolFreigabenStand = False Then
            bciFreigaben.Checked = False
            Exit Sub
        End If
        ' The click has already toggled Checked, so True stores the current user and server time,
        ' while False clears both columns.
        If bciFreigaben.Checked Then
            DorlaVex.C_Data.ExecuteSQL("UPDATE FOERDER_KOPF SET ID_USERS_FREIGABE = " & LanviVo.C_SharedData.ID_User & ", DATUM_FREIGABE = GETDATE() WHERE ID = " & IdFoerderKopf)
        Else
            DorlaVex.C_Data.ExecuteSQL("UPDATE FOERDER_KOPF SET ID_USERS_FREIGABE = NULL, DATUM_FREIGABE = NULL WHERE ID = " & IdFoerderKopf)
        End If
        RefreshKopf()
        EnableButtons(True)
    End Sub
End Class
