' Saves the HDS entry on this tab into HAB and its linked tables, and returns the saved row ID, or
' 0 when the save is stopped. ActionSave checks the required fields, Los, Polter and the value
' ranges. It resolves the KLST grouping and the Mantel path. Then it inserts or updates the HAB
' row, its Höhen data and HAB_ZUSATZ. Finally it recalculates every affected row and runs the
' custom procedures. Each early exit uses Return Nothing, which in an Integer function yields 0. A
' call that stops early has not written the main record, although a cancelled save of an existing
' row can still have deleted rows under a former KLST head.
Imports DevExpress.XtraEditors
Imports LanviVo.C_Layout
Imports LanviVo
Imports DorlaVex
Imports DorlaVex.C_Data
Imports WfpLocCore
Imports CalbeTra.c_format
Imports Microsoft.Data.SqlClient

Partial Public Class ucHabHDS
    Inherits XtraUserControl
    Implements IHabTabControls


    Public Function ActionSave() As Integer Implements IHabTabControls.ActionSave

        ' A record counts as new while Id_HDS is still 0. Id_HDS is overwritten after the insert,
        ' so this flag keeps the original state for the later branches.
        Dim newitem = Me.Id_HDS = 0

        ' Each form group is checked in turn. The first group whose RequiredCheckDX returns False
        ' ends the save with 0 before anything is written.
        If Not RequiredCheckDX("", ucCtrlHab1.gcForm) Then Return Nothing

        If Not RequiredCheckDX("", ucCtrlHab2.gcForm) Then Return Nothing

        If Not RequiredCheckDX("", ucCtrlHab3.gcForm) Then Return Nothing

        If Not RequiredCheckDX("", ucCtrlHab4.gcForm) Then Return Nothing

        If Not RequiredCheckDX("", ucCtrlFrei1.gcForm) Then Return Nothing

        If Not RequiredCheckDX("", ucCtrlFrei2.gcForm) Then Return Nothing

        ' Validate runs first so that the value still being edited in the active editor is
        ' validated before any control value below is read.
        Validate()

        ' This is captured before the insert. It is True only when the Kopf has no HAB rows yet.
        ' After wfp_HAB_INS the count would be at least 1, so checking later would always give
        ' False.
        Dim bFirstISA As Boolean = (C_Data.Table($"SELECT COUNT(ID) CNT FROM HAB where ID_HAB_KOPF ={IdHabKopf}").Rows(0)(0) = 0)

        ' The lookup only runs when sort, species and length are all filled.
        If uchHolzsorte.Value <> "" AndAlso uchHolzart.Value <> "" AndAlso ucnLaenge.Value <> "" Then
            ' This finds a TSP_LAENGENSORTE row whose IST_LNH matches the chosen Holzart and whose
            ' LAENGE_VON..LAENGE_BIS range contains the length. Its starting sort must be the
            ' chosen sort itself, or one of the starting sorts listed for the chosen sort via
            ' alias A. The length is written with InvariantCulture, so 4,5 becomes 4.5 in the SQL.
            Dim drArti As DataTable = C_Data.Table($"SELECT T_HOLZSORTE.ID,T_HOLZSORTE.KURZ,T_HOLZSORTE.LANG FROM TSP_LAENGENSORTE LEFT JOIN TSP_LAENGENSORTE A ON A.ID_T_HOLZSORTE_LANGEN = {CInt(uchHolzsorte.ValueID)} INNER JOIN T_HOLZART ON T_HOLZART.ID = {CInt(uchHolzart.ValueID)} INNER JOIN T_HOLZSORTE ON T_HOLZSORTE.ID = TSP_LAENGENSORTE.ID_T_HOLZSORTE_LANGEN WHERE TSP_LAENGENSORTE.IST_LNH = T_HOLZART.IST_LNH AND TSP_LAENGENSORTE.ID_T_HOLZSORTE_AUSGANG IN ({CInt(uchHolzsorte.ValueID)},A.ID_T_HOLZSORTE_AUSGANG) And {to_decimal(ucnLaenge.Value).ToString(System.Globalization.CultureInfo.InvariantCulture)} BETWEEN TSP_LAENGENSORTE.LAENGE_VON And TSP_LAENGENSORTE.LAENGE_BIS")
            ' Only the first matching row is used.
            If drArti.Rows.Count > 0 Then
                uchHolzsorte.ValueID = drArti.Rows(0)("ID").ToString
                uchHolzsorte.Value = drArti.Rows(0)("KURZ").ToString
                uchHolzsorte.ValueLong = drArti.Rows(0)("LANG").ToString
                ' The change handler and calcUfakt are called by hand after the sort is replaced,
                ' so values that depend on the sort are refreshed before they are saved.
                uchHolzsorte_ValueChanged()

                calcUfakt()
            End If
            drArti = Nothing
        End If

        ' A failed Los check shows the field caption in the message, moves focus to the field and
        ' ends with 0.
        If Not CheckLos(False) Then
            C_MssgBox.Meldung($"FE-G1-11{{{uctLosKopf.ValueCaption}}}", ucMssgBoxTyp.Critical)
            uctLosKopf.Focus()
            Return Nothing
        End If

        If Not CheckPolter(False) Then
            C_MssgBox.Meldung($"FE-G1-11{{{uctPolter.ValueCaption}}}", ucMssgBoxTyp.Critical)
            uctPolter.Focus()
            Return Nothing
        End If


        ' PrevIsStacked marks the chosen KLST as IST_KSTUCK, which makes this row a head.
        ' KlstIsStacked marks it as IST_FSTUCK, which makes this row a member that needs a head.
        Dim PrevIsStacked As Boolean = False
        Dim KlstIsStacked As Boolean = False

        Dim Id_HAB_KLST As Integer
        Dim sqlStr As String = ""
        If newitem Then
            ' For a new row the head link comes from the previous HDS row (ID_HDS_Prev). For an
            ' existing row it comes from the row's own data. A NULL link becomes 0. The nullable
            ' read tests for a value before the plain Integer read is made.
            Id_HAB_KLST = If(getRowDataValue(Of Integer?)(clItemHDS.ID_HDS_Prev, "ID_HAB_KLST").HasValue, getRowDataValue(Of Integer)(clItemHDS.ID_HDS_Prev, "ID_HAB_KLST"), 0)
        Else
            Id_HAB_KLST = If(getRowDataValue(Of Integer?)("ID_HAB_KLST").HasValue, getRowDataValue(Of Integer)("ID_HAB_KLST"), 0)
        End If


        If uchKlst.ValueID <> "" Then
            ' The code reads Rows(0) directly, so the lookup must have selected an existing T_KLST
            ' ID.
            Dim drProp As DataTable = C_Data.Table("SELECT IST_KSTUCK, IST_FSTUCK FROM T_KLST WHERE ID = " & CInt(uchKlst.ValueID))
            PrevIsStacked = drProp.Rows(0)("IST_KSTUCK")
            KlstIsStacked = drProp.Rows(0)("IST_FSTUCK")

            ' A member KLST without a head to attach to is rejected and the save ends with 0.
            If KlstIsStacked AndAlso Id_HAB_KLST = 0 Then
                C_MssgBox.Meldung($"FE-GL-35{{{uchKlst.ValueCaption}}}", ucMssgBoxTyp.Critical)
                uchKlst.Focus()
                Return Nothing
            End If
        End If

        ' For an existing head, this finds the other rows hanging under it whose DM is larger than
        ' the head's DM.
        If PrevIsStacked And Not newitem Then  '1 Put everything <= DM in KLST (max U-Durchm)
            sqlStr = $"SELECT ID FROM HAB WHERE ID_HAB_KOPF = {IdHabKopf} AND ID_HAB_KLST = {Id_HDS} AND ID <> {Id_HDS} AND DM > " & to_decimal(ucnDm.Value).ToString(System.Globalization.CultureInfo.InvariantCulture)

        ElseIf KlstIsStacked Then
            If newitem Then '2 Put everything BEFORE prev HDS in KLST (max U-Durchm)
                ' For a new member, this finds the head or any member of the same group whose DM
                ' is smaller than the entered DM.
                sqlStr = $"SELECT ID FROM HAB WHERE ID_HAB_KOPF = {IdHabKopf} AND (ID = {Id_HAB_KLST} OR ID_HAB_KLST = {Id_HAB_KLST} )  AND DM < " & to_decimal(ucnDm.Value).ToString(System.Globalization.CultureInfo.InvariantCulture)
            Else
                ' For an existing member, only the head and the members entered before it (a lower
                ' ID) are compared against its DM.
                sqlStr = $"SELECT ID FROM HAB WHERE ID_HAB_KOPF = {IdHabKopf} AND (ID = {Id_HAB_KLST} OR (ID_HAB_KLST = {Id_HAB_KLST} AND ID < {Id_HDS}))  AND DM < " & to_decimal(ucnDm.Value).ToString(System.Globalization.CultureInfo.InvariantCulture)
            End If
        End If

        ' This condition matches exactly the branches that filled sqlStr, so the query never runs
        ' empty. Without a DM value the check is skipped. Any hit asks the user. No ends with 0
        ' and focuses DM, Yes continues.
        If ((PrevIsStacked And Not newitem) Or KlstIsStacked) AndAlso ucnDm.Value <> "" Then
            If C_Data.Table(sqlStr).Rows.Count > 0 Then
                If C_MssgBox.Meldung("SI-HE-07", ucMssgBoxTyp.YesNo) = vbNo Then
                    ucnDm.Focus()
                    Return Nothing
                End If
            End If

        End If

        If ucnDm.Value <> "" Then
            ' A DM above 150 is not rejected. It is cleared, so the save goes on with an empty DM
            ' and DBNull is written later. For example, 160 is cleared, while 130 passes here and
            ' reaches the confirmation below.
            If to_decimal(ucnDm.Value) > 150 Then
                C_MssgBox.Meldung("IN-HE-24", ucMssgBoxTyp.Information)
                ucnDm.Value = ""
            End If
        End If

        If ucnDm.Value <> "" Then
            ' A DM below 10 or above 120 needs confirmation. For example, 8 or 130 asks, and 40
            ' passes silently.
            If to_decimal(ucnDm.Value) < 10 OrElse to_decimal(ucnDm.Value) > 120 Then
                If C_MssgBox.Meldung("SI-HE-07", ucMssgBoxTyp.YesNo) = vbNo Then
                    ucnDm.Focus()
                    Return Nothing
                End If
            End If
        End If


        If ucnLaenge.Value <> "" Then
            ' A length outside 2..25 needs confirmation. 2 and 25 themselves pass.
            If to_decimal(ucnLaenge.Value) < 2 OrElse to_decimal(ucnLaenge.Value) > 25 Then
                If C_MssgBox.Meldung("SI-HE-08", ucMssgBoxTyp.YesNo) = vbNo Then
                    ucnLaenge.Focus()
                    Return Nothing
                End If
            End If
        End If

        ' A piece count above 999 needs confirmation. An empty value skips the check.
        If ucnStk.Value <> "" AndAlso to_decimal(ucnStk.Value) > 999 Then
            If C_MssgBox.Meldung("SI-HE-09", ucMssgBoxTyp.YesNo) = vbNo Then
                ucnStk.Focus()
                Return Nothing
            End If
        End If

        ' When Mantel entry is allowed, the save only continues if this entry's Mantel already
        ' exists in HAB_MANTEL. In that case the Kubatur check is skipped. Otherwise, including an
        ' ID_Mantel of 0, the Mantel dialog is opened and the call returns 0 without saving.
        If AllowEnterMantel() Then
            If clItemHDS.ID_Mantel <> 0 Then
                If C_Data.Table($"Select TOP 1 ID FROM HAB_MANTEL WHERE MANTEL_ID = {clItemHDS.ID_Mantel}").Rows.Count <> 0 Then
                    GoTo setuUfakt
                End If
            End If
            OnActionMantelClick()

            Return Nothing
        End If
        ' Outside the Mantel path a Kubatur of 0 blocks the save, and focus goes to the Menge
        ' field.
        If to_decimal(ucnKubatur.Value) = 0 Then
            C_MssgBox.ucMssgBox(C_Loc.MeldungText("") & $"  [{ucnKubatur.ValueCaption}]", ucMssgBoxTyp.Critical)
            ucnMenge.Focus()
            Return Nothing
        End If


