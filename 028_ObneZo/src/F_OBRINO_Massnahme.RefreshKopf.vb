' Shows the header record of a measure, lazily builds the plan and sub-area controls, and guards
' tab switches and closing against unsaved edits. RefreshKopf loads the header through a stored
' procedure and fills every editor, including uchAclOrg. Plan init, the address lookups and the
' executor grid then read uchAclOrg.ValueID, so they give the right organisation only after
' RefreshKopf has run. IdOBRINO_Kopf and Id_MassnahmeTyp key most queries here.
' bbiSpeichern.Enabled serves as the unsaved-changes flag: it blocks tab changes and triggers the
' save prompt on close.
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraTab
Imports Microsoft.Data.SqlClient
Imports LanviVo
Imports CalbeTra
Imports JalviVia
Imports ValvaLia
Imports ObraBex
Imports DorlaVex
Imports CalneRio
Imports WfpNGgen
Imports JalviVia.C_GridDX

Partial Public Class F_OBRINO_Massnahme
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

#Region "OBRINO_Plan"

    ''' <summary>
    ''' Builds the plan control at most once per form. With pInit False and no control yet it
    ''' returns Nothing without querying. Otherwise the measure-type flags pick the control class,
    ''' and the first true flag in the order Holzeinschlag, Pflege, Pflanzung, Käfer, Sonstiges
    ''' wins. For example, a type with both IST_PFLEGE and IST_PFLANZUNG set gets
    ''' ucOBRINO_PlanPflege.
    ''' </summary>
    Private Function OBRINO_Plan_Init(pInit As Boolean) As ucOBRINO_PlanBase
        If xtpPlan.Controls.Count = 0 Then
            If Not pInit Then Return Nothing
            WaitCursor.Show(Me)
            Dim PlanUi As ucOBRINO_PlanBase = Nothing
            ' The literal 0 before the id keeps the clause numeric, so a type id of 17 yields
            ' ID=017, which SQL reads as 17.
            Dim T = C_Data.Table("SELECT IST_HOLZEINSCHLAG , IST_PFLANZUNG , IST_PFLEGE, IST_KAEFER ,  IST_SONSTIGES " &
                                 "FROM T_OBRINO_MASSNAHMEN WHERE ID=0" & Id_MassnahmeTyp)
            ' No row, or no flag set, means no plan control; both branches close the wait cursor
            ' opened above before returning Nothing.
            If T.Rows.Count > 0 Then
                If CBool(T.Rows(0).Item("IST_HOLZEINSCHLAG")) Then
                    PlanUi = New ucOBRINO_PlanHE()
                ElseIf CBool(T.Rows(0).Item("IST_PFLEGE")) Then
                    PlanUi = New ucOBRINO_PlanPflege
                ElseIf CBool(T.Rows(0).Item("IST_PFLANZUNG")) Then
                    PlanUi = New ucOBRINO_PlanPfanzung
                ElseIf CBool(T.Rows(0).Item("IST_KAEFER")) Then
                    PlanUi = New ucOBRINO_PlanKafer
                ElseIf CBool(T.Rows(0).Item("IST_SONSTIGES")) Then
                    PlanUi = New ucOBRINO_PlanSonstige
                Else
                    WaitCursor.Close()
                    Return Nothing
                End If
            Else
                WaitCursor.Close()
                Return Nothing
            End If
            T = Nothing
            ' Keys are assigned, and the control is docked into the page, before Run is called on
            ' it.
            PlanUi.strTyp = "OBRINO"
            PlanUi.Id_Kopf = IdOBRINO_Kopf
            ' Prefixing "0" turns an empty organisation id into 0, and "12" into "012", which CInt
            ' reads as 12.
            PlanUi.Id_AclOrg = CInt("0" & uchAclOrg.ValueID)
            xtpPlan.Controls.Add(PlanUi)
            PlanUi.Dock = DockStyle.Fill
            PlanUi.Run()
            WaitCursor.Close()
            Return PlanUi
        Else
            ' Reuse path: the page's only control is taken as the plan. Only its keys are updated;
            ' Run is not called again, so its data is not reloaded here.
            CType(xtpPlan.Controls(0), ucOBRINO_PlanBase).Id_Kopf = IdOBRINO_Kopf
            CType(xtpPlan.Controls(0), ucOBRINO_PlanBase).Id_AclOrg = CInt("0" & uchAclOrg.ValueID)
            Return CType(xtpPlan.Controls(0), ucOBRINO_PlanBase)
        End If
    End Function

#End Region

#Region "UC-Help/ValueDatasource"

    ''' <summary>
    ''' Ctrl-press on the field opens the address search with the current id, a help key and the
    ''' organisation. ValuePressCtrlOK is set to "ID" only when the dialog reports success, and the
    ''' dialog is disposed either way.
    ''' </summary>
    Private Sub uchAdrAnspp_ValuePressCtrl() Handles uchAdrAnspp.ValuePressCtrl
        Dim F As New F_Adresse_Suchen
        With F
            If .Run(uchAdrAnspp.ValueID, "ADR_ANSPP_HELP", CInt("0" & uchAclOrg.ValueID)) Then uchAdrAnspp.ValuePressCtrlOK = "ID"
        End With
        F.Dispose()
    End Sub

    ''' <summary>
    ''' MainFromWhere fills the FROM part and the filter for the help key and organisation through
    ''' its ByRef arguments. WHERE is appended only when a filter came back, and the selected
    ''' columns expect the FROM part to expose the alias ADR.
    ''' </summary>
    Private Sub uchAdrAnspp_ValueDataSource() Handles uchAdrAnspp.ValueDataSource
        Dim select_string As String = "" : Dim where_string As String = ""
        MainFromWhere("ADR_ANSPP_HELP", select_string, where_string, CInt("0" & uchAclOrg.ValueID))
        C_Comm.uchSQL(uchAdrAnspp, "Select ADR.ID, ADR.NUMMER, ADR.KURZBEZEICHNUNG FROM " & select_string & IIf(where_string = "", "", " WHERE " & where_string))
    End Sub

    ''' <summary>
    ''' Same pattern as the contact-person field, using the help key for the operations leader.
    ''' </summary>
    Private Sub uchAdrEinsatzleiter_ValuePressCtrl() Handles uchAdrEinsatzleiter.ValuePressCtrl
        Dim F As New F_Adresse_Suchen
        With F
            If .Run(uchAdrEinsatzleiter.ValueID, "ADR_EINSATZ_HELP", CInt("0" & uchAclOrg.ValueID)) Then uchAdrEinsatzleiter.ValuePressCtrlOK = "ID"
        End With
        F.Dispose()
    End Sub

    Private Sub uchAdrEinsatzleiter_ValueDataSource() Handles uchAdrEinsatzleiter.ValueDataSource
        Dim select_string As String = "" : Dim where_string As String = ""
        MainFromWhere("ADR_EINSATZ_HELP", select_string, where_string, CInt("0" & uchAclOrg.ValueID))
        C_Comm.uchSQL(uchAdrEinsatzleiter, "Select ADR.ID, ADR.NUMMER, ADR.KURZBEZEICHNUNG FROM " & select_string & IIf(where_string = "", "", " WHERE " & where_string))
    End Sub

    ''' <summary>
    ''' Same pattern again, using the forest-owner help key.
    ''' </summary>
    Private Sub uchAdrWB_ValuePressCtrl() Handles uchAdrWB.ValuePressCtrl
        Dim F As New F_Adresse_Suchen
        With F
            If .Run(uchAdrWB.ValueID, "ADR_WALDB_HELP", CInt("0" & uchAclOrg.ValueID)) Then uchAdrWB.ValuePressCtrlOK = "ID"
        End With
        F.Dispose()
    End Sub

    Private Sub uchAdrWB_ValueDataSource() Handles uchAdrWB.ValueDataSource
        Dim select_string As String = "" : Dim where_string As String = ""
        MainFromWhere("ADR_WALDB_HELP", select_string, where_string, CInt("0" & uchAclOrg.ValueID))
        C_Comm.uchSQL(uchAdrWB, "Select ADR.ID, ADR.NUMMER, ADR.KURZBEZEICHNUNG FROM " & select_string & IIf(where_string = "", "", " WHERE " & where_string))
    End Sub

#End Region

#Region "RefreshNNN"

    ''' <summary>
    ''' Id_Plan is cleared first, so it stays Nothing when the procedure returns no row. In that
    ''' case no editor is touched and the previous values remain on screen.
    ''' </summary>
    Private Sub RefreshKopf()
        Id_Plan = Nothing
        Dim R As DataRow = Nothing
        Dim T = C_Data.Table("wfp_OBRINO_KOPF_SEL", {C_Data.ParBindInt32("pID_OBRINO_KOPF", IdOBRINO_Kopf)})
        If T.Rows.Count > 0 Then
            R = T.Rows(0)
            T = Nothing
            ' A null plan id gives an empty string, so "0" & "" becomes 0. A value of 8 becomes
            ' "08", which reads as 8.
            Id_Plan = CInt("0" & R.Item("ID_OBRINO_PLAN").ToString)
            uctName.Value = R.Item("NAME").ToString
            ucdDatum.Value = R.Item("DATUM")
            ' The organisation set here feeds every later CInt("0" & uchAclOrg.ValueID) call in
            ' the lookups and the plan control.
            uchAclOrg.ValueID = R.Item("ID_ACL_ORG").ToString
            uchAclOrg.Value = R.Item("ACL_ORG_KURZ").ToString
            uchAclOrg.ValueLong = R.Item("ACL_ORG_LANG").ToString
            uchFWJ.ValueID = R.Item("ID_T_FWJ").ToString
            uchFWJ.Value = R.Item("T_FWJ_KURZ").ToString
            uchFWJ.ValueLong = R.Item("T_FWJ_LANG").ToString
            uchMassnahme.ValueID = R.Item("ID_T_OBRINO_MASSNAHMEN").ToString
            uchMassnahme.Value = R.Item("T_OBRINO_MASSNAHMEN_KURZ").ToString
            uchMassnahme.ValueLong = R.Item("T_OBRINO_MASSNAHMEN_LANG").ToString
            uchDringlichkeit.ValueID = R.Item("ID_T_OBRINO_DRINGLICHKEIT").ToString
            uchDringlichkeit.Value = R.Item("T_OBRINO_DRINGLICHKEIT_KURZ").ToString
            uchDringlichkeit.ValueLong = R.Item("T_OBRINO_DRINGLICHKEIT_LANG").ToString
            uchMerkmal.ValueID = R.Item("ID_T_OBRINO_MERKMAL").ToString
            uchMerkmal.Value = R.Item("T_OBRINO_MERKMAL_KURZ").ToString
            uchMerkmal.ValueLong = R.Item("T_OBRINO_MERKMAL_LANG").ToString
            uchSchaedling.ValueID = R.Item("ID_T_OBRINO_SCHAEDLING").ToString
            uchSchaedling.Value = R.Item("T_OBRINO_SCHAEDLING_KURZ").ToString
            uchSchaedling.ValueLong = R.Item("T_OBRINO_SCHAEDLING_LANG").ToString
            uchAdrEinsatzleiter.ValueID = R.Item("ID_ADR_EINSATZLEITER").ToString
            uchAdrEinsatzleiter.Value = R.Item("ADR_EINSATZLEITER_NUMMER").ToString
            uchAdrEinsatzleiter.ValueLong = R.Item("ADR_EINSATZLEITER_NAME").ToString
            uchAdrWB.ValueID = R.Item("ID_ADR_WALDBESITZER").ToString
            uchAdrWB.Value = R.Item("ADR_WB_NUMMER").ToString
            uchAdrWB.ValueLong = R.Item("ADR_WB_NAME").ToString
            uchAdrAnspp.ValueID = R.Item("ID_ADR_ANSPP").ToString
            uchAdrAnspp.Value = R.Item("ADR_ANSPP_NUMMER").ToString
            uchAdrAnspp.ValueLong = R.Item("ADR_ANSPP_NAME").ToString
            ' Each toggle is on exactly when its date column is not null, because a DBNull turns
            ' into an empty string.
            tgsFreigabe.Checked = R.Item("DATUM_FREIGABE").ToString <> ""
            tgsGesppert.Checked = R.Item("DATUM_GESPERRT").ToString <> ""
            ucdDatumFreigabe.Value = R.Item("DATUM_FREIGABE")
            uctFreigabeName.Value = R.Item("USERS_FREIGABE_KURZ").ToString
            ucdDatumGesperrt.Value = R.Item("DATUM_GESPERRT")
            uctGesperrtName.Value = R.Item("USERS_GESPERRT_KURZ").ToString
            ucdDatumBegin.Value = R.Item("DATUM_BEGINN")
            ucdDatumEnd.Value = R.Item("DATUM_ENDE")
            ucdDatumTurnus.Value = R.Item("DATUM_TURNUS")
            ' Null bit columns show as unchecked; any other value is passed through as stored.
            uccForderung.ValueChecked = If(IsDBNull(R.Item("FOERDERUNG")), False, R.Item("FOERDERUNG"))
            uctForderungNr.Value = R.Item("FOERDER_NUMMER").ToString
            uccVerkehrssicher.ValueChecked = If(IsDBNull(R.Item("VERKEHRSSICHERUNG")), False, R.Item("VERKEHRSSICHERUNG"))
            uccAusfallgefaehr.ValueChecked = If(IsDBNull(R.Item("AUSFALLGEFAEHRDUNG")), False, R.Item("AUSFALLGEFAEHRDUNG"))
            uccZE.ValueChecked = If(IsDBNull(R.Item("ZUFAELLIGES_EREIGNIS")), False, R.Item("ZUFAELLIGES_EREIGNIS"))
            uccBeteiligung.ValueChecked = If(IsDBNull(R.Item("BETEILIGUNG_UNB")), False, R.Item("BETEILIGUNG_UNB"))
            ucrBemerkung.Value = R.Item("BEMERKUNG").ToString
            ucrGefahrenlage.Value = R.Item("GEFAHRENLAGE").ToString
            ucdFreiDatum1.Value = R.Item("FREIDATUM1")
            ucdFreiDatum2.Value = R.Item("FREIDATUM2")
            ucdFreiDatum3.Value = R.Item("FREIDATUM3")
            uctFreiText1.Value = R.Item("FREITEXT1").ToString
            uctFreiText2.Value = R.Item("FREITEXT2").ToString
            uctFreiText3.Value = R.Item("FREITEXT3").ToString
            ucnFreiNum1.Value = R.Item("FREINUM1").ToString
            ucnFreiNum2.Value = R.Item("FREINUM2").ToString
            ucnFreiNum3.Value = R.Item("FREINUM3").ToString
            uccFreiBit1.ValueChecked = If(IsDBNull(R.Item("FREIBIT1")), False, R.Item("FREIBIT1"))
            uccFreiBit2.ValueChecked = If(IsDBNull(R.Item("FREIBIT2")), False, R.Item("FREIBIT2"))
            uccFreiBit3.ValueChecked = If(IsDBNull(R.Item("FREIBIT3")), False, R.Item("FREIBIT3"))
            ' Refreshed after the fields so the map button matches the record just loaded.
            Me.RefreshMapImage()
            Me.Text = ColString("3005") & " (" & uctName.Value & ")"
        End If
    End Sub

    ''' <summary>
    ''' Enables the map-image button only when a map row exists for the main page currently
    ''' selected. Any other page leaves bol False, so the button is disabled.
    ''' </summary>
    Private Sub RefreshMapImage()
        Dim bol As Boolean = False
        Select Case getMainSelectedPage()
            Case xtpMainMassnahme.Name : bol = C_Data.Table("SELECT ID FROM OBRINO_KOPF_KARTE WHERE ID_OBRINO_KOPF=0" & IdOBRINO_Kopf).Rows.Count > 0
            ' The work-order page is keyed by the selected work order, not by the header id.
            Case xtpMainArbeitsauftrag.Name : bol = C_Data.Table("SELECT ID FROM OBRINO_AA_KOPF_KARTE WHERE ID_OBRINO_AA_KOPF=0" & ArbeitsAuftrag_ItemID()).Rows.Count > 0
            Case xtpMainVollzug.Name : bol = C_Data.Table("SELECT ID FROM OBRINO_VOLLZUG_KARTE WHERE ID_OBRINO_KOPF=0" & IdOBRINO_Kopf).Rows.Count > 0
        End Select
        bbiMapImage.Enabled = bol
    End Sub

    ''' <summary>
    ''' Every grid gets the header id before any of them refreshes, so each RefreshGrid call sees
    ''' the current record.
    ''' </summary>
    Private Sub RefreshKopf_Table()
        ucGridGefahrdung.Id_Kopf = IdOBRINO_Kopf
        ucGridZugeordVertrag.Id_Kopf = IdOBRINO_Kopf
        ucGridSchutzobjekt.Id_Kopf = IdOBRINO_Kopf
        ucGridVerfahren.Id_Kopf = IdOBRINO_Kopf
        ucGridWerkzeug.Id_Kopf = IdOBRINO_Kopf
        ucGridGefahrdung.RefreshGrid()
        ucGridZugeordVertrag.RefreshGrid()
        ucGridSchutzobjekt.RefreshGrid()
        ucGridVerfahren.RefreshGrid()
        ucGridWerkzeug.RefreshGrid()
    End Sub

    Private Sub RefreshKopf_Ausfuhrende()
        ' POS numbers the rows by ascending ID within the header. Rows with ids 40, 55 and 61 show
        ' POS 1, 2 and 3, and the numbers shift after a deletion.
        gcAusfuhrendeData.DataSource = C_Data.Table("SELECT ID, ROW_NUMBER() OVER(PARTITION BY ID_OBRINO_KOPF ORDER BY ID ASC) POS" &
                                                    " ,ID_ADR_AUSFUEHRENDE, BEMERKUNG" &
                                                    " FROM OBRINO_KOPF_AUSFUEHRENDE WHERE ID_OBRINO_KOPF=0" & IdOBRINO_Kopf)
        With gvAusfuhrendeData
            ' Columns are set up by field name. Any field not listed is hidden and also removed
            ' from the customization form, so users cannot bring it back.
            For i As Integer = 0 To .Columns.Count - 1
                Select Case .Columns(i).FieldName
                    Case "ID"
                        .Columns(i).Caption = ColStringGrid("11")
                        ' The ID column becomes a delete button that removes its row through
                        ' Delete_GridRow. It cannot take focus or be reached by tabbing.
                        .Columns(i).ColumnEdit = FormatButtonEdit("DELETE", Function() Delete_GridRow(gvAusfuhrendeData))
                        .Columns(i).OptionsColumn.AllowFocus = False
                        .Columns(i).OptionsColumn.TabStop = False
                    Case "POS"
                        .Columns(i).Caption = ColStringGrid("3143")
                        ColumnReadOnly(.Columns(i))
                    Case "ID_ADR_AUSFUEHRENDE"
                        .Columns(i).Caption = ColStringGrid("3090")
                        Dim select_string As String = "" : Dim where_string As String = ""
                        ' The executor lookup uses the same organisation filter mechanism as the
                        ' header address fields.
                        MainFromWhere("ADR_AUSFUHRENDE_HELP", select_string, where_string, CInt("0" & uchAclOrg.ValueID))
                        ' ISNULL stops a missing part from nulling the whole label; NUMMER 'A12'
                        ' with no short name shows "A12, ".
                        Dim cmdString As String = "SELECT DISTINCT ADR.ID, ISNULL(ADR.NUMMER,'') + ', ' + ISNULL(ADR.KURZBEZEICHNUNG,'') LANG" &
                                                  "  FROM " & select_string &
                                                  If(where_string = "", "", " WHERE " & where_string)
                        .Columns(i).ColumnEdit = FormatLookUpGridEdit(C_Data.Table(cmdString), "LANG")
                    Case "BEMERKUNG"
                        .Columns(i).Caption = ColStringGrid("3731")
                        .Columns(i).ColumnEdit = FormatColText(500)
                    Case Else
                        .Columns(i).Visible = False
                        .Columns(i).OptionsColumn.ShowInCustomizationForm = False
                End Select
            Next
        End With
        ' Grouping is cleared before ForceInitialize so the grid starts ungrouped.
        gvAusfuhrendeData.ClearGrouping()
        gcAusfuhrendeData.ForceInitialize()
        gvAusfuhrendeData.OptionsSelection.EnableAppearanceFocusedCell = False
    End Sub

#End Region

#Region "CloseNNN"

    ''' <summary>
    ''' While unsaved edits exist, the user is asked first. Yes triggers save, and the close is
    ''' cancelled if the button is still enabled afterwards, meaning the save did not go through. No
    ''' discards through the cancel button, but only for a stored record (id other than 0). Cancel
    ''' aborts the close.
    ''' </summary>
    Private Sub F_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If bbiSpeichern.Enabled Then
            Select Case C_MsgboxMeldung.Show("SI-GL-22")
                Case MsgBoxResult.Yes : bbiSpeichern.PerformClick() : If bbiSpeichern.Enabled Then e.Cancel = True : Exit Sub
                Case MsgBoxResult.No : If IdOBRINO_Kopf <> 0 Then bbiAbbrechen.PerformClick()
                Case MsgBoxResult.Cancel : e.Cancel = True : Exit Sub
            End Select
        End If

        ' The map-visibility toggle is remembered per user.
        c_LetzteWerte.setBitUser("GMAP_OBRINO_SHOW", tgsShowMap.Checked, C_SharedData.ID_User)

        ' The layout key includes the measure type, so each type keeps its own grid layouts.
        C_Position.SaveFormDX(Me, Name & "_" & Id_MassnahmeTyp,
                              {ucFlache.gcFlache,
                              ucFlache.gcQuasator,
                              ucFlache.gcGemarkung,
                              gcAusfuhrendeData,
                              ucGridGefahrdung.gcGefahrdungData,
                              ucGridSchutzobjekt.gcSchutzobjektData,
                              ucGridVerfahren.gcVerfahrenData,
                              ucGridWerkzeug.gcWerkzeugData,
                              ucDokumente.gcDoc})


        ' The sub-areas are closed before the custom add-on hook, the lock release and the MDI
        ' notification.
        Me.OBRINO_Plan_Close()
        Me.ArbeitsAuftrag_Close()
        Me.Vollzug_Close()

        ExecuteCustomAddon("CLOSE")
        ' Only editable sessions took a lock, so only they release it.
        If Not bolReadOnly Then C_Lock.LockOff("ID_OBRINO_KOPF", IdOBRINO_Kopf)
        If Not bolModal Then Call c_mdi.MDIFormClose(Me.Handle, bolChange, IdOBRINO_Kopf)
    End Sub

#End Region

#Region "Tabcontrol"

    ''' <summary>
    ''' The Nothing check skips the first selection made while the form is built. Later page changes
    ''' are refused while edits are unsaved. OBRINO_Plan_Init runs here, during the change, so the
    ''' plan page already holds its control when it appears.
    ''' </summary>
    Private Sub xtcOBRINO_SelectedPageChanging(sender As Object, e As TabPageChangingEventArgs) Handles xtcOBRINO.SelectedPageChanging
        If xtcOBRINO.SelectedTabPage IsNot Nothing Then
            e.Cancel = bbiSpeichern.Enabled
            If e.Page Is xtpPlan Then Call OBRINO_Plan_Init(True)
        End If
    End Sub

    Private Sub xtcOBRINO_SelectedPageChanged(sender As Object, e As TabPageChangedEventArgs) Handles xtcOBRINO.SelectedPageChanged
        If xtcOBRINO.SelectedTabPage IsNot Nothing Then
            ' After a completed switch, buttons are re-enabled only when no unsaved edit is
            ' pending.
            If Not bbiSpeichern.Enabled Then EnableButtons(True)
        End If
    End Sub

    ''' <summary>
    ''' Same guard for the main tabs. Each of the three sub-area pages builds its content through
    ''' its own Init(True) as the change begins.
    ''' </summary>
    Private Sub xtcMain_SelectedPageChanging(sender As Object, e As TabPageChangingEventArgs) Handles xtcMain.SelectedPageChanging
        If xtcMain.SelectedTabPage IsNot Nothing Then
            e.Cancel = bbiSpeichern.Enabled
            If e.Page Is xtpMainArbeitsauftrag Then
                Call ArbeitsAuftrag_Init(True)
            ElseIf e.Page Is xtpMainAuftrag Then
                Call Auftrag_Init(True)
            ElseIf e.Page Is xtpMainVollzug Then
                Call Vollzug_Init(True)
            End If
        End If
    End Sub

#End Region

End Class
