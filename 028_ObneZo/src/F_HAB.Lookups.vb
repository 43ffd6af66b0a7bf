' Fills the lookup lists of the F_HAB form's picker controls and handles showing and closing the
' form. Each ValueDataSource handler builds a SELECT of an ID plus two text columns and passes it,
' with its control, to C_Comm.uchSQL. The OBRINO, Erloesgruppe and Kostentraeger lists narrow to
' entries linked to the Auftrag chosen in uchAuftrag_Kopf. The uchHolzart, uchGkl and uchStkl
' lists depend on uchHolzsorte, which in turn depends on uchErfassungsart, so a new Holzsorte
' rechecks its dependents. Closing may save, may update linked Auftrag data, then stores grid
' layouts, releases the lock and reports to the MDI parent.
Imports DevExpress.XtraGrid
Imports CalbeTra
Imports CalneRio
Imports WfpNGgen
Imports LanviVo
Imports DorlaVex
Imports ObraBex

Partial Class F_HAB
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private Sub uchObrinoMassnahme_ValueDataSource() Handles uchObrinoMassnahme.ValueDataSource

        Dim strSql As String = ""

        ' With no Auftrag chosen, every released OBRINO_KOPF row (DATUM_FREIGABE set) is offered,
        ' limited by the ACL fragment for the header's AclID. With one chosen, only rows linked
        ' through AUFTRAG_OBRINO_MASSNAHME are offered, and no ACL fragment is applied.
        If uchAuftrag_Kopf.ValueID = "" Then

            strSql = "SELECT OBRINO_KOPF.ID , OBRINO_KOPF.NAME KURZ,OBRINO_KOPF.BEMERKUNG LANG " & _
                           " FROM OBRINO_KOPF " & _
                          " left join T_OBRINO_MASSNAHMEN on T_OBRINO_MASSNAHMEN.ID = OBRINO_KOPF.ID_T_OBRINO_MASSNAHMEN" & _
                           " WHERE OBRINO_KOPF.DATUM_FREIGABE IS NOT NULL " & _
                          C_Selection.ACL("OBRINO_KOPF", CInt("0" & ucHabKopf.AclID)) & _
                          " ORDER BY T_OBRINO_MASSNAHMEN.LANG, OBRINO_KOPF.NAME "

        Else

            strSql = "SELECT OBRINO_KOPF.ID , OBRINO_KOPF.NAME KURZ,OBRINO_KOPF.BEMERKUNG LANG " & _
                           " FROM OBRINO_KOPF " & _
                          " INNER JOIN AUFTRAG_OBRINO_MASSNAHME On AUFTRAG_OBRINO_MASSNAHME.ID_OBRINO_KOPF = OBRINO_KOPF.ID" & _
                          " left join T_OBRINO_MASSNAHMEN on T_OBRINO_MASSNAHMEN.ID = OBRINO_KOPF.ID_T_OBRINO_MASSNAHMEN" & _
                          " WHERE AUFTRAG_OBRINO_MASSNAHME.ID_AUFTRAG_KOPF = 0" & CLng(Val(uchAuftrag_Kopf.ValueID)) & _
                          " AND OBRINO_KOPF.DATUM_FREIGABE IS NOT NULL " & _
                          " ORDER BY T_OBRINO_MASSNAHMEN.LANG, OBRINO_KOPF.NAME "
        End If

        LanviVo.C_Comm.uchSQL(uchObrinoMassnahme, strSql)
    End Sub

    Private Sub uchErlossGruppe_ValueDataSource() Handles uchErlossGruppeHab.ValueDataSource

        Dim strSql As String

        If uchAuftrag_Kopf.ValueID = "" Then

            ' Rows without ID_ACL are always allowed. Mid(...,6) drops the first five characters
            ' of the ACL fragment, which the OBRINO query appends straight after another
            ' condition, so the rest can stand alone after OR.
            strSql = "SELECT T_KLR_ERLOESGRUPPE.ID, T_KLR_ERLOESGRUPPE.NUMMER,T_KLR_ERLOESGRUPPE.LANG FROM T_KLR_ERLOESGRUPPE WHERE T_KLR_ERLOESGRUPPE.UNZULASSIG = 0 AND (T_KLR_ERLOESGRUPPE.ID_ACL IS NULL OR " & Mid(C_Selection.ACL("T_KLR_ERLOESGRUPPE", ucHabKopf.AclID), 6) & ") ORDER BY T_KLR_ERLOESGRUPPE.LDNR"

        Else

            ' Only groups linked to the chosen Auftrag through AUFTRAG_T_KLR_ERLOESGRUPPE are
            ' offered, and the ACL test is not applied in this branch.
            strSql = "SELECT T_KLR_ERLOESGRUPPE.ID,  T_KLR_ERLOESGRUPPE.NUMMER,T_KLR_ERLOESGRUPPE.LANG FROM T_KLR_ERLOESGRUPPE INNER JOIN AUFTRAG_T_KLR_ERLOESGRUPPE On AUFTRAG_T_KLR_ERLOESGRUPPE.ID_T_KLR_ERLOESGRUPPE = T_KLR_ERLOESGRUPPE.ID WHERE AUFTRAG_T_KLR_ERLOESGRUPPE.ID_AUFTRAG_KOPF = 0" & CLng(Val(uchAuftrag_Kopf.ValueID)) & " AND T_KLR_ERLOESGRUPPE.UNZULASSIG = 0 ORDER BY T_KLR_ERLOESGRUPPE.LDNR"

        End If
        LanviVo.C_Comm.uchSQL(uchErlossGruppeHab, strSql)

    End Sub

    Private Sub uchKostentrager_ValueDataSource() Handles uchKostentragerHab.ValueDataSource

        Dim strSql As String

        ' This uses the same two-way choice as the Erloesgruppe list, built on the
        ' T_KLR_KOSTENTRAEGER tables.
        If uchAuftrag_Kopf.ValueID = "" Then

            strSql = "SELECT T_KLR_KOSTENTRAEGER.ID, T_KLR_KOSTENTRAEGER.NUMMER,T_KLR_KOSTENTRAEGER.LANG FROM T_KLR_KOSTENTRAEGER WHERE T_KLR_KOSTENTRAEGER.UNZULASSIG = 0 AND (T_KLR_KOSTENTRAEGER.ID_ACL IS NULL OR " & Mid(C_Selection.ACL("T_KLR_KOSTENTRAEGER", ucHabKopf.AclID), 6) & ") ORDER BY T_KLR_KOSTENTRAEGER.LDNR"

        Else

            strSql = "SELECT T_KLR_KOSTENTRAEGER.ID,  T_KLR_KOSTENTRAEGER.NUMMER,T_KLR_KOSTENTRAEGER.LANG FROM T_KLR_KOSTENTRAEGER INNER JOIN AUFTRAG_T_KLR_KOSTENTRAEGER On AUFTRAG_T_KLR_KOSTENTRAEGER.ID_T_KLR_KOSTENTRAEGER = T_KLR_KOSTENTRAEGER.ID WHERE AUFTRAG_T_KLR_KOSTENTRAEGER.ID_AUFTRAG_KOPF = 0" & CLng(Val(uchAuftrag_Kopf.ValueID)) & " AND T_KLR_KOSTENTRAEGER.UNZULASSIG = 0 ORDER BY T_KLR_KOSTENTRAEGER.LDNR"

        End If

        LanviVo.C_Comm.uchSQL(uchKostentragerHab, strSql)

    End Sub

    Private Sub uchBetriebsNrHab_ValueChanged() Handles uchBetriebsNrHab.ValueChanged

    End Sub

    ' Adresse

    Private Sub uchWaldbesitzerLos_ValueDataSource() Handles uchWaldbesitzerLos.ValueDataSource

        Dim strFrom As String = ""
        Dim strWhere As String = ""

        ' MainFromWhere is expected to fill strFrom and strWhere for the ADR_WALDB_HELP selection
        ' under the header's AclID.
        C_Selection.MainFromWhere("ADR_WALDB_HELP", strFrom, strWhere, ucHabKopf.AclID)

        ' WHERE is added only when a condition came back, so an empty strWhere yields an
        ' unfiltered SELECT over strFrom.
        C_Comm.uchSQL(uchWaldbesitzerLos, "SELECT ADR.ID, ADR.NUMMER, ADR.KURZBEZEICHNUNG FROM " & strFrom &
                      IIf(strWhere = "", "", " WHERE " & strWhere))
    End Sub

    Private Sub uchWaldbesitzerLos_ValuePressCtrl() Handles uchWaldbesitzerLos.ValuePressCtrl

        Dim frm As New F_Adresse_Suchen
        ' Run starts the search from the current ValueID. Only a True result sets
        ' ValuePressCtrlOK, and the search form is disposed either way.
        If frm.Run(uchWaldbesitzerLos.ValueID, "ADR_WALDB_HELP", ucHabKopf.AclID) Then
            uchWaldbesitzerLos.ValuePressCtrlOK = "ID"
        End If
        frm.Dispose()

    End Sub

    Private Sub uchHolzart_ValueDataSource() Handles uchHolzart.ValueDataSource

        Dim strSql As String

        ' The WHERE test on the link column keeps only types linked to the chosen Holzsorte. With
        ' no Holzsorte chosen, Val gives 0 and the filter becomes "= 00". ISNULL treats a missing
        ' UNZULASSIG as allowed.
        strSql = " SELECT T_HOLZART.ID, T_HOLZART.KURZ,T_HOLZART.LANG " &
                 "  FROM T_HOLZART " &
                 " LEFT JOIN TSP_HS_HA ON ID_T_HOLZART = T_HOLZART.ID" &
                 " WHERE ISNULL(T_HOLZART.UNZULASSIG, 0) = 0 And ID_T_HOLZSORTE = 0" & CLng(Val(uchHolzsorte.ValueID)) &
                 " ORDER BY T_HOLZART.LDNR "
        C_Comm.uchSQL(uchHolzart, strSql)

    End Sub

    Private Sub uchGkl_ValueDataSource() Handles uchGkl.ValueDataSource

        Dim strSql As String

        ' This follows the same pattern as uchHolzart, linked through TSP_HS_GKL.
        strSql = " SELECT T_GKL.ID, T_GKL.KURZ,T_GKL.LANG " &
                 "  FROM T_GKL " &
                 " LEFT JOIN TSP_HS_GKL ON ID_T_GKL = T_GKL.ID" &
                 " WHERE ISNULL(T_GKL.UNZULASSIG, 0) = 0 And ID_T_HOLZSORTE = 0" & CLng(Val(uchHolzsorte.ValueID)) &
                 " ORDER BY T_GKL.LDNR "
        C_Comm.uchSQL(uchGkl, strSql)

    End Sub

    Private Sub uchStkl_ValueDataSource() Handles uchStkl.ValueDataSource

        Dim strSql As String

        ' This follows the same pattern, linked through TSP_HS_STKL.
        strSql = " SELECT T_STKL.ID, T_STKL.KURZ,T_STKL.LANG " &
                 "  FROM T_STKL " &
                 " LEFT JOIN TSP_HS_STKL ON ID_T_STKL = T_STKL.ID" &
                 " WHERE ISNULL(T_STKL.UNZULASSIG, 0) = 0 And ID_T_HOLZSORTE = 0" & CLng(Val(uchHolzsorte.ValueID)) &
                 " ORDER BY T_STKL.LDNR "
        C_Comm.uchSQL(uchStkl, strSql)

    End Sub

    Private Sub uchHolzsorte_ValueDataSource() Handles uchHolzsorte.ValueDataSource

        Dim strSql As String

        ' This list is filtered by uchErfassungsart rather than uchHolzsorte, so it sits one level
        ' above the uchHolzart, uchGkl and uchStkl lists.
        strSql = " SELECT T_HOLZSORTE.ID, T_HOLZSORTE.KURZ,T_HOLZSORTE.LANG " &
                 "  FROM T_HOLZSORTE " &
                 " LEFT JOIN TSP_ERFASSART_HS ON ID_T_HOLZSORTE = T_HOLZSORTE.ID" &
                 " WHERE ISNULL(T_HOLZSORTE.UNZULASSIG, 0) = 0 And ID_T_ERFASSUNGSART = 0" & CLng(Val(uchErfassungsart.ValueID)) &
                 " ORDER BY T_HOLZSORTE.LDNR "
        C_Comm.uchSQL(uchHolzsorte, strSql)

    End Sub

    Private Sub uchRindenkennz_ValueDataSource() Handles uchRindenkennz.ValueDataSource

        Dim strSql As String

        ' This list is also keyed on uchErfassungsart, via TSP_ERFASSART_RINDENKZ.
        strSql = " SELECT T_RINDENKENNZ.ID, T_RINDENKENNZ.KURZ,T_RINDENKENNZ.LANG " &
                 "  FROM T_RINDENKENNZ " &
                 " LEFT JOIN TSP_ERFASSART_RINDENKZ ON ID_T_RINDENKENNZ = T_RINDENKENNZ.ID" &
                 " WHERE ISNULL(T_RINDENKENNZ.UNZULASSIG, 0) = 0 And ID_T_ERFASSUNGSART = 0" & CLng(Val(uchErfassungsart.ValueID)) &
                 " ORDER BY T_RINDENKENNZ.LDNR "
        C_Comm.uchSQL(uchRindenkennz, strSql)

    End Sub


    Private Sub uchHolzsorte_ValueChanged() Handles uchHolzsorte.ValueChanged

        ' RefreshEingabePlicht runs first. Then the three controls whose lists are filtered by
        ' Holzsorte are rechecked against the new filter, and CalculateStkl runs last.
        RefreshEingabePlicht()

        uchGkl.ValueCheck()
        uchStkl.ValueCheck()
        uchHolzart.ValueCheck()
        CalculateStkl()

    End Sub

    Private Sub F_HAB_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown

        ' An IdHabKopf of 0 starts input at uchHabart; otherwise only the form itself takes focus.
        If IdHabKopf = 0 Then
            uchHabart.Focus()
        Else
            Focus()
        End If

    End Sub

    Private Sub F_HAB_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        Dim a As Integer

        ' The save prompt appears only while the save button is enabled.
        If bbiSpeichern.Enabled Then

            Select Case C_MsgboxMeldung.Show("SI-GL-22") 'Vor dem schliessen Speichern?
                Case MsgBoxResult.Yes
                    bbiSpeichern.PerformClick()
                    ' If the save button is still enabled after the click, the save did not
                    ' finish, so closing is cancelled and nothing below runs.
                    If bbiSpeichern.Enabled Then
                        e.Cancel = True
                        Exit Sub
                    End If
                Case MsgBoxResult.No
                    ' Abbrechen is clicked only for a nonzero IdHabKopf.
                    If IdHabKopf <> 0 Then
                        bbiAbbrechen.PerformClick() 'Masken L_Lock aufheben
                    End If
                Case MsgBoxResult.Cancel
                    e.Cancel = True
                    Exit Sub
            End Select

        End If

        ' This notice does not stop the close; it is reached on every path not cancelled above.
        If KstuckOhneFstuck() Then
            C_MssgBox.Meldung("IN-HE-06", ucMssgBoxTyp.Info, "", "") ' Es sind Kanteneinschnitte vorhanden!! 
        End If

        Dim dttAuftrag As DataTable

        ' Read-only forms skip the contract price and Auftrag updates here, and also skip LockOff
        ' further down.
        If Not bolReadOnly Then
            If C_Optionen.GetNumber("VERTRAGPREISE_AKTUALIS") <> 0 Then
                ' This runs only when option VERTRAGPREISE_AKTUALIS is nonzero, and it is limited
                ' to HAB rows of this header.
                Call c_hab.SetVertragArray(Me, "HAB.ID_HAB_KOPF = " & IdHabKopf, 0, "HAB")
            End If

            If C_Optionen.GetNumber("HAB_AKTUALIS_AUFTRAG") <> 0 Then
                ' Prüfen, ob Los_Kopf Daten auch in Auftrag vorhanden sind, wenn ja --> Auftrag aktualisieren !

                dttAuftrag = C_Data.Table("SELECT ID_AUFTRAG_KOPF FROM HAB WHERE ID_AUFTRAG_KOPF IS NOT NULL AND ID_HAB_KOPF = " & IdHabKopf & " GROUP BY ID_AUFTRAG_KOPF")
                ' GROUP BY returns each linked ID_AUFTRAG_KOPF once, so the loop below updates
                ' each Auftrag once.
                If dttAuftrag.Rows.Count > 0 Then
                    If C_MssgBox.Meldung("SI-HE-18", ucMssgBoxTyp.Warning_JaNein, "", "") = MsgBoxResult.Yes Then

                        Dim dttCust As DataTable

                        ' The stored procedure receives this header, Auftrag 0, the current user
                        ' and the ACL. Any non-blank text in the first cell of its first row is
                        ' shown to the user.
                        dttCust = C_Data.Table("cust_wfp_AUFTRAG_HAB", New Microsoft.Data.SqlClient.SqlParameter() {C_Data.ParBindInt32("pID_HAB_KOPF", IdHabKopf), C_Data.ParBindInt32("pID_AUFTRAG_KOPF", 0), C_Data.ParBindInt32("pID_USERS", C_SharedData.ID_User), C_Data.ParBindInt32("pID_ACL", C_SharedData.ID_ACL)})
                        If dttCust.Rows.Count > 0 Then
                            If dttCust.Columns.Count > 0 Then
                                If dttCust.Rows(0)(0).ToString.Trim <> "" Then
                                    C_MssgBox.ucMssgBox(dttCust.Rows(0)(0).ToString, ucMssgBoxTyp.Info, "", "")
                                End If
                            End If
                        End If
                        dttCust = Nothing


                        ' a walks every distinct Auftrag ID, and the filter limits each update to
                        ' HAB rows of this header.
                        For a = 0 To dttAuftrag.Rows.Count - 1
                            c_hab.UpdateHabRechdataFromAuftrag(CInt(dttAuftrag.Rows(a)("ID_AUFTRAG_KOPF")), "HAB.ID_HAB_KOPF = " & IdHabKopf)
                        Next
                    End If
                End If

                dttAuftrag = Nothing

            End If
        End If

        ' This runs on every close that was not cancelled, whether the form is read-only or not.
        ExecuteCustomAddon("CLOSE")

        ucEudrDataEK.Close()

        ' The layouts of all four grids are saved, including the grid of ucEudrDataEK, which was
        ' closed just before.
        C_Position.SaveFormDX(Me, New GridControl() {gcHabdaten, gcLosdaten, ucTabPolter.GridPolter, ucEudrDataEK.Grid})

        If Not bolReadOnly Then
            ' The lock on this header is released only when the form was not read-only, the same
            ' condition as the updates above.
            C_Lock.LockOff("ID_HAB_KOPF", IdHabKopf)
        End If

        ' The MDI parent receives this form's handle, its change flag and the header ID.
        Call c_mdi.MDIFormClose(Me.Handle, bolChange, IdHabKopf)

    End Sub
End Class