setuUfakt:


        ' This value is later passed to upd_hab_rech for every recalculated row.
        Dim bUFaktCalculated = False
        Dim bLOSChanged As Boolean
        If newitem Then

            ' The insert procedure returns the new ID in its first cell. From here on, Id_HDS
            ' points at the new row and all later writes target it.
            Id_HDS = C_Data.Table("wfp_HAB_INS",
                New SqlParameter() {ParBindInt32("ID_HAB_KOPF", Me.IdHabKopf), ParBindInt32("ID_USERS", C_SharedData.ID_User), ParBindInt32("ID_USERS_ANDERUNG", C_SharedData.ID_User)}
                ).Rows(0)(0)
            C_hab_Log.LogHds(C_hab_Log.LogAktion.INSERT, Id_HDS)
            bUFaktCalculated = False
            ' For a new row, any selected Los counts as a change, so a Los is assigned via
            ' HRDLosvorgabe when that is allowed.
            bLOSChanged = (uctLosKopf.Tag <> "")

            ' For a new row that follows a previous one, Kostenträger and Erlösgruppe are copied
            ' from that row when strfelder names them. With both names present the SET list is the
            ' two assignments joined by a comma.
            If (strfelder.Contains("uchKostentrager") OrElse strfelder.Contains("uchErlossGruppe")) AndAlso clItemHDS.ID_HDS_Prev > 0 Then
                sqlStr = ""
                If strfelder.Contains("uchKostentrager") Then
                    sqlStr = "HAB.ID_T_KLR_KOSTENTRAEGER = H.ID_T_KLR_KOSTENTRAEGER"
                End If
                If strfelder.Contains("uchErlossGruppe") Then
                    sqlStr = sqlStr & IIf(sqlStr = "", "", ",") & "HAB.ID_T_KLR_ERLOESGRUPPE = H.ID_T_KLR_ERLOESGRUPPE"
                End If

                sqlStr = $"UPDATE HAB Set {sqlStr} FROM HAB INNER JOIN HAB H On H.ID = {clItemHDS.ID_HDS_Prev} WHERE HAB.ID = {Id_HDS}"

                C_Data.ExecuteSQL(sqlStr)
            End If
        Else
            ' For an existing row this is True when the stored Los or Polter differs from the
            ' current selection, because the query then finds no row. An empty Tag is compared as
            ' IS NULL. For example, a stored Los 5 with Tag "7" gives True.
            bUFaktCalculated = C_Data.Table($"Select ID FROM HAB WHERE ID = {Id_HDS} And ID_LOS_KOPF" &
                    If(uctLosKopf.Tag <> "", " = " & CInt(uctLosKopf.Tag), " Is NULL") &
                    " And ID_POLTER" &
                    If(uctPolter.Tag <> "", " = " & CInt(uctPolter.Tag), " Is NULL")).Rows.Count = 0


            ' For an existing row, only a newly chosen Los that differs from the stored one
            ' counts. Clearing the Los gives False.
            bLOSChanged = If(uctLosKopf.Tag <> "", getRowData()("ID_LOS_KOPF").ToString() <> uctLosKopf.Tag, False)
            ' The row was a head according to its stored data, but the new KLST makes it neither
            ' head nor member. The rows under it would be left orphaned, so the user is asked to
            ' delete them.
            If Not PrevIsStacked AndAlso Not KlstIsStacked Then
                If getRowDataValue(Of Boolean)("IST_KSTUCK") Then
                    If C_Data.Table($"Select ID FROM HAB WHERE ID_HAB_KOPF = {IdHabKopf} And ID<>ID_HAB_KLST And ID_HAB_KLST = {Id_HDS}").Rows.Count > 0 Then
                        If C_MssgBox.Meldung("SI-HE-11", ucMssgBoxTyp.YesNo) = vbNo Then
                            uchKlst.Focus()
                            Return Nothing
                        End If
                        ' The query is repeated here to get the IDs to delete.
                        Dim dr As DataTable = C_Data.Table($"Select ID FROM HAB WHERE ID_HAB_KOPF = {IdHabKopf} And ID<>ID_HAB_KLST And ID_HAB_KLST = {Id_HDS}")
                        ' All member deletions run in one transaction. Any error rolls back every
                        ' deletion, shows the message and ends with 0.
                        C_Data.BeginTransaction()
                        Try
                            For i As Integer = 0 To dr.Rows.Count - 1
                                C_Data.ExecuteSQL("wfp_HAB_DEL",
                                New SqlParameter() {ParBindInt32("ID", dr.Rows(i)("ID")), ParBindInt32("ID_USERS", C_SharedData.ID_User)})
                            Next i
                            C_Data.Commit()

                        Catch ex As Exception
                            C_Data.Rollback()
                            C_MssgBox.Meldung("FE-GL-34{" & vbCrLf & ex.Message & "}", ucMssgBoxTyp.Critical)
                            Return Nothing
                        End Try
                        dr = Nothing
                    End If
                End If
            End If

        End If

        ' Import rows skip this whole block: the check procedure, the HAB update, the Auftrag
        ' copy, the Los assignment, Höhen and the head propagation. They only get HAB_ZUSATZ and
        ' the steps after it.
        If Not clItemHDS.ImportRow Then

            ' The check procedure's first cell, when not blank, is shown as information only and
            ' does not stop the save.
            Dim pROCRES = C_Data.Table("cust_wfp_HAB_PRUF", New SqlParameter() {
                           ParBindInt32("pID_HAB_KOPF", Me.IdHabKopf),
                           ParBindInt32("pID_USERS", C_SharedData.ID_User),
                           ParBindInt32("pID_ACL", C_SharedData.ID_ACL),
                           ParBindNVarCh("pHabTable", 12, "HAB"),
                           ParBindInt32("pID_HabTable", Me.Id_HDS)
                            })
            If pROCRES.Rows(0)(0).ToString().Trim() <> "" Then
                C_MssgBox.Meldung($"In-SP-01{{{pROCRES.Rows(0)(0).ToString()}}}", ucMssgBoxTyp.Information)
            End If

            If Not newitem Then
                C_hab_Log.LogHds(C_hab_Log.LogAktion.UPDATE, Id_HDS)
            End If


            ' This writes the HAB row keyed by ID = Id_HDS, passing either controls or literal
            ' values. ID_HAB_KLST gets the row's own ID for a head, the head's ID for a member,
            ' and NULL otherwise. For example, a head with ID 42 stores 42.
            ExecuteFormatSQL("HAB", "ID", Id_HDS,
                                    New Object(,) {
                           {"IMPORTIEREN", CInt("0")},
                           {"ID_T_HABART", uchHabart},
                           {"ID_T_ERFASSUNGSART", uchErfassungsart},
                           {"ERFASSUNGSART_GR", uctErfassungsgruppe},
                           {"ID_LOS_KOPF", If(uctLosKopf.Tag <> "", CInt(uctLosKopf.Tag), "")},
                           {"ID_POLTER", If(uctPolter.Tag <> "", CInt(uctPolter.Tag), "")},
                           {"NUMMER", ucnStammNr},
                           {"ID_T_HOLZART", uchHolzart},
                           {"ID_T_HOLZSORTE", uchHolzsorte},
                           {"ID_T_GKL", uchGkl},
                           {"TROCKEN", ucnTrocken},
                           {"ZOPFDURCHMESSER", ucnZopfdurchmesser},
                           {"ID_T_STKL", uchStkl},
                           {"RINDE_WERT", ucnRindeWert},
                           {"RINDE_PROZENT", If(tsRindeProzent.IsOn, 1, 0)},
                           {"LAENGE", ucnLaenge},
                           {"DM", If(ucnDm.Value <> "", CInt(ucnDm.Value), DBNull.Value)},
                           {"STK", ucnStk},
                           {"UFAKT", ucnUFakt},
                           {"MANUEL_KUBATUR_UFAKT", If(tsUFakt.IsOn, 1, 0)},
                           {"MENGE", ucnMenge},
                           {"ID_T_KLST", uchKlst},
                           {"ID_T_NA", uchNA},
                           {"ID_T_KALAMITAET", uchKalamitat},
                           {"ID_T_QUASATOR", uchQuasator},
                           {"ID_T_GEMARKUNG", uchGemarkung},
                           {"ABFRACHTUNGS_ORT", uctAbfOrtNameHAB},
                           {"KUBATUR", ucnKubatur},
                           {"ID_T_FARBE", uchFarbe},
                           {"ID_T_ME", uchMe},
                           {"ID_T_RINDENKENNZ", uchRindenkennz},
                           {"ID_OBRINO_KOPF", uchObrinoMassnahme},
                           {"ID_T_KLR_BETRIEBSNR", uchBetriebsNrHab},
                           {"ID_T_KLR_PROJEKT", uchProjektHab},
                           {"ID_T_KLR_KOSTENTRAEGER", uchKostentragerHab},
                           {"ID_T_KLR_ERLOESGRUPPE", uchErlossGruppeHab},
                            {"ID_AUFTRAG_KOPF", uchAuftrag_Kopf},
                           {"BEMERKUNG", ucRTFBemerkungHab},
                           {"DATUM_ANDERUNG", "GETDATE()"},
                           {"ID_USERS_ANDERUNG", C_SharedData.ID_User},
                           {"MENGE_RM", If(cl_Menge.RM.Menge <> "", CDec(cl_Menge.RM.Menge), "")},
                           {"MENGE_ATTO", If(cl_Menge.ATTO.Menge <> "", CDec(cl_Menge.ATTO.Menge), "")},
                           {"MENGE_SRM", If(cl_Menge.SRM.Menge <> "", CDec(cl_Menge.SRM.Menge), "")},
                           {"MENGE_MWH", If(cl_Menge.MWH.Menge <> "", CDec(cl_Menge.MWH.Menge), "")},
                           {"MENGE_TRANSP", If(cl_Menge.TRANSP.Menge <> "", CDec(cl_Menge.TRANSP.Menge), "")},
                           {"MENGE_LUTRO", If(cl_Menge.LUTRO.Menge <> "", CDec(cl_Menge.LUTRO.Menge), "")},
                           {"UFAKT_RM", If(cl_Menge.RM.Ufakt <> "", CDec(cl_Menge.RM.Ufakt), "")},
                           {"UFAKT_ATTO", If(cl_Menge.ATTO.Ufakt <> "", CDec(cl_Menge.ATTO.Ufakt), "")},
                           {"UFAKT_SRM", If(cl_Menge.SRM.Ufakt <> "", CDec(cl_Menge.SRM.Ufakt), "")},
                           {"UFAKT_MWH", If(cl_Menge.MWH.Ufakt <> "", CDec(cl_Menge.MWH.Ufakt), "")},
                           {"UFAKT_TRANSP", If(cl_Menge.TRANSP.Ufakt <> "", CDec(cl_Menge.TRANSP.Ufakt), "")},
                           {"UFAKT_LUTRO", If(cl_Menge.LUTRO.Ufakt <> "", CDec(cl_Menge.LUTRO.Ufakt), "")},
                           {"MANUEL_RM_UFAKT", If(cl_Menge.RM.Manual, 1, 0)},
                           {"MANUEL_ATTO_UFAKT", If(cl_Menge.ATTO.Manual, 1, 0)},
                           {"MANUEL_SRM_UFAKT", If(cl_Menge.SRM.Manual, 1, 0)},
                           {"MANUEL_MWH_UFAKT", If(cl_Menge.MWH.Manual, 1, 0)},
                           {"MANUEL_TRANSP_UFAKT", If(cl_Menge.TRANSP.Manual, 1, 0)},
                           {"MANUEL_LUTRO_UFAKT", If(cl_Menge.LUTRO.Manual, 1, 0)},
                           {"LKW_BRUTTO_TO", ucnLKW_Brutto},
                           {"LKW_TARA_TO", ucnLKW_Tara},
                           {"SCHALE_BRUTTO_G", ucnSchale_Brutto},
                           {"SCHALE_NETTO_G", ucnSchale_Netto},
                           {"HAB_MANTEL_ID", If(clItemHDS.ID_Mantel <> 0, clItemHDS.ID_Mantel, DBNull.Value)},
                           {"ID_HAB_KLST", If(Not PrevIsStacked, If(Not KlstIsStacked, DBNull.Value, Id_HAB_KLST), Id_HDS)}
                                    })

            ' Auftrag data is copied only for a new row that has an Auftrag selected, and only
            ' after the user confirms. UpdateHabRechdataFromAuftrag is limited to this row by the
            ' filter "HAB.ID = n".
            If clItemHDS.AuftragCopyOnNew Then
                If newitem AndAlso uchAuftrag_Kopf.ValueID <> "" AndAlso C_MssgBox.Meldung("SI-HE-18", ucMssgBoxTyp.YesNo) = vbYes Then

                    Dim rd As DataTable = C_Data.Table("cust_wfp_AUFTRAG_HAB", New SqlParameter() {
                         ParBindInt32("pID_HAB_KOPF", Me.IdHabKopf),
                         ParBindInt32("pID_AUFTRAG_KOPF", 0),
                         ParBindInt32("pID_USERS", C_SharedData.ID_User),
                         ParBindInt32("pID_ACL", C_SharedData.ID_ACL)
                         })
                    If rd.Rows.Count > 0 AndAlso rd.Columns.Count > 0 Then
                        If rd.Rows(0)(0).ToString().Trim() <> "" Then
                            C_MssgBox.ucMssgBox(rd.Rows(0)(0).ToString(), ucMssgBoxTyp.Information)
                        End If
                    End If
                    rd = Nothing

                    c_hab.UpdateHabRechdataFromAuftrag(CInt(uchAuftrag_Kopf.ValueID),
                       "HAB.ID = " & Id_HDS)
                End If
            End If


            ' A Los is assigned only when the Los changed and Los creation is allowed for this
            ' entry.
            If bLOSChanged AndAlso clItemHDS.AllowEnterLosNeubildung Then
                HRDLosvorgabe(Id_HDS)
            End If

            ' drVarHoehen holds the Höhen head. When Höhen entry is allowed, the head and its
            ' heights are written. Otherwise an existing head and its rows are deleted.
            If drVarHoehen IsNot Nothing Then
                If AllowEnterHoehen() Then
                    ' Prefixing "0" turns a NULL ID into 0 and leaves a real ID unchanged, so "15"
                    ' becomes "015", which is 15.
                    Dim id As Integer = CInt("0" & drVarHoehen("ID").ToString())
                    '2 insert Höhen Kopf
                    ExecuteFormatSQL("HAB_HOEHEN_KOPF", "ID", id,
                        New Object(,) {{"LANG_V", drVarHoehen("LANG_V")},
                        {"LANG_A_V", drVarHoehen("LANG_A_V")},
                                         {"LANG_B_V", drVarHoehen("LANG_B_V")},
                                         {"HOEHE_B_V", drVarHoehen("HOEHE_B_V")},
                                         {"LANG_H", drVarHoehen("LANG_H")},
                                         {"LANG_A_H", drVarHoehen("LANG_A_H")},
                                         {"LANG_B_H", drVarHoehen("LANG_B_H")},
                                         {"HOEHE_B_H", drVarHoehen("HOEHE_B_H")},
                                         {"VOL_C", drVarHoehen("VOL_C")},
                                         {"REDFAKTOR", drVarHoehen("REDFAKTOR")},
                                         {"SEKT_LANG_V", drVarHoehen("SEKT_LANG_V")},
                                         {"SEKT_LANG_H", drVarHoehen("SEKT_LANG_H")}
                                    })
                    ' Höhen Daten nach Kopf einfügen
                    Dim HoeheArr As New ArrayList
                    ' The existing height rows are read in ID order so that they can be reused in
                    ' order.
                    Dim dr As DataTable = C_Data.Table($"Select ID FROM HAB_HOEHEN WHERE ID_HAB_HOEHEN_KOPF = {id} ORDER BY ID")
                    For i As Integer = 0 To dr.Rows.Count - 1
                        HoeheArr.Add(dr.Rows(i)("ID"))
                    Next i
                    dr = Nothing
                    ' Each non-zero height reuses the oldest remaining stored row, or is inserted
                    ' when none is left. For example, 3 stored rows and 2 heights give 2 updates,
                    ' leaving 1 row to delete. 1 stored row and 3 heights give 1 update and 2
                    ' inserts.
                    For i As Integer = 0 To dtHoehen.Rows.Count - 1
                        If dtHoehen.Rows(i)("HEIGHT").ToString <> "" AndAlso dtHoehen.Rows(i)("HEIGHT") <> 0 Then
                            If HoeheArr.Count > 0 Then
                                ' The comma is replaced by a dot so the height is a valid SQL
                                ' number.
                                sqlStr = "UPDATE HAB_HOEHEN Set HEIGHT = " & dtHoehen.Rows(i)("HEIGHT").ToString.Replace(",", ".") & ",IST_HINTEN = " & IIf(CBool(dtHoehen.Rows(i)("IST_HINTEN")), 1, 0) &
                                          " WHERE ID = " & HoeheArr(0)
                                HoeheArr.Remove(HoeheArr(0))
                            Else
                                sqlStr = "INSERT INTO HAB_HOEHEN (ID_HAB_HOEHEN_KOPF,HEIGHT,IST_HINTEN) VALUES (" & id & "," & dtHoehen.Rows(i)("HEIGHT").ToString.Replace(",", ".") &
                                    "," & IIf(CBool(dtHoehen.Rows(i)("IST_HINTEN")), 1, 0) & ")"
                            End If
                            C_Data.ExecuteSQL(sqlStr)
                        End If
                    Next i


                    ' Stored rows not reused by a height are removed, so the table matches
                    ' dtHoehen.
                    For i As Integer = 0 To HoeheArr.Count - 1
                        sqlStr = "DELETE FROM HAB_HOEHEN WHERE ID = " & HoeheArr(i)
                        C_Data.ExecuteSQL(sqlStr)
                    Next
                    WriteHoehen(id, Id_HDS)
                Else
                    If Not IsDBNull(drVarHoehen("ID")) Then
                        ' Rows that reference the head are deleted before the head itself.
                        C_Data.ExecuteSQL("DELETE FROM HAB_HOEHEN_HAB  WHERE ID_HAB_HOEHEN_KOPF = " & drVarHoehen("ID"))
                        C_Data.ExecuteSQL("DELETE FROM HAB_HOEHEN      WHERE ID_HAB_HOEHEN_KOPF = " & drVarHoehen("ID"))
                        C_Data.ExecuteSQL("DELETE FROM HAB_HOEHEN_KOPF WHERE ID = " & drVarHoehen("ID"))
                    End If
                End If
            End If

            ' For a head, the shared fields are copied to every row whose ID_HAB_KLST is this ID.
            ' This includes the head, which was just given its own ID as its link.
            If PrevIsStacked Then
                ExecuteFormatSQL("HAB", "ID_HAB_KLST", Id_HDS,
                                    New Object(,) {
                           {"ID_T_HABART", uchHabart},
                           {"ID_T_ERFASSUNGSART", uchErfassungsart},
                           {"ID_LOS_KOPF", If(uctLosKopf.Tag <> "", CInt(uctLosKopf.Tag), "")},
                           {"ID_POLTER", If(uctPolter.Tag <> "", CInt(uctPolter.Tag), "")},
                           {"NUMMER", ucnStammNr},
                           {"ID_T_HOLZART", uchHolzart},
                           {"ID_T_HOLZSORTE", uchHolzsorte},
                           {"ID_T_QUASATOR", uchQuasator},
                           {"ID_T_GEMARKUNG", uchGemarkung},
                           {"ID_T_FARBE", uchFarbe},
                           {"ID_T_KLR_PROJEKT", uchProjektHab},
                           {"ID_T_KLR_BETRIEBSNR", uchBetriebsNrHab},
                           {"ID_OBRINO_KOPF", uchObrinoMassnahme},
                           {"ID_T_KLR_KOSTENTRAEGER", uchKostentragerHab},
                           {"ID_T_KLR_ERLOESGRUPPE", uchErlossGruppeHab},
                           {"ID_AUFTRAG_KOPF", uchAuftrag_Kopf},
                           {"DATUM_ANDERUNG", "GETDATE()"},
                           {"ID_USERS_ANDERUNG", C_SharedData.ID_User}
                                    })

            End If
        End If

        ' HAB_ZUSATZ is keyed by ID_HAB and is written for import rows as well.
        ExecuteFormatSQL("HAB_ZUSATZ", "ID_HAB", Id_HDS,
                                    New Object(,) {
                           {"ID_T_RELTABLE1", uchRelTable1Hab},
                           {"ID_T_RELTABLE2", uchRelTable2Hab},
                           {"ID_T_RELTABLE3", uchRelTable3Hab},
                           {"ID_T_RELTABLE4", uchRelTable4Hab},
                           {"ID_T_RELTABLE5", uchRelTable5Hab},
                           {"FREIDATUM1", ucdFreiDatum1Hab},
                           {"FREIDATUM2", ucdFreiDatum2Hab},
                           {"FREIDATUM3", ucdFreiDatum3Hab},
                           {"FREIDATUM4", ucdFreiDatum4Hab},
                           {"FREIDATUM5", ucdFreiDatum5Hab},
                           {"FREINUM1", ucnFreiNum1Hab},
                           {"FREINUM2", ucnFreiNum2Hab},
                           {"FREINUM3", ucnFreiNum3Hab},
                           {"FREINUM4", ucnFreiNum4Hab},
                           {"FREINUM5", ucnFreiNum5Hab},
                           {"FREITEXT1", uctFreiText1Hab},
                           {"FREITEXT2", uctFreiText2Hab},
                           {"FREITEXT3", uctFreiText3Hab},
                           {"FREITEXT4", uctFreiText4Hab},
                           {"FREITEXT5", uctFreiText5Hab},
                           {"FREIBIT1", uccFreiBit1Hab},
                           {"FREIBIT2", uccFreiBit2Hab},
                           {"FREIBIT3", uccFreiBit3Hab},
                           {"FREIBIT4", uccFreiBit4Hab},
                           {"FREIBIT5", uccFreiBit5Hab}
                                    })


        If AllowEnterMantel() Then
            c_hab.MantelWriteGroups(clItemHDS.ID_Mantel, Id_HDS, ucnTrocken.Value, clItemHDS.MantelStuck, clItemHDS.MengeRundungEinzel)
        End If

        ' Only the first HAB row of a Kopf takes over calculation data from the Kopf, using the
        ' flag captured before the insert.
        If bFirstISA Then
            c_hab.UpdHabRechDataFromKopf(Me.IdHabKopf, Id_HDS)
        End If

        ' Recalculation covers this row alone, or every row of the same Mantel when a Mantel is
        ' set.
        sqlStr = "SELECT ID FROM HAB WHERE "
        If clItemHDS.ID_Mantel = 0 Then
            sqlStr = sqlStr & "ID = " & Id_HDS
        Else
            sqlStr = sqlStr & "HAB_MANTEL_ID = " & clItemHDS.ID_Mantel
        End If

        Dim drArr As DataTable = C_Data.Table(sqlStr)
        For i As Integer = 0 To drArr.Rows.Count - 1
            ' Each row is recalculated before its update procedure and the SPEICHERN procedure
            ' run.
            c_hab.upd_hab_rech(CInt(drArr.Rows(i)("ID")), bUFaktCalculated)
            Dim pROCRES = C_Data.Table("cust_wfp_HAB_UPD", New SqlParameter() {
                           ParBindInt32("pID_HAB_KOPF", Me.IdHabKopf),
                           ParBindInt32("pID_USERS", C_SharedData.ID_User),
                           ParBindInt32("pID_ACL", C_SharedData.ID_ACL),
                           ParBindNVarCh("pHabTable", 12, "HAB"),
                           ParBindInt32("pID_HabTable", drArr.Rows(i)("ID"))
                            })
            If pROCRES.Rows(0)(0).ToString().Trim() <> "" Then
                C_MssgBox.ucMssgBox(pROCRES.Rows(0)(0).ToString(), ucMssgBoxTyp.Information)
            End If

            ' When the SPEICHERN procedure fails, the loop stops and 0 is returned. Rows already
            ' processed stay written, and EnableButtons is not reached.
            If Not runCustProc("SPEICHERN", CInt(drArr.Rows(i)("ID"))) Then
                Return Nothing
            End If

        Next i

        drArr = Nothing
        EnableButtons(True)

        ' The row ID is returned only on this full path. Every earlier exit returns 0.
        Return Id_HDS

    End Function


End Class
