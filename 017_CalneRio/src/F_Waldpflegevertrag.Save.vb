' Saves whichever tab of the forest-care contract form is selected (header, planning row or proof
' row) and switches the form into edit mode on request. The save handler branches on the selected
' tab page's name. Each branch validates its grid, creates the row through a stored procedure when
' it is new, and then writes every bound field with `ExecuteFormatSQL`. Saving a planning row also
' creates or updates a linked calendar appointment in `SCH_APPOINTMENTS`. `bbiNeu.Tag` links the
' two handlers: "NEW" marks an insert, and the edit handler clears it so the next save updates the
' focused row.
Imports Microsoft.Data.SqlClient
Imports DevExpress.Data.Filtering
Imports DevExpress.XtraScheduler
Imports LanviVo
Imports CalbeTra
Imports ObraBex
Imports DorlaVex
Imports LanreToRib
Imports CylaRa
Imports WfpNGrel
Imports WfpNGservices
Partial Public Class F_Waldpflegevertrag
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' Only the three tab branches that reach the end of the `Select` set `bolChange` and call
    ''' `WPV_changed`. A failed check, a duplicate header and any other tab all leave through `Exit
    ''' Sub` first.
    ''' </summary>
    Private Sub bbiSpeichern_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiSpeichern.ItemClick
        Dim ID As Integer
        Dim id_sch As Integer
        Dim Sql As String = ""
        ' Branches on the page's `Name` string, so renaming a tab page changes which branch runs.
        Select Case xtcWpv.SelectedTabPage.Name
            Case xtpWpvKopf.Name
                If Not LanviVo.C_Layout.RequiredCheckDX("", gcWpvKopf) Then Exit Sub
                ' Looks for another header with the same owner, number and forestry year. `ID <>
                ' Id_Wpv` excludes the record being edited, and when `Id_Wpv` is 0 every existing
                ' match counts. Single quotes in the number are doubled so the value stays inside
                ' the SQL literal.
                Sql = " SELECT WPV_KOPF.ID FROM WPV_KOPF WHERE  WPV_KOPF.ID_ADR = " & uchWaldbesitzer.ValueID &
                     " AND WPV_KOPF.NUMMER ='" & Replace(uctNummer.Value, "'", "''") &
                     "' AND WPV_KOPF.ID_T_FWJ = " & uchFWJ.ValueID &
                     " AND WPV_KOPF.ID <>" & Id_Wpv
                If C_Data.Table(Sql).Rows.Count > 0 Then
                    C_MssgBox.Meldung("FE-VE-01", ucMssgBoxTyp.Critical, "", "")
                    uchWaldbesitzer.Focus()
                    Exit Sub
                End If

                ' `Id_Wpv` of 0 means the header has not been stored yet. The procedure returns
                ' the new key in the first cell, which becomes the form's current contract and is
                ' locked under `ID_WPV`.
                If Id_Wpv = 0 Then
                    Dim PName() As SqlParameter = {C_Data.ParBindInt32("ID_ADR", uchWaldbesitzer.ValueID),
                                                       C_Data.ParBindNVarCh("NUMMER", 10, uctNummer.Value),
                                                       C_Data.ParBindInt32("ID_T_FWJ", uchFWJ.ValueID),
                                                       C_Data.ParBindNVarCh("BEMERKUNG", ucrBemerkung.ValueMaxLenght, ucrBemerkung.Value),
                                                       C_Data.ParBindInt32("ID_ACL", C_SharedData.ID_ACL),
                                                       C_Data.ParBindInt32("ID_USERS", C_SharedData.ID_User),
                                                       C_Data.ParBindInt32("ID_USERS_AND", C_SharedData.ID_User)}
                    ID = C_Data.Table("wfp_WPV_KOPF_INS", PName).Rows(0)(0)
                    Id_Wpv = ID
                    C_Lock.LockOn("ID_WPV", Id_Wpv)
                End If
                ' Runs for both new and existing headers, because the insert procedure sets only a
                ' few columns. Range dates, category and audit fields are written here.
                ' `GETDATE()` is passed as text for the change date.
                LanviVo.C_Layout.ExecuteFormatSQL("WPV_KOPF", "ID", Id_Wpv,
                                         {{"NUMMER", uctNummer},
                                          {"BEMERKUNG", ucrBemerkung},
                                          {"LAUFZEITBEGINN", ucdLaufzeitbeginn},
                                          {"LAUFZEITENDE", ucdLaufzeitende},
                                          {"ID_ACL", C_SharedData.ID_ACL},
                                          {"ID_USERS_ANDERUNG", C_SharedData.ID_User},
                                          {"DATUM_ANDERUNG", "GETDATE()"},
                                         {"ID_ADR", uchWaldbesitzer},
                                         {"ID_T_KAT_WPV", uchWPVKat},
                                         {"ID_T_FWJ", uchFWJ}})
                RefreshCaption()
                EnableButtons(True)

            Case xtpWpvPlanung.Name
                If Not LanviVo.C_Layout.RequiredCheckDX("", gcWpvPlan) Then Exit Sub
                ' `bbiNeu.Tag` decides between insert and update. It is cleared by the edit
                ' handler below, so after an edit the focused grid row is updated instead.
                If CStr(bbiNeu.Tag) = "NEW" Then
                    Dim PName() As SqlParameter =
                        {
                       C_Data.ParBindInt32("ID_WPV", Id_Wpv),
                       C_Data.ParBindInt32("ID_T_MASSNAHME", uchMassnahme.ValueID),
                       C_Data.ParBindInt32("ID_T_ME", uchEinheit.ValueID),
                       C_Data.ParBindDec("MENGE_PLAN", ucnMengePlan.ValueSize, ucnMengePlan.ValueDecimal, ucnMengePlan.Value),
                       C_Data.ParBindInt32("ID_USERS", C_SharedData.ID_User)}
                    ID = C_Data.Table("wfp_WPV_PLAN_INS", PName).Rows(0)(0)
                Else
                    ' The row's `ID` is read as a string and converted implicitly to `Integer`. A
                    ' non-numeric or missing value raises an exception here.
                    ID = gvPlanung.GetDataRow(gvPlanung.FocusedRowHandle).Item("ID").ToString
                End If
                ' Writes the planning row's fields after the insert or for the edited row. `ID`
                ' must already hold the row key at this point.
                LanviVo.C_Layout.ExecuteFormatSQL("WPV_PLAN", "ID", ID,
                                          {
                                         {"ID_USERS_ANDERUNG", C_SharedData.ID_User},
                                         {"DATUM_ANDERUNG", "GETDATE()"},
                                         {"ID_T_NA", uchNutzungsart},
                                         {"ID_TSM_HAG_WPV", uchHaGr},
                                         {"ID_TSM_HSG_WPV", uchHsGr},
                                         {"BESCHREIBUNG", uctBeschreibung},
                                         {"AUSFUEHRUNG", uctAusfuehrung},
                                         {"ORTSNAME", uctOrtname},
                                         {"ID_T_MASSNAHME", uchMassnahme},
                                         {"ID_T_EINSCHLAGSART", uchEinschlagsart},
                                         {"ID_T_ME", uchEinheit},
                                         {"MENGE_PLAN", ucnMengePlan},
                                         {"HEKTAR", ucnHektar},
                                         {"DATUM_PLAN", ucdDatumPlan},
                                         {"JAHR_WIEDERKEHR", uccJahrWiederkehr},
                                         {"DATUM_ERLEDIGT", ucdDatumErledigt},
                                         {"FREITEXT1", uctFreiText1},
                                          {"FREITEXT2", uctFreiText2},
                                          {"FREITEXT3", uctFreiText3},
                                          {"FREINUM1", ucnFreiNum1},
                                          {"FREINUM2", ucnFreiNum2},
                                          {"FREINUM3", ucnFreiNum3},
                                         {"ID_T_RELTABLE1", uchRelTable1},
                                         {"ID_T_RELTABLE2", uchRelTable2},
                                         {"ID_T_RELTABLE3", uchRelTable3},
                                         {"FREIBIT1", uccFreiBit1},
                                         {"FREIBIT2", uccFreiBit2},
                                         {"FREIBIT3", uccFreiBit3}
                                     })
                '-->Termin anlegen
                Sql = "SELECT SCH_APPOINTMENTS.ID FROM SCH_APPOINTMENTS WHERE SCH_APPOINTMENTS.ID_WPV_PLAN =0" & ID
                ' 0 means no linked appointment was found and selects the INSERT branch below. A
                ' found `ID` switches to the UPDATE branch.
                id_sch = 0
                ' The `"0"` is prefixed to the key as text, so plan 57 is searched as `057`, which
                ' SQL reads as 57.
                If C_Data.Table(Sql).Rows.Count > 0 Then
                    id_sch = C_Data.Table(Sql).Rows(0).Item("ID").ToString
                End If
                ' An empty string stands for "no reminder" and is written to `REMINDERINFO` as
                ' NULL in both branches.
                Dim ReminderInfo As String = ""

                '<Reminders><Reminder AlertTime="01.01.2000 05:00" TimeBeforeStart="01.00:00:00" /></Reminders>

                If ucdDatumPlan.Value = "" Then
                    ReminderInfo = ""
                Else
                    ' The reminder fires one day before the plan date, so a plan on the 15th
                    ' alerts on the 14th. The alert time is written with the invariant culture,
                    ' so "/" is always a literal slash.
                    ReminderInfo = "<Reminders> <Reminder AlertTime=""" & ucdDatumPlan.ValueDate.AddDays(-1).ToString("MM/dd/yyyy HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture) & """ TimeBeforeStart=""01.00:00:00"" /> </Reminders>"
                End If

                If id_sch = 0 Then
                    ' Start and end are the same plan date with `ALLDAY = 1`, so the appointment
                    ' spans that whole day. The subject joins number, owner and measure; for
                    ' example "A1", "X", "Y" gives "WPV A1-X: Y". Empty location or description
                    ' become NULL.
                    Sql = " INSERT INTO SCH_APPOINTMENTS  (ID_ACL, ID_USERS, ID_USERS_ANDERUNG,  DATUM_ANDERUNG, TYPE,  STARTDATE,ENDDATE,ALLDAY, " &
                           " SUBJECT, LOCATION, DESCRIPTION, STATUS, LABEL, ID_RESOURCE, IDS_RESOURCE, REMINDERINFO,  " &
                           " RECURENCCEINFO, ID_WPV_PLAN ) " &
                           " VALUES " &
                           " ( " & C_SharedData.ID_ACL & "," & C_SharedData.ID_User & "," & C_SharedData.ID_User & ", GETDATE() ,NULL," &
                           IIf(ucdDatumPlan.Value = "", "GETDATE()", c_format.TransDate_toSQL(c_format.to_string(ucdDatumPlan.Value, "dd.MM.yyyy"))) & "," &
                             IIf(ucdDatumPlan.Value = "", "GETDATE()", c_format.TransDate_toSQL(c_format.to_string(ucdDatumPlan.Value, "dd.MM.yyyy"))) & "," & "1,'" &
                             Replace("WPV " & uctNummer.Value & "-" & uchWaldbesitzer.ValueLong & ": " & uchMassnahme.ValueLong, "'", "''") & "'," &
                             IIf(uctOrtname.Value = "", "NULL", "'" & Replace(uctOrtname.Value, "'", "''") & "'") & "," &
                             IIf(uctBeschreibung.Value = "", "NULL", "'" & Replace(uctBeschreibung.Value, "'", "''") & "'") & "," & "NULL,12,NULL,NULL,"
                    ' `SELECT SCOPE_IDENTITY()` runs in the same batch as the INSERT, so the first
                    ' cell is the new appointment's identity.
                    Sql = Sql & IIf(ReminderInfo = "", "NULL", "'" & Replace(ReminderInfo, "'", "''") & "'") & ",NULL," & ID & " ) " &
                            " SELECT SCOPE_IDENTITY()  "
                    id_sch = C_Data.Table(Sql).Rows(0)(0)
                    ' Links the new appointment to the current ACL and user. This happens only on
                    ' creation, so updates leave existing links as they are.
                    Sql = " INSERT INTO SCH_APPOINTMENTS_ACL (ID_SCH_APPOINTMENTS,ID_ACL) VALUES (" & id_sch & "," & C_SharedData.ID_ACL & ") " &
                               " "
                    C_Data.ExecuteSQL(Sql)
                    Sql = " INSERT INTO SCH_APPOINTMENTS_USERS (ID_SCH_APPOINTMENTS,ID_USERS) VALUES (" & id_sch & "," & C_SharedData.ID_User & ") " &
                               " "
                    C_Data.ExecuteSQL(Sql)
                Else
                    'Update Sch
                    Sql = "UPDATE SCH_APPOINTMENTS " &
                            " SET ID_ACL = " & C_SharedData.ID_ACL & ", ID_USERS_ANDERUNG= " & C_SharedData.ID_User & ", DATUM_ANDERUNG = GETDATE() , TYPE= NULL, STARTDATE= " &
                            IIf(ucdDatumPlan.Value = "", "GETDATE()", c_format.TransDate_toSQL(c_format.to_string(ucdDatumPlan.Value, "dd.MM.yyyy"))) & "," &
                             " ENDDATE= " & IIf(ucdDatumPlan.Value = "", "GETDATE()", c_format.TransDate_toSQL(c_format.to_string(ucdDatumPlan.Value, "dd.MM.yyyy"))) & "," &
                             " ALLDAY= " & "1" & "," &
                             " SUBJECT= " & "'" & Replace("WPV " & uctNummer.Value & "-" & uchWaldbesitzer.ValueLong & ": " & uchMassnahme.ValueLong, "'", "''") & "'," &
                             " LOCATION= " & IIf(uctOrtname.Value = "", "NULL", "'" & Replace(uctOrtname.Value, "'", "''") & "'") & "," &
                              " DESCRIPTION= " & IIf(uctBeschreibung.Value = "", "NULL", "'" & Replace(uctBeschreibung.Value, "'", "''") & "'") & "," &
                               " STATUS= " & "NULL" & "," &
                              " LABEL= " & "12" & "," &
                              " ID_RESOURCE= " & "NULL" & "," &
                              " IDS_RESOURCE= " & "NULL" & "," &
                              " REMINDERINFO= " & IIf(ReminderInfo = "", "NULL", "'" & Replace(ReminderInfo, "'", "''") & "'") & "," &
                              " RECURENCCEINFO= " & "NULL" & "," &
                              " ID_WPV_PLAN= " & ID &
                              " WHERE ID =0" & id_sch
                    C_Data.ExecuteSQL(Sql)
                End If
                EnableButtons(True)
                ' Passes the saved row's key, which is the new key after an insert.
                RefreshPlanung(ID)

            Case xtpWpvNachweis.Name
                If Not LanviVo.C_Layout.RequiredCheckDX("", gcLNW) Then Exit Sub
                ' Same insert-or-update pattern as planning: the procedure creates an almost empty
                ' proof row and `ExecuteFormatSQL` fills the fields.
                If CStr(bbiNeu.Tag) = "NEW" Then
                    Dim PName() As SqlParameter = {C_Data.ParBindInt32("ID_WPV", Id_Wpv),
                                                       C_Data.ParBindInt32("ID_USERS", C_SharedData.ID_User)}
                    ID = C_Data.Table("wfp_WPV_NACHWEIS_INS", PName).Rows(0)(0)
                Else
                    ' Same implicit string-to-`Integer` conversion as the planning branch. It
                    ' needs a focused data row.
                    ID = gvNachweis.GetDataRow(gvNachweis.FocusedRowHandle).Item("ID").ToString
                End If
                LanviVo.C_Layout.ExecuteFormatSQL("WPV_NACHWEIS", "ID", ID,
                                         {{"ID_USERS_ANDERUNG", C_SharedData.ID_User},
                                          {"DATUM_ANDERUNG", "GETDATE()"},
                                          {"DATUM_RECH", ucdDatum_Rech},
                                          {"NUMMER_RECH", uctNummer_Rech},
                                          {"DATUM_LEIST", ucdDatum_Leist},
                                          {"ID_T_MASSNAHME", uchMass},
                                          {"ID_TSM_HAG_WPV", uchHaGr_Nach},
                                          {"ID_TSM_HSG_WPV", uchHsGr_Nach},
                                          {"ID_T_ME", uchME_Nach},
                                          {"MENGE", ucnMenge},
                                          {"BEMERKUNG", ucRTFBemerkung},
                                          {"EINNAHMEN", ucnEinNahmen},
                                          {"AUSGABEN", ucnAusGaben}})
                ' Unlike the other branches, the grid is refreshed before the buttons are
                ' re-enabled.
                RefreshNachweis(ID)
                EnableButtons(True)

            Case Else
                Exit Sub
        End Select
        ' Reached only after a successful save on one of the three data tabs.
        bolChange = True
        Call WPV_changed()

    End Sub

    ''' <summary>
    ''' Puts the form into edit mode for the selected tab and clears the "NEW" tag, so a following
    ''' save updates the focused row.
    ''' </summary>
    Private Sub bbiBearbeiten_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiBearbeiten.ItemClick
        EnableButtons(False)
        bbiNeu.Tag = ""
        Select Case xtcWpv.SelectedTabPage.Name
            Case xtpWpvKopf.Name
                uchWaldbesitzer.Focus()

            Case xtpWpvPlanung.Name
                uchMassnahme.Focus()

            ' Documents are not edited inline. Edit opens the focused document and then fires the
            ' cancel button, so the state set by `EnableButtons(False)` is handed straight to that
            ' button's handler.
            Case xtpWpvDokumente.Name
                Dim Id As Integer
                With gvDokumente
                    ' Negative handles in a DevExpress grid are not data rows, so nothing opens
                    ' when no real row is focused.
                    If .FocusedRowHandle >= 0 Then
                        Id = .GetRow(.FocusedRowHandle)("ID")
                        Call OpenWPVDokumente(Id)
                    End If
                End With
                ' Runs whether or not a document was opened.
                bbiAbbrechen.PerformClick()
        End Select

    End Sub


End Class
