' Implements the edit and delete actions of a user control for timber-recording lines and the
' checks and row lookups they depend on. ActionEdit either prepares a blank line or switches an
' existing one into edit mode. For a new line it resets Id_HDS to 0 and loads clItemHDS from the
' bound DataSource row. It then clears or pre-fills each input control, keeping the values of
' controls named in the carry-over list strfelder. For an existing line it passes through
' AllowEdit, which can ask about re-importing and blocks editing once the line has been invoiced.
' Both branches first let RunCustProc veto the action and finish by disabling the buttons and
' placing the cursor.
Imports DevExpress.XtraEditors
Imports ObneZo.HabLayout
Imports LanviVo.C_MssgBox
Imports DevExpress.XtraSplashScreen
Imports DevExpress.XtraGrid.Views.Grid
Imports CalbeTra.CommExtensions
Imports CalbeTra.CommExtensions.ExtensionsDataRow
Imports CalneRio
Imports CalneRio.FormActionParameter
Imports LanreTo
Imports MidetorNGgen
Imports Data = DorlaVex.C_Data

Partial Public Class ucHabHDS
    Inherits DevExpress.XtraEditors.XtraUserControl
    Implements IHabTabControls

    ''' <summary>
    ''' Returns True only when the control ended up in edit mode; every early Return False leaves
    ''' the current values and the button state untouched.
    ''' </summary>
    Public Function ActionEdit(isNew As Boolean) As Boolean Implements IHabTabControls.ActionEdit
        ' A read-only control shows a critical message and refuses both a new line and an edit.
        If IsReadOnly Then
            Meldung("FE-G1-25", LanviVo.ucMssgBoxTyp.Critical, "", "")
            Return False
        End If

        If isNew Then
            ' The "NEU" procedure runs before anything is changed, so a veto leaves the buttons
            ' and the current record as they were.
            If Not RunCustProc("NEU", 0) Then
                Return False
            End If

            EnableButtons(False)

            'Neuanlage
            Me.Id_HDS = 0

            ' Because Id_HDS was just set to 0, getRowData looks for a row with id 0; when there
            ' is none it falls back to a fresh, unattached row from the same table.
            clItemHDS.LoadData(Id_HDS, getRowData())

            ' ID_Prev holds the IST_KSTUCK flag of the previous line, not an id; most of the
            ' resets below are skipped when it is True.
            Dim ID_Prev = getRowDataValue(Of Boolean)(clItemHDS.ID_HDS_Prev, "IST_KSTUCK")

            ' After a line flagged IST_FSTUCK, the class and stem number are cleared and the
            ' required-field marks are recalculated, because both depend on that flag.
            If getRowDataValue(Of Boolean)(clItemHDS.ID_HDS_Prev, "IST_FSTUCK") Then
                uchKlst.Value = ""
                ucnStammNr.Value = ""
                RefreshEingabePlicht()
            End If

            ' strfelder lists the control names whose values carry over into the next line. Each
            ' block below clears a control only when its name is missing from this list.
            strfelder = Folgefelder("")

            ' Must run before Erfassungsart_TYP is read at the EINZEL check and at the Polter call
            ' near the end.
            clItemHDS.LoadErfassungsart(uchErfassungsart.ValueID)

            ' The piece count is cleared after an IST_KSTUCK line even if it is in the carry-over
            ' list.
            If ID_Prev Or Not strfelder.Contains(NameOf(ucnStk)) Then ucnStk.Value = ""

            Dim blnVorpolter As Boolean = False

            ' If no recording type is selected yet, the first standard type that is not flagged
            ' UNZULASSIG is applied. blnVorpolter records that this happened, because
            ' uchErfassungsart_ValueChanged has then already run its follow-up logic.
            If Not ID_Prev = True Then
                If uchErfassungsart.ValueID = "" Then
                    Dim dtTmp As DataTable = Data.Table("SELECT T_ERFASSUNGSART.ID AS T_ERFASSUNGSART_ID, " &
                                                          "T_ERFASSUNGSART.KURZ AS T_ERFASSUNGSART_KURZ, " &
                                                          "T_ERFASSUNGSART.LANG AS T_ERFASSUNGSART_LANG " &
                                                          "FROM T_ERFASSUNGSART " &
                                                          "WHERE STANDART = 1 AND ISNULL(T_ERFASSUNGSART.UNZULASSIG,0)=0")
                    If dtTmp.Rows.Count > 0 Then
                        Dim drTmp As DataRow = dtTmp.Rows(0)
                        uchErfassungsart.ValueID = drTmp("T_ERFASSUNGSART_ID").ToString
                        uchErfassungsart.Value = drTmp("T_ERFASSUNGSART_KURZ").ToString
                        uchErfassungsart.ValueLong = drTmp("T_ERFASSUNGSART_LANG").ToString

                        uchErfassungsart_ValueChanged()
                        blnVorpolter = True

                    End If
                    dtTmp = Nothing
                End If
                ucnStammNr.Value = ""

                ' With the recording type EINZEL, a new line starts with a piece count of 1.
                If clItemHDS.Erfassungsart_TYP = "EINZEL" Then
                    ucnStk.Value = 1
                End If

            End If
            ' Runs after ucnStammNr may have been cleared above, so a new stem number is generated
            ' from the current state.
            GenNewStamNr()

            If Not strfelder.Contains(NameOf(uctErfassungsgruppe)) Then uctErfassungsgruppe.Value = ""

            If Not ID_Prev = True And Not strfelder.Contains(NameOf(uchHabart)) Then
                Dim A_Id_Habart As Integer = Id_Habart

                ' When Id_Habart is 0, the standard allowed Habart is loaded; otherwise the one
                ' with that ID is loaded. If no row comes back, only the short value is cleared.
                Dim dtHabArt As DataTable = Data.Table("SELECT ID,NUMMER,KURZ,LANG FROM T_HABART WHERE " &
                                                         IIf(A_Id_Habart = 0,
                                                            "STANDART = 1 AND ISNULL(UNZULASSIG,0)=0",
                                                             "ID = " & A_Id_Habart))
                If dtHabArt.Rows.Count = 0 Then
                    uchHabart.Value = ""
                Else
                    uchHabart.ValueID = dtHabArt.Rows(0)("ID").ToString
                    uchHabart.Value = dtHabArt.Rows(0)("KURZ").ToString
                    uchHabart.ValueLong = dtHabArt.Rows(0)("LANG").ToString
                End If

                dtHabArt = Nothing

            End If

            If Not ID_Prev = True And Not strfelder.Contains(NameOf(uctLosKopf)) Then
                uctLosKopf.Tag = ""
                uctLosKopf.Value = ""
            End If

            ' The pile is kept when a default recording type was applied above, because the
            ' value-changed handler may already have filled it.
            If Not ID_Prev = True AndAlso Not strfelder.Contains(NameOf(uctPolter)) AndAlso blnVorpolter = False Then
                uctPolter.Tag = ""
                uctPolter.Value = ""
            End If

            If Not ID_Prev = True And Not strfelder.Contains(NameOf(uchHolzart)) Then
                uchHolzart.Value = ""
            End If
            If Not ID_Prev = True And Not strfelder.Contains(NameOf(uchHolzsorte)) Then
                uchHolzsorte.Value = ""
            End If

            If Not strfelder.Contains(NameOf(uchGkl)) Then
                uchGkl.Value = ""
            End If
            If Not strfelder.Contains(NameOf(ucnTrocken)) Then
                ucnTrocken.Value = ""
                ucnWasserGehalt.Value = ""
            End If

            If Not strfelder.Contains(NameOf(ucnZopfdurchmesser)) Then
                ucnZopfdurchmesser.Value = ""
            End If
            If Not strfelder.Contains(NameOf(uchStkl)) Then
                uchStkl.Value = ""
            End If

            If Not strfelder.Contains(NameOf(ucnRindeWert)) Then
                ucnRindeWert.Value = ""
            End If
            ' The carry-over key checked here is "ucbRindeProzent", not the name of the toggle it
            ' resets.
            If Not strfelder.Contains("ucbRindeProzent") Then
                tsRindeProzent.IsOn = False
            End If
            If Not strfelder.Contains(NameOf(tsUFakt)) Then
                tsUFakt.IsOn = False
            End If
            If Not strfelder.Contains(NameOf(ucnLaenge)) Then
                ucnLaenge.Value = ""
            End If
            If Not strfelder.Contains(NameOf(ucnDm)) Then
                ucnDm.Value = ""
            End If
            If Not strfelder.Contains(NameOf(ucnUFakt)) Then
                ucnUFakt.Value = ""
            End If
            If Not strfelder.Contains(NameOf(uchNA)) Then
                uchNA.Value = ""
            End If
            If Not strfelder.Contains(NameOf(uchKalamitat)) Then
                uchKalamitat.Value = ""
            End If
            If Not strfelder.Contains(NameOf(ucnMenge)) Then
                ucnMenge.Value = ""
            End If
            ' After an IST_KSTUCK line, the class is preset to the first class flagged IST_FSTUCK,
            ' whatever the carry-over list says.
            If ID_Prev Then
                Dim dt As DataTable = Data.Table("SELECT ID,KURZ,LANG FROM T_KLST WHERE IST_FSTUCK = 1")
                If dt.Rows.Count > 0 Then
                    uchKlst.ValueID = dt.Rows(0)("ID").ToString
                    uchKlst.Value = dt.Rows(0)("KURZ").ToString
                    uchKlst.ValueLong = dt.Rows(0)("LANG").ToString
                End If
                dt = Nothing
            Else
                If Not strfelder.Contains(NameOf(uchKlst)) Then
                    uchKlst.ValueID = ""
                    uchKlst.Value = ""
                    uchKlst.ValueLong = ""
                End If

            End If

            If Not strfelder.Contains(NameOf(ucnKubatur)) Then
                ucnKubatur.Value = ""
            End If

            If Not ID_Prev = True And Not strfelder.Contains(NameOf(uchFarbe)) Then
                uchFarbe.Value = ""
            End If

            ' Tag "" marks the unit as freshly defaulted and "FOLGEND" marks it as carried over.
            ' The default is the standard unit of the current recording type. An empty ValueID
            ' becomes 0, so the filter reads "ID = 00", which only an ID of 0 could satisfy, and
            ' the unit is cleared.
            If Not strfelder.Contains(NameOf(uchMe)) Then
                uchMe.Tag = ""
                Dim dt As DataTable = Data.Table("SELECT T_ME.ID, T_ME.KURZ,T_ME.LANG " &
                             " FROM T_ME " &
                             " LEFT JOIN T_ERFASSUNGSART ON T_ERFASSUNGSART.ID_T_ME_STANDARD =T_ME.ID " &
                             " WHERE ISNULL(T_ME.UNZULASSIG,0)=0 AND ISNULL(T_ME.HOLZ,0)=1   " &
                             " AND T_ERFASSUNGSART.ID = 0" & CLng(Val(uchErfassungsart.ValueID)))
                If dt.Rows.Count > 0 Then
                    uchMe.ValueID = dt.Rows(0)("ID").ToString
                    uchMe.Value = dt.Rows(0)("KURZ").ToString
                    uchMe.ValueLong = dt.Rows(0)("LANG").ToString
                Else
                    uchMe.ValueID = ""
                    uchMe.Value = ""
                    uchMe.ValueLong = ""
                End If
                dt = Nothing
            Else
                uchMe.Tag = "FOLGEND"
            End If

            If Not strfelder.Contains(NameOf(uchRindenkennz)) Then
                uchRindenkennz.Value = ""
            End If
            If Not ID_Prev = True And Not strfelder.Contains(NameOf(uchProjektHab)) Then
                uchProjektHab.Value = ""
            End If
            If Not ID_Prev = True And Not strfelder.Contains(NameOf(uchKostentragerHab)) Then
                uchKostentragerHab.Value = ""
            End If
            If Not ID_Prev = True And Not strfelder.Contains(NameOf(uchErlossGruppeHab)) Then
                uchErlossGruppeHab.Value = ""
            End If
            If Not ID_Prev = True And Not strfelder.Contains(NameOf(uchBetriebsNrHab)) Then
                uchBetriebsNrHab.Value = ""
            End If
            If Not ID_Prev = True And Not strfelder.Contains(NameOf(uchObrinoMassnahme)) Then
                uchObrinoMassnahme.Value = ""
            End If
            If Not ID_Prev = True And Not strfelder.Contains("uchAuftrag") Then
                uchAuftrag_Kopf.Value = ""

            End If
            ' The remark is always cleared for a new line and never carried over.
            ucRTFBemerkungHab.Value = ""

            If Not ID_Prev = True And Not strfelder.Contains("uctAbfOrtName") Then
                uctAbfOrtNameHAB.Value = ""
            End If

            If Not strfelder.Contains(NameOf(ucnLKW_Brutto)) Then
                ucnLKW_Brutto.Value = ""
            End If

            If Not strfelder.Contains(NameOf(ucnLKW_Tara)) Then
                ucnLKW_Tara.Value = ""
            End If

            If Not strfelder.Contains(NameOf(ucnSchale_Brutto)) Then
                ucnSchale_Brutto.Value = ""
            End If

            If Not strfelder.Contains(NameOf(ucnSchale_Netto)) Then
                ucnSchale_Netto.Value = ""
            End If

            If Not strfelder.Contains(NameOf(uchRelTable1Hab)) Then
                uchRelTable1Hab.ValueID = ""
                uchRelTable1Hab.Value = ""
                uchRelTable1Hab.ValueLong = ""
                uchRelTable1Hab.ValueFillDefault()
            End If
            If Not strfelder.Contains(NameOf(uchRelTable2Hab)) Then
                uchRelTable2Hab.ValueID = ""
                uchRelTable2Hab.Value = ""
                uchRelTable2Hab.ValueLong = ""
                uchRelTable2Hab.ValueFillDefault()
            End If
            If Not strfelder.Contains(NameOf(uchRelTable3Hab)) Then
                uchRelTable3Hab.ValueID = ""
                uchRelTable3Hab.Value = ""
                uchRelTable3Hab.ValueLong = ""
                uchRelTable3Hab.ValueFillDefault()
            End If
            If Not strfelder.Contains(NameOf(uchRelTable4Hab)) Then
                uchRelTable4Hab.ValueID = ""
                uchRelTable4Hab.Value = ""
                uchRelTable4Hab.ValueLong = ""
                uchRelTable4Hab.ValueFillDefault()
            End If
            If Not strfelder.Contains(NameOf(uchRelTable5Hab)) Then
                uchRelTable5Hab.ValueID = ""
                uchRelTable5Hab.Value = ""
                uchRelTable5Hab.ValueLong = ""
                uchRelTable5Hab.ValueFillDefault()
            End If

            If Not strfelder.Contains(NameOf(ucdFreiDatum1Hab)) Then
                ucdFreiDatum1Hab.Value = ""
            End If
            If Not strfelder.Contains(NameOf(ucdFreiDatum2Hab)) Then
                ucdFreiDatum2Hab.Value = ""
            End If
            If Not strfelder.Contains(NameOf(ucdFreiDatum3Hab)) Then
                ucdFreiDatum3Hab.Value = ""
            End If
            If Not strfelder.Contains(NameOf(ucdFreiDatum4Hab)) Then
                ucdFreiDatum4Hab.Value = ""
            End If
            If Not strfelder.Contains(NameOf(ucdFreiDatum5Hab)) Then
                ucdFreiDatum5Hab.Value = ""
            End If

            If Not strfelder.Contains(NameOf(uctFreiText1Hab)) Then
                uctFreiText1Hab.Value = ""
            End If
            If Not strfelder.Contains(NameOf(uctFreiText2Hab)) Then
                uctFreiText2Hab.Value = ""
            End If
            If Not strfelder.Contains(NameOf(uctFreiText3Hab)) Then
                uctFreiText3Hab.Value = ""
            End If
            If Not strfelder.Contains(NameOf(uctFreiText4Hab)) Then
                uctFreiText4Hab.Value = ""
            End If
            If Not strfelder.Contains(NameOf(uctFreiText5Hab)) Then
                uctFreiText5Hab.Value = ""
            End If

            If Not strfelder.Contains(NameOf(ucnFreiNum1Hab)) Then
                ucnFreiNum1Hab.Value = ""
            End If
            If Not strfelder.Contains(NameOf(ucnFreiNum2Hab)) Then
                ucnFreiNum2Hab.Value = ""
            End If
            If Not strfelder.Contains(NameOf(ucnFreiNum3Hab)) Then
                ucnFreiNum3Hab.Value = ""
            End If
            If Not strfelder.Contains(NameOf(ucnFreiNum4Hab)) Then
                ucnFreiNum4Hab.Value = ""
            End If
            If Not strfelder.Contains(NameOf(ucnFreiNum5Hab)) Then
                ucnFreiNum5Hab.Value = ""
            End If

            If Not strfelder.Contains(NameOf(uccFreiBit1Hab)) Then
                uccFreiBit1Hab.ValueChecked = False
            End If
            If Not strfelder.Contains(NameOf(uccFreiBit2Hab)) Then
                uccFreiBit2Hab.ValueChecked = False
            End If
            If Not strfelder.Contains(NameOf(uccFreiBit3Hab)) Then
                uccFreiBit3Hab.ValueChecked = False
            End If
            If Not strfelder.Contains(NameOf(uccFreiBit4Hab)) Then
                uccFreiBit4Hab.ValueChecked = False
            End If
            If Not strfelder.Contains(NameOf(uccFreiBit5Hab)) Then
                uccFreiBit5Hab.ValueChecked = False
            End If

            Dim blnIsEmptyHabLine As Boolean = False
            ' The leading "0" keeps the SQL numeric when concatenated, e.g. IdHabKopf 57 gives
            ' "=057". The flag is True when this header has no recording lines yet.
            blnIsEmptyHabLine = Data.Table("SELECT COUNT(ID) FROM HAB WHERE ID_HAB_KOPF =0" & Me.IdHabKopf).Rows(0)(0) = 0

            ' The quasator default is chosen either for the header's first line or when it is not
            ' carried over.
            If blnIsEmptyHabLine Or (Not ID_Prev = True And Not strfelder.Contains(NameOf(uchQuasator))) Then
                ' The address is taken from the lot header if one matches, otherwise from the
                ' header defaults. For the first line the join compares against 0 alone, so no lot
                ' header joins and only the header default address can apply.
                Dim dt As DataTable = Data.Table(" SELECT ISNULL(HAB_LOS_KOPF.ID_ADR_WB,HAB_KOPF_DEF.ID_ADR_WB) AS ID_ADR" &
                               " FROM HAB_KOPF" &
                               " LEFT JOIN HAB_KOPF_DEF On HAB_KOPF_DEF.ID_HAB_KOPF = HAB_KOPF.ID " &
                               " LEFT JOIN HAB_LOS_KOPF ON  HAB_LOS_KOPF.ID = 0" & If(blnIsEmptyHabLine, "", CStr(CLng(Val(CStr(uctLosKopf.Tag))))) &
                               " WHERE HAB_KOPF.ID = " & Me.IdHabKopf)
                Dim intAdr As Integer
                If dt.Rows.Count = 0 Then
                    intAdr = 0
                Else
                    ' A NULL address comes back as an empty string and is treated as 0, which
                    ' clears the quasator.
                    intAdr = If(dt.Rows(0)(0).ToString = "", 0, dt.Rows(0)(0))
                End If
                dt = Nothing
                If intAdr = 0 Then
                    uchQuasator.ValueID = ""
                    uchQuasator.Value = ""
                    uchQuasator.ValueLong = ""
                Else

                    ' Mid(..., 6) drops the first five characters of the access-control fragment,
                    ' so it can follow the " AND " already written here. Among the standard
                    ' allowed quasators of the address, the one with the lowest LDNR is used.
                    dt = Data.Table(" SELECT T_QUASATOR.ID, T_QUASATOR.WO_KURZ, T_QUASATOR.WO_LANG " &
                                        " FROM T_QUASATOR WHERE ISNULL(T_QUASATOR.UNZULASSIG,0) = 0 AND STANDART=1 And ID_ADR_WB = 0" & intAdr & " AND " &
                                       Mid(C_Selection.ACL("T_QUASATOR", AclID), 6) &
                                        " ORDER BY T_QUASATOR.LDNR ")
                    If dt.Rows.Count = 0 Then
                        uchQuasator.ValueID = ""
                        uchQuasator.Value = ""
                        uchQuasator.ValueLong = ""
                    Else
                        uchQuasator.ValueID = dt.Rows(0)("ID").ToString
                        uchQuasator.Value = dt.Rows(0)("WO_KURZ").ToString
                        uchQuasator.ValueLong = dt.Rows(0)("WO_LANG").ToString
                    End If
                    dt = Nothing
                End If
            End If
            ' Same address lookup as for the quasator. Here the default Gemarkung must be linked
            ' to that address through ADR_GEMARKUNGEN.
            If blnIsEmptyHabLine Or (Not ID_Prev = True And Not strfelder.Contains(NameOf(uchGemarkung))) Then
                Dim dt As DataTable = Data.Table(" Select ISNULL(HAB_LOS_KOPF.ID_ADR_WB,HAB_KOPF_DEF.ID_ADR_WB) As ID_ADR" &
                                        " FROM HAB_KOPF" &
                                        " LEFT JOIN HAB_KOPF_DEF On HAB_KOPF_DEF.ID_HAB_KOPF = HAB_KOPF.ID " &
                                        " LEFT JOIN HAB_LOS_KOPF On  HAB_LOS_KOPF.ID = 0" & If(blnIsEmptyHabLine, "", CStr(CLng(Val(CStr(uctLosKopf.Tag))))) &
                                        " WHERE HAB_KOPF.ID = " & Me.IdHabKopf)
                Dim intAdr As Integer
                If dt.Rows.Count = 0 Then
                    intAdr = 0
                Else
                    intAdr = If(dt.Rows(0)(0).ToString = "", 0, dt.Rows(0)(0))
                End If
                dt = Nothing
                ' When no address is found, only ValueID and Value are cleared here; ValueLong is
                ' cleared only when the address has no matching Gemarkung.
                If intAdr = 0 Then
                    uchGemarkung.ValueID = ""
                    uchGemarkung.Value = ""
                Else
                    dt = Data.Table(" Select T_GEMARKUNG.ID, T_GEMARKUNG.GEM_KURZ AS KURZ, T_GEMARKUNG.GEM_LANG  AS LANG" &
                                        " FROM T_GEMARKUNG" &
                                        " WHERE ISNULL(T_GEMARKUNG.UNZULASSIG,0) = 0 And  ISNULL(T_GEMARKUNG.STANDART,0) =1  " &
                                        " and T_GEMARKUNG.ID IN ( SELECT ID_T_GEMARKUNG FROM ADR_GEMARKUNGEN WHERE ID_ADR_WB = 0" & intAdr & "   )" &
                        " ORDER BY T_GEMARKUNG.LDNR ")
                    If dt.Rows.Count = 0 Then
                        uchGemarkung.ValueID = ""
                        uchGemarkung.Value = ""
                        uchGemarkung.ValueLong = ""
                    Else
                        uchGemarkung.ValueID = dt.Rows(0)("ID").ToString
                        uchGemarkung.Value = dt.Rows(0)("KURZ").ToString
                        uchGemarkung.ValueLong = dt.Rows(0)("LANG").ToString
                    End If
                    dt = Nothing
                End If
            End If

            ' The required-field marks are recalculated after an IST_KSTUCK line because the class
            ' was just forced above.
            If ID_Prev Then
                RefreshEingabePlicht()
            End If
            ' Quantity, height data and the U-factor are reset last, so calcUfakt works on the
            ' freshly cleared inputs.
            cl_Menge.SetNull()
            drVarHoehen = Nothing
            calcUfakt()

            ' Skipped when the default recording type was applied, because
            ' uchErfassungsart_ValueChanged already handled it. The second argument tells it
            ' whether the pile is being carried over.
            If Not blnVorpolter Then Polter_Erfassungsart(clItemHDS.Erfassungsart_TYP, Me.strfelder.Contains("uctPolter"))

            CursorSteuerung("FIRST")
        Else
            'Bearbeitung
            If Me.Id_HDS <= 0 Then
                Meldung("FE-GL-01", LanviVo.ucMssgBoxTyp.Critical, "", "")
                Return False
            End If

            ' AllowEdit may ask the user about re-importing and blocks lines that are already
            ' invoiced; both checks run before the custom "BEARBEITEN" procedure.
            If Not AllowEdit() Then
                Return False
            End If

            If Not RunCustProc("BEARBEITEN", Id_HDS) Then
                Return False
            End If
            Me.ExecuteCustomAddon("EDIT")

            EnableButtons(False)
            CursorSteuerung("FIRST")
        End If
        Return True
    End Function
    ''' <summary>
    ''' Deleting is not handled here: the action always reports failure.
    ''' </summary>
    Public Function ActionDelete() As Boolean Implements IHabTabControls.ActionDelete
        Return False
    End Function
    Private Function getRowData() As DataRow
        Return getRowData(Id_HDS)
    End Function

    ''' <summary>
    ''' The row is matched by its integer "id" column; only the first match is used.
    ''' </summary>
    Private Function getRowData(pIdItem As Object) As DataRow
        Dim row As DataRow = Me.DataSource.AsEnumerable().Where(Function(r) r.Field(Of Integer)("id") = pIdItem).FirstOrDefault()

        If row Is Nothing Then
            ' NewRow creates a row with the table's schema but does not add it to the table, so
            ' lookups for unknown ids never change DataSource.
            row = Me.DataSource.NewRow()
        End If

        Return row
    End Function
    ''' <summary>
    ''' Reads a field from the row of the current Id_HDS, converted to T.
    ''' </summary>
    Private Function getRowDataValue(Of T)(pFieldName As String) As T
        Return ExtensionsDataRow.ToFieldValue(Of T)(Me.getRowData(), pFieldName, False)
    End Function
    Private Function getRowDataValue(Of T)(pIdItem As String, pFieldName As String) As T
        Return ExtensionsDataRow.ToFieldValue(Of T)(Me.getRowData(pIdItem), pFieldName, False)
    End Function
    ''' <summary>
    ''' Runs the custom procedure for table "HAB" under the current header for the given button. A
    ''' False result cancels the calling action.
    ''' </summary>
    Private Function RunCustProc(ByVal pButton As String, Optional pIdItem As Integer = 0) As Boolean
        Return c_hab.RunCustProc(IdHabKopf, "HAB", pButton, pIdItem, False, "")
    End Function

    Private Function ExecuteCustomAddon(ByVal pAction As String)
        ' The add-on receives the "HAB" tag and the current header id as its form parameters.
        Dim formParams = FillParamters(_pTag:="HAB", _pIdsKopf:=IdHabKopf)
        Return New C_FormAction(Me).ExecuteCustomAddOn("F_HAB", pAction, formParams)
    End Function

    ''' <summary>
    ''' True while a line that has not been saved yet is being edited, i.e. after ActionEdit(True)
    ''' set Id_HDS to 0.
    ''' </summary>
    Private Function IsEditModeNew() As Boolean
        Return IsEditMode AndAlso Id_HDS = 0
    End Function
    Public Function AllowEnterMantel() As Boolean
        Return clItemHDS.Erfassungsart_TYP = "MANTEL"
    End Function
    Public Function AllowEnterHoehen() As Boolean
        Return clItemHDS.Erfassungsart_TYP = "HOEHEN"
    End Function

    ''' <summary>
    ''' Returns False when the user cancels the import question or when any invoice references the
    ''' line or its group. A No answer still allows editing but marks the item for import.
    ''' </summary>
    Public Function AllowEdit() As Boolean
        'wenn in  T_OPTION.OPT_NAME = DISABLE_SI_HE_04 kein Eintrag vorhanden, dann vor der Änderung der Bearbeitung nachfragen , ob die HDS aus dem Import neu eingelesen werden soll

        If C_AppSettings.GetAppSettings(Of Integer)("DISABLE_SI_HE_04") = 0 AndAlso Me.Id_HDS >= 0 Then
            'im Datenimport wurde aktualisieren ausgewählt
            If Me.getRowDataValue(Of Boolean)("IMPORTIEREN") Then
                ' The No button gets a custom caption before the message is shown.
                LanviVo.C_MssgBox.textNo = Me.ColString("1431")
                Dim rMantbox = LanviVo.C_MssgBox.Meldung("SI-HE-04", LanviVo.ucMssgBoxTyp.YesNoCancel, "", "")

                ' Yes allows editing unchanged, No sets clItemHDS.ImportRow and continues, and
                ' Cancel stops the edit.
                If rMantbox = MsgBoxResult.Yes Then
                Else
                    If rMantbox = MsgBoxResult.No Then
                        clItemHDS.ImportRow = True
                    Else
                        'cancel
                        Return False
                    End If
                End If
            End If
        End If

        ' By default the invoice check covers only this line. For a height header or a Mantel
        ' group, idHDS becomes a subquery so that every line of that group is checked.
        Dim idHDS As String = Id_HDS.ToString

        If clItemHDS.ID_HoehenKopf > 0 Then
            idHDS = "Select ID_HAB FROM HAB_HOEHEN_HAB " & " WHERE ID_HAB_HOEHEN_KOPF = 0" & clItemHDS.ID_HoehenKopf
        ElseIf clItemHDS.ID_Mantel > 0 Then
            idHDS = "Select ID FROM HAB WHERE HAB_MANTEL_ID = " & clItemHDS.ID_Mantel
        End If


        Dim rechNr As String = ""
        ' Invoice numbers are grouped, so a number appears once even if several lines of the group
        ' are on it.
        Dim dt As DataTable = Data.Table("Select RECH_KOPF.NUMMER FROM RECH_KOPF " &
                                         "INNER JOIN RECH_HOLZ_HAB On RECH_KOPF.ID = RECH_HOLZ_HAB.ID_RECH_KOPF " &
                                         "WHERE RECH_HOLZ_HAB.ID_HAB In (" & idHDS & ") " &
                                         "GROUP BY RECH_KOPF.NUMMER")
        rechNr = ""
        ' Builds a comma-separated list, e.g. invoices 1001 and 1002 give "1001, 1002".
        For i As Integer = 0 To dt.Rows.Count - 1
            rechNr &= IIf(rechNr = "", "", ", ") & dt.Rows(i)("NUMMER").ToString
        Next
        ' Any invoice found blocks the edit and names the invoice numbers in the message.
        If (rechNr <> "") Then
            Meldung("FE-GL-37{ [Rechnung existiert:  " + rechNr & "]}", LanviVo.ucMssgBoxTyp.Critical, "", "")
            Return False
        End If

        dt = Nothing
        Return True

    End Function

End Class
