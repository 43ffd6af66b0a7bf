' Adapts the entry form to the chosen capture type and piece kind, steers focus between fields,
' derives diameter, factor and volume values, and resolves typed lot and polter numbers to
' database IDs. RefreshEingabePlicht reads per-field editable and required settings, applies them
' to controls found by name, then overrides several fields by the kind 'F' or 'K' read from
' T_KLST. Folgefelder and CursorSteuerung must each be called once with "LOAD" to fill the shared
' tables dtFelder and dtCursor before any other call, which then looks up the MODEL list for
' uchErfassungsart. calcUfakt chains into KubaturCalculation and calcDtMenge, while CheckLos and
' CheckPolter keep the found ID in the control's Tag.
Imports ObraBex
Imports WfpNGcHAB
Imports LanreTo
Imports DorlaVex
Imports LanviVo
Imports DevExpress.XtraEditors
Imports IWfpControls = ObraBex.IMidetorControls

Partial Public Class ucHabHDS
    Inherits DevExpress.XtraEditors.XtraUserControl
    Implements IHabTabControls
#Region "Folgefelder"
    ''' <summary>
    ''' Order matters: stored field settings are applied first, then the 'F'/'K' overrides, then the
    ''' combined locks below, so later steps win over the settings table.
    ''' </summary>
    Private Sub RefreshEingabePlicht()
        Dim dt As DataTable
        Dim strKLST As String = ""
        Dim strHolzSorteIST_KLST As String = ""


        If uchKlst.ValueID <> "" Then
            ' The CASE yields 'F' when IST_FSTUCK is set, otherwise 'K' when IST_KSTUCK is set,
            ' otherwise an empty string; no row leaves strKLST empty as well.
            Dim dtKlst As DataTable = C_Data.Table("SELECT CASE WHEN IST_FSTUCK = 1 THEN 'F' WHEN IST_KSTUCK= 1 THEN 'K' ELSE '' END FROM T_KLST WHERE ID = 0" & uchKlst.ValueID)
            If dtKlst.Rows.Count <> 0 Then strKLST = dtKlst.Rows(0)(0).ToString()
            dtKlst = Nothing

            If strKLST = "F" Or strKLST = "K" Then
                ' The wood sort is looked up only for 'F' or 'K'; prefixing "0" keeps the
                ' statement well formed when uchHolzsorte has no ID.
                Dim dtHolzSorte As DataTable = C_Data.Table("SELECT ID FROM T_HOLZSORTE WHERE IST_KLST = 1 AND ID = 0" & uchHolzsorte.ValueID)
                If dtHolzSorte.Rows.Count <> 0 Then strHolzSorteIST_KLST = dtHolzSorte.Rows(0)(0).ToString()
                dtHolzSorte = Nothing
            End If
        End If

        dt = C_Data.Table("SELECT FELD,EINGABE,PLICHT FROM EINST_FELD_EING_PLICHT WHERE TREEVIEW = 'HAB' AND ID_T_ERFASSUNGSART = 0" & Me.uchErfassungsart.ValueID)

        'FIX BEI FEHLENDEN ARRAYLISTEN EINTRÄGEN
        Dim alFelder As ArrayList = c_hab.Eingabe_Feld()
        ' Every field returned by c_hab.Eingabe_Feld that has no settings row gets an in-memory
        ' default row (editable, not required), so each known field is still processed below;
        ' element (1) of each entry is the control name.
        For i As Integer = 0 To alFelder.Count - 1
            ' UBound of an empty Select result is -1, so a negative value means no row exists for
            ' this field name.
            If UBound(dt.Select("FELD = '" & alFelder(i)(1) & "'")) < 0 Then
                Dim dtRow As DataRow = dt.NewRow
                dtRow("FELD") = alFelder(i)(1)
                dtRow("EINGABE") = 1
                dtRow("PLICHT") = 0
                dt.Rows.Add(dtRow)
            End If
        Next

        For Each objRow In dt.Rows
            If objRow("FELD").ToString <> "" Then
                ' Searching with True also looks inside nested containers; only the first match is
                ' used.
                Dim foundedControls() As Control = Me.Controls.Find(objRow("FELD").ToString, True)

                If foundedControls.Length <> 0 Then
                    If objRow("FELD").ToString = "uchKLST" Then
                        ' uchKlst is cleared and locked unless the selected wood sort has IST_KLST
                        ' set and the setting allows input; EINGABE and PLICHT are converted
                        ' implicitly to Boolean.
                        If strHolzSorteIST_KLST = "" OrElse Not objRow("EINGABE") Then
                            Me.uchKlst.Value = ""
                            Me.uchKlst.ValueLock = True
                            Me.uchKlst.ValueRequired = False
                        Else
                            Me.uchKlst.ValueLock = False
                            Me.uchKlst.ValueRequired = objRow("PLICHT")
                        End If
                    Else
                        ' Controls that do not implement IWfpControls are left untouched.
                        If TypeOf foundedControls(0) Is IWfpControls Then
                            Dim wfpControl As IWfpControls = foundedControls(0)
                            wfpControl.ValueLock = Not objRow("EINGABE")
                            wfpControl.ValueRequired = objRow("PLICHT")
                            wfpControl = Nothing
                        End If
                    End If
                End If
            End If
        Next

        ' Kind 'K' fixes the piece count at 1 and makes the trunk number mandatory.
        If strKLST = "K" Then
            Me.ucnStk.ValueLock = True
            Me.ucnStk.Value = "1"
            Me.ucnStammNr.ValueRequired = True
        ElseIf strKLST = "F" Then
            ' For a new record whose previous HDS row has IST_FSTUCK set, uchKlst stays editable;
            ' otherwise the kind is fixed along with the other header fields below.
            If IsEditModeNew() AndAlso getRowDataValue(Of Boolean)(Me.clItemHDS.ID_HDS_Prev, "IST_FSTUCK") Then '21622
                Me.uchKlst.ValueLock = False
            Else
                Me.uchKlst.ValueLock = True
            End If
            Me.ucnStk.Value = "0"
            Me.ucnStk.ValueLock = True
            Me.uchFarbe.ValueLock = True
            Me.uchHolzart.ValueLock = True
            Me.uchHolzsorte.ValueLock = True
            Me.uctLosKopf.ValueLock = True
            Me.uctPolter.ValueLock = True
            Me.uchQuasator.ValueLock = True
            Me.uchGemarkung.ValueLock = True
        Else
            Me.ucnStammNr.ValueRequired = False
        End If

        ' These two locks are set for every kind, so they are released again when the kind is no
        ' longer 'F'.
        Me.uchHabart.ValueLock = strKLST = "F"
        Me.uchErfassungsart.ValueLock = strKLST = "F"
        ' VB Or does not short-circuit, so AllowEnterMantel is always evaluated; the trunk number
        ' is editable only when the kind is not 'F', AllowEnterMantel is false, the count is
        ' exactly "1" and the toggle is on; for 'K' the count was just set to "1", so only the
        ' last two conditions decide.
        Me.ucnStammNr.ValueLock = strKLST = "F" Or AllowEnterMantel() Or Me.ucnStk.Value <> "1" Or Not tsStammNr.IsOn
        ' The toggle uses the same conditions except its own state, so it can be switched back on
        ' while the number field is locked.
        Me.tsStammNr.Enabled = Not (strKLST = "F" Or AllowEnterMantel() Or Me.ucnStk.Value <> "1")

        Me.ucnMenge.ValueLock = clItemHDS.Erfassungsart_TYP = "MANTEL"
        ' Copies the lock state of ucnTrocken, so that field's lock must already be final when
        ' this runs.
        Me.ucnWasserGehalt.ValueLock = Me.ucnTrocken.ValueLock

        'NEU: 19332 und nicht locked
        Me.sbLosEdit.Visible = Not uctLosKopf.ValueLock AndAlso C_Rights.IsNodeVisible("HAB_TAB_LOS")
        Me.sbPolterEdit.Visible = Not uctPolter.ValueLock AndAlso C_Rights.IsNodeVisible("HAB_TAB_POLTER")
    End Sub

    ''' <summary>
    ''' With "LOAD" rebuilds dtFelder from every permitted capture type, left-joined with its
    ''' standard MODELS row whose RELATION is the prefix plus the type ID, and returns an empty
    ''' string; any other action returns the semicolon list stored for the current type.
    ''' </summary>
    Private Function Folgefelder(ByVal pAction As String) As String
        Dim strFolge_Felder As String = ""

        If pAction = "LOAD" Then
            dtFelder = New DataTable

            dtFelder.Columns.Add("ID_T_ERFASSUNGSART", GetType(Integer))
            dtFelder.Columns.Add("KURZ", GetType(String))
            dtFelder.Columns.Add("LANG", GetType(String))
            dtFelder.Columns.Add("ID_MODELS", GetType(String))
            dtFelder.Columns.Add("NAME", GetType(String))
            dtFelder.Columns.Add("MODEL", GetType(String))


            Dim dtItem As DataTable

            dtItem = C_Data.Table("SELECT T_ERFASSUNGSART.ID,T_ERFASSUNGSART.KURZ,T_ERFASSUNGSART.LANG,MODELS.NAME,MODELS.MODEL, MODELS.ID AS ID_MODELS " &
                                  "FROM T_ERFASSUNGSART LEFT JOIN MODELS ON MODELS.RELATION = 'FOLGE_FELDER_HAB_' +CAST(T_ERFASSUNGSART.ID AS nvarchar) AND MODELS.STANDART = 1 " &
                                  "WHERE ISNULL(T_ERFASSUNGSART.UNZULASSIG,0)=0 " &
                                  "ORDER BY T_ERFASSUNGSART.LDNR")

            For i As Integer = 0 To dtItem.Rows.Count - 1
                Dim row As DataRow = dtFelder.NewRow
                row("ID_T_ERFASSUNGSART") = dtItem.Rows(i)("ID")
                row("KURZ") = dtItem.Rows(i)("KURZ").ToString
                row("LANG") = dtItem.Rows(i)("LANG").ToString
                ' Types without a model keep NULL in the model columns, which ToString later turns
                ' into an empty list.
                If dtItem.Rows(i)("ID_MODELS").ToString <> "" Then
                    row("ID_MODELS") = dtItem.Rows(i)("ID_MODELS").ToString
                    row("NAME") = dtItem.Rows(i)("NAME").ToString
                    row("MODEL") = dtItem.Rows(i)("MODEL").ToString
                End If
                dtFelder.Rows.Add(row)
            Next
            dtItem = Nothing
        Else
            If Me.uchErfassungsart.ValueID <> "" Then
                ' The loop has no Exit For, so if several rows carried the same type ID the last
                ' one would win.
                For i As Integer = 0 To dtFelder.Rows.Count - 1
                    If dtFelder.Rows(i)("ID_T_ERFASSUNGSART").ToString = Me.uchErfassungsart.ValueID Then
                        strFolge_Felder = dtFelder.Rows(i)("MODEL").ToString
                    End If
                Next

                ' Wrapping in semicolons matches ucnStk only as a whole entry; e.g.
                ' "ucnMenge;ucnStk;ucnLaenge" becomes ";ucnMenge;ucnStk;ucnLaenge;", then
                ' ";ucnMenge;ucnLaenge;" and after Trim "ucnMenge;ucnLaenge".
                If strFolge_Felder <> "" AndAlso InStr(";" & strFolge_Felder & ";", ";ucnStk;") <> 0 Then

                    ' ucnStk is dropped from the list only for capture types of TYP 'EINZEL'.
                    If C_Data.Table("SELECT ID FROM T_ERFASSUNGSART WHERE TYP = 'EINZEL' AND ID = " & Me.uchErfassungsart.ValueID).Rows.Count = 1 Then
                        strFolge_Felder = (";" & strFolge_Felder & ";").ToString().Replace(";ucnStk;", ";").Trim(";"c)
                    End If
                End If
            End If
        End If

        Return strFolge_Felder
    End Function


    ''' <summary>
    ''' "LOAD" fills dtCursor like Folgefelder but from the cursor models; "FIRST" focuses the first
    ''' listed control, and any other action is taken as the name of the control being left, moving
    ''' focus to the next one or saving after the last one.
    ''' </summary>
    Private Sub CursorSteuerung(ByVal pAction As String)
        If pAction = "LOAD" Then
            dtCursor = New DataTable

            dtCursor.Columns.Add("ID_T_ERFASSUNGSART", GetType(Integer))
            dtCursor.Columns.Add("KURZ", GetType(String))
            dtCursor.Columns.Add("LANG", GetType(String))
            dtCursor.Columns.Add("ID_MODELS", GetType(String))
            dtCursor.Columns.Add("NAME", GetType(String))
            dtCursor.Columns.Add("MODEL", GetType(String))
            Dim dtItem As DataTable

            dtItem = C_Data.Table("SELECT T_ERFASSUNGSART.ID,T_ERFASSUNGSART.KURZ,T_ERFASSUNGSART.LANG,MODELS.NAME,MODELS.MODEL, MODELS.ID AS ID_MODELS " &
                                  "FROM T_ERFASSUNGSART LEFT JOIN MODELS ON MODELS.RELATION = 'CURSOR_HAB_' +CAST(T_ERFASSUNGSART.ID AS nvarchar) AND MODELS.STANDART = 1 " &
                                  "WHERE ISNULL(T_ERFASSUNGSART.UNZULASSIG,0)=0 " &
                                  "ORDER BY T_ERFASSUNGSART.LDNR")

            For i As Integer = 0 To dtItem.Rows.Count - 1
                Dim row = dtCursor.NewRow
                row("ID_T_ERFASSUNGSART") = dtItem.Rows(i)("ID")
                row("KURZ") = dtItem.Rows(i)("KURZ").ToString
                row("LANG") = dtItem.Rows(i)("LANG").ToString
                If dtItem.Rows(i)("ID_MODELS").ToString <> "" Then
                    row("ID_MODELS") = dtItem.Rows(i)("ID_MODELS").ToString
                    row("NAME") = dtItem.Rows(i)("NAME").ToString
                    row("MODEL") = dtItem.Rows(i)("MODEL").ToString
                End If
                dtCursor.Rows.Add(row)
            Next

            dtItem = Nothing

        Else
            Dim blnCTRL_M As Boolean = False
            If uchErfassungsart.ValueID <> "" Then
                Dim strCurosor As String = ""
                For i As Integer = 0 To dtCursor.Rows.Count - 1
                    If dtCursor.Rows(i)("ID_T_ERFASSUNGSART").ToString = uchErfassungsart.ValueID Then
                        strCurosor = dtCursor.Rows(i)("MODEL").ToString
                        Exit For
                    End If
                Next
                If strCurosor <> "" Then
                    ' Split keeps empty segments, so a leading semicolon leaves arrControl(0)
                    ' empty and "FIRST" falls back to the default focus.
                    Dim arrControl() As String = Split(strCurosor, ";")
                    If pAction = "FIRST" Then
                        If arrControl(0) <> "" Then
                            Dim arrControlID As Control() = Me.Controls.Find(arrControl(0), True)
                            If arrControlID.Length <> 0 Then
                                arrControlID(0).Focus()
                                blnCTRL_M = True
                            End If
                        End If
                    Else
                        For i As Integer = 0 To UBound(arrControl)
                            ' The single Case is a plain string comparison; Exit For stops at the
                            ' first matching position, so a name listed twice always uses its
                            ' first occurrence; e.g. list "a;b;c" with action "b" focuses "c",
                            ' with action "c" saves.
                            Select Case pAction
                                Case arrControl(i)
                                    If i = UBound(arrControl) Then
                                        blnCTRL_M = True
                                        ' Validate commits the pending edit of the focused control
                                        ' before ActionSave reads the values.
                                        If Not Me.ParentForm Is Nothing Then Me.ParentForm.Validate()
                                        Dim intResult As Integer = ActionSave()

                                        If intResult > 0 Then
                                            ' The event is raised only for a positive save result,
                                            ' passing that result on.
                                            RaiseEvent OnCustomAction(intResult, "HAB_STEUERUNG_SAVE")
                                        End If
                                    Else
                                        Dim arrControlID As Control() = Me.Controls.Find(arrControl(i + 1), True)
                                        If arrControlID.Length <> 0 Then
                                            arrControlID(0).Focus()
                                            blnCTRL_M = True
                                        End If

                                    End If
                                    Exit For
                            End Select
                        Next

                    End If

                End If
            End If
            ' Reached when no list exists, the name is not listed or the target control is not
            ' found; "FIRST" then focuses the capture type and other actions send a Tab key.
            If Not blnCTRL_M Then
                If pAction = "FIRST" Then
                    uchErfassungsart.Focus()
                Else
                    SendKeys.Send("{TAB}")
                End If
            End If
        End If

    End Sub
#End Region

#Region "calculate"
    ''' <summary>
    ''' Skipped entirely when the capture type calculates single trunks itself.
    ''' </summary>
    Private Sub CalculateDM()
        If Not clItemHDS.Erfassungsart_EINZELSTAMM_CALC Then
            ' The IDs of units with FM = 1 are read once and cached for the control's lifetime.
            If alFM Is Nothing Then
                alFM = New ArrayList
                Dim dt As DataTable = C_Data.Table("SELECT ID FROM T_ME where FM = 1")
                For i As Integer = 0 To dt.Rows.Count - 1
                    alFM.Add(dt.Rows(i)(0).ToString)
                Next
                dt = Nothing
            End If

            ' A diameter is derived only for non-zero length and count, a quantity and a unit from
            ' the cached list.
            If ucnLaenge.Value <> "" AndAlso CDec(ucnLaenge.Value) <> 0 AndAlso ucnStk.Value <> "" AndAlso CDec(ucnStk.Value) <> 0 AndAlso ucnMenge.Value <> "" AndAlso uchMe.ValueID <> "" AndAlso alFM.Contains(uchMe.ValueID) Then
                Dim Pi As Double = 3.1416

                ' Solves V = n·L·π·d²/40000 for d, 40000 being 4 × 100²; e.g. volume 1, count 1,
                ' length 4: 1/(4·3.1416) = 0.0796, × 40000 = 3183.1, root 56.42, rounded to 56.
                ucnDm.Value = Math.Round(Math.Sqrt(CDec(ucnMenge.Value) / (CInt(ucnStk.Value) * CDec(ucnLaenge.Value) * Pi) * 40000), 0, MidpointRounding.AwayFromZero)

            Else
                ' A diameter is cleared only when its field is locked, so a manually entered value
                ' survives missing inputs.
                If ucnDm.ValueLock Then
                    ucnDm.Value = ""
                End If
            End If
        End If
    End Sub

    Private Sub CalculateStkl()
        Dim strStkl_ID As String = uchStkl.ValueID
        Dim strStkl As String = uchStkl.Value

        ' Only if strStkl_ID differs from the control's ID after the call are ID, text and
        ' ValueCheck applied, so an unchanged class triggers no re-check.
        cl_HabDll.CalculateStkl(strStkl_ID, strStkl, uchHolzsorte.ValueID, ucnDm.Value, tsRindeProzent.IsOn, ucnRindeWert.Value, uchRindenkennz.ValueID)


        If strStkl_ID <> uchStkl.ValueID Then
            uchStkl.ValueID = strStkl_ID
            uchStkl.Value = strStkl
            uchStkl.ValueCheck()
        End If

    End Sub


    ''' <summary>
    ''' Works only in edit mode; with the manual toggle off the factor is fetched for the current
    ''' unit, wood, class, bark, length and dryness, and it is cleared when no unit is chosen.
    ''' </summary>
    Private Sub calcUfakt()
        If IsEditMode Then
            If (Not tsUFakt.IsOn) Then
                If uchMe.Value <> "" Then
                    Me.ucnUFakt.Value = cl_HabDll.GetUfakt(uchMe.ValueID, uchHolzart.ValueID, uchHolzsorte.ValueID, uchGkl.ValueID,
                                                                 uchRindenkennz.ValueID, ucnLaenge.Value, ucnTrocken.Value, cl_Menge.ATTO.Menge,
                                                                 ucnKubatur.Value.ToString(), ucnMenge.Value)
                Else
                    Me.ucnUFakt.Value = ""
                End If
                ' The volume is recomputed from quantity and factor only when the factor was
                ' calculated; with the toggle on the manually entered factor is left alone.
                KubaturCalculation(Me.ucnMenge.Value, Me.ucnUFakt.Value)
            End If
            ' The quantity table is refreshed in edit mode whatever the toggle state.
            calcDtMenge()
        End If
    End Sub

    Private Sub calcDtMenge()
        ' Passes all current quantity-related field values; argument order must follow
        ' cl_Menge.SetValue.
        cl_Menge.SetValue(uchMe.ValueID, ucnMenge.Value, ucnKubatur.Value, ucnUFakt.Value, tsUFakt.IsOn, uchHolzart.ValueID, uchHolzsorte.ValueID, uchGkl.ValueID, uchRindenkennz.ValueID, ucnLaenge.Value, ucnTrocken.Value)
    End Sub

    Private Sub KubaturCalculation(ByVal pStrMenge As String, ByVal pStrUfakt As String)
        Dim dblNumber As Double

        ' Both strings must parse as numbers (And evaluates both sides); dblNumber only serves as
        ' the parse target, e.g. "2.5" and "0.8" give a volume of 2, while an empty factor clears
        ' the volume.
        If Double.TryParse(pStrMenge, dblNumber) And Double.TryParse(pStrUfakt, dblNumber) Then
            ucnKubatur.Value = CDbl(pStrMenge) * CDbl(pStrUfakt)
        Else
            ucnKubatur.Value = Nothing
        End If
    End Sub
#End Region

#Region "Test"
    ''' <summary>
    ''' Repeats the factor lookup of calcUfakt with a caller-supplied length and writes no field;
    ''' returns an empty string when the toggle is on or no unit is chosen.
    ''' </summary>
    Public Function calcUfakt_Hoehen(pStrLaenge As String) As String
        Dim strResult As String = ""

        If Not tsUFakt.IsOn AndAlso uchMe.Value <> "" Then
            strResult =
                cl_HabDll.GetUfakt(uchMe.ValueID, uchHolzart.ValueID, uchHolzsorte.ValueID, uchGkl.ValueID,
                                                                 uchRindenkennz.ValueID, pStrLaenge, ucnTrocken.Value, cl_Menge.ATTO.Menge,
                                                                 ucnKubatur.Value, ucnMenge.Value)

        End If

        Return strResult
    End Function
#End Region


#Region "Polter"
    Private Sub Polter_Erfassungsart(ByVal strErfassung_TYP As String, ByVal isFolgeFeld As Boolean)
        ' A default polter is proposed only for non-'EINZEL' types when the polter field is
        ' editable and still empty and a capture type is set.
        If strErfassung_TYP <> "EINZEL" AndAlso Not uctPolter.ValueLock AndAlso uctPolter.Value = "" AndAlso uchErfassungsart.Value <> "" Then
            If isFolgeFeld AndAlso uctPolter.Value <> "" Then
            Else
                ' The left join keeps only polters of this header that no HAB row references yet,
                ' and the first one by NUMMER is proposed.
                Dim strSQLPolter As String = "SELECT POLTER.NUMMER FROM POLTER LEFT JOIN HAB ON HAB.ID_HAB_KOPF = " & IdHabKopf & " AND HAB.ID_POLTER = POLTER.ID WHERE HAB.ID IS NULL AND POLTER.ID_HAB_KOPF = " & IdHabKopf & " ORDER BY POLTER.NUMMER"
                uctPolter.Tag = ""
                Dim dtPolter As DataTable = C_Data.Table(strSQLPolter)
                If dtPolter.Rows.Count = 0 OrElse IsDBNull(dtPolter.Rows(0)(0)) Then
                    ' With no free polter a new number is requested, but only when the user may
                    ' see and edit the polter tab; otherwise the field stays empty.
                    If C_Rights.IsNodeVisible("HAB_TAB_POLTER") AndAlso Not C_Rights.IsNodeReadOnly("HAB_TAB_POLTER") Then
                        uctPolter.Value = c_hab.GetNewNumber("POLTER", IdHabKopf)
                    End If
                Else
                    uctPolter.Value = dtPolter.Rows(0)(0).ToString()
                End If
                dtPolter = Nothing
                ' CheckPolter then resolves the proposed number to its ID, or asks to create it.
                CheckPolter(True)

            End If

        End If
    End Sub

    ''' <summary>
    ''' Returns True for an empty field or a number found in this header; a found number replaces
    ''' the typed text with the stored LOSNR and stores the ID in Tag.
    ''' </summary>
    Private Function CheckLos(ByVal pShowMsg As Boolean) As Boolean
        Dim blnResult As Boolean = True

        If uctLosKopf.Value = "" Then
            uctLosKopf.Tag = ""
            Me.uctLosKopf.Value = ""
        Else
            ' Single quotes are doubled so the typed number matches literally.
            Dim dtPolter As DataTable = C_Data.Table(
                    "SELECT HAB_LOS_KOPF.ID, HAB_LOS_KOPF.LOSNR " &
                    " FROM HAB_LOS_KOPF " &
                    " WHERE ID_HAB_KOPF = 0" & IdHabKopf &
                    " AND LOSNR = '" & Replace(uctLosKopf.Value, "'", "''") & "'" &
                    " ORDER BY HAB_LOS_KOPF.LOSNR ")

            If dtPolter.Rows.Count = 0 Then
                ' Without edit rights on the lot tab an unknown number is rejected and cleared,
                ' with a message only when pShowMsg is set.
                If Not C_Rights.IsNodeVisible("HAB_TAB_LOS") OrElse C_Rights.IsNodeReadOnly("HAB_TAB_LOS") Then
                    blnResult = False
                    If pShowMsg Then
                        C_MssgBox.Meldung("FE-G1-11{" & uctLosKopf.ValueCaption & "}", ucMssgBoxTyp.Achtung)
                    End If
                    uctLosKopf.Tag = ""
                    Me.uctLosKopf.Value = ""
                Else
                    If pShowMsg Then
                        ' With the auto-insert setting the stored procedure creates the lot and
                        ' the first cell of its result becomes the Tag, and the result stays True.
                        If C_AppSettings.GetAppSettings(Of Boolean)("HAB_LOS_KOPF_AUTO_INS") Then '20653
                            uctLosKopf.Tag = C_Data.Table("wfp_HAB_LOS_KOPF_INS",
                                                C_Data.ParBindInt32("ID_HAB_KOPF", IdHabKopf),
                                                C_Data.ParBindNVarCh("LOSNR", 20, uctLosKopf.Value),
                                                C_Data.ParBindInt32("ID_USERS", C_SharedData.ID_User),
                                                C_Data.ParBindInt32("ID_USERS_ANDERUNG", C_SharedData.ID_User)
                                                ).Rows(0)(0)
                        Else
                            ' Answering No clears the field but still returns True; Yes returns
                            ' False and opens lot editing for the typed number.
                            If C_MssgBox.Meldung("SI-HE-30{" & uctLosKopf.ValueCaption & "}", ucMssgBoxTyp.JaNein) = MsgBoxResult.No Then
                                uctLosKopf.Tag = ""
                                Me.uctLosKopf.Value = ""
                            Else
                                blnResult = False
                                uctLosKopf.Value = uctLosKopf.Value
                                GoToLosEdit("")
                            End If
                        End If

                    Else
                        ' Without pShowMsg an unknown number is kept and reported as False without
                        ' asking.
                        blnResult = False
                    End If

                End If
            Else
                uctLosKopf.Tag = dtPolter.Rows(0)("ID").ToString
                uctLosKopf.Value = dtPolter.Rows(0)("LOSNR").ToString
            End If

            dtPolter = Nothing
        End If
        Return (blnResult)

    End Function
    ''' <summary>
    ''' Mirrors CheckLos, but the result starts as False, so only an empty field or a number found
    ''' in this header returns True; auto-insert and declining creation both return False.
    ''' </summary>
    Private Function CheckPolter(ByVal pShowMsg As Boolean) As Boolean
        Dim blnResult As Boolean = False
        If uctPolter.Value <> "" Then
            Dim dtPolter As DataTable = C_Data.Table(
                    "Select POLTER.ID, POLTER.NUMMER " &
                    " FROM POLTER " &
                    " WHERE ID_HAB_KOPF = 0" & IdHabKopf &
                    " And NUMMER = '" & Replace(uctPolter.Value, "'", "''") & "'" &
                    " ORDER BY POLTER.NUMMER ")

            If dtPolter.Rows.Count = 0 Then
                If Not C_Rights.IsNodeVisible("HAB_TAB_POLTER") OrElse C_Rights.IsNodeReadOnly("HAB_TAB_POLTER") Then
                    blnResult = False
                    If pShowMsg Then
                        C_MssgBox.Meldung("FE-G1-11{" & uctPolter.ValueCaption & "}", ucMssgBoxTyp.Achtung)
                    End If
                    uctPolter.Tag = ""
                    Me.uctPolter.Value = ""
                Else
                    If pShowMsg Then
                        If C_AppSettings.GetAppSettings(Of Boolean)("POLTER_AUTO_INS") Then '20653
                            ' The stored procedure creates the polter for this header and its
                            ' first result cell becomes the Tag.
                            uctPolter.Tag = C_Data.Table("wfp_HAB_POLTER_INS",
                                                C_Data.ParBindNVarCh("NUMMER", 20, uctPolter.Value),
                                                C_Data.ParBindInt32("ID_USERS", C_SharedData.ID_User),
                                                C_Data.ParBindInt32("ID_USERS_ANDERUNG", C_SharedData.ID_User),
                                                C_Data.ParBindInt32("ID_HAB_KOPF", IdHabKopf)
                                                ).Rows(0)(0)
                        Else
                            If C_MssgBox.Meldung("SI-HE-02{" & uctPolter.ValueCaption & "}", ucMssgBoxTyp.JaNein) = MsgBoxResult.No Then
                                uctPolter.Tag = ""
                                Me.uctPolter.Value = ""
                            Else
                                blnResult = False
                                GoToPolterEdit("")
                            End If
                        End If

                    Else
                        blnResult = False
                    End If

                End If
            Else
                ' A match stores the ID in Tag and replaces the typed text with the stored NUMMER.
                uctPolter.Tag = dtPolter.Rows(0)("ID").ToString
                uctPolter.Value = dtPolter.Rows(0)("NUMMER").ToString
                blnResult = True
            End If

            dtPolter = Nothing
        Else
            uctPolter.Tag = ""
            Me.uctPolter.Value = ""
            ' An empty field clears Tag and counts as valid.
            Return True
        End If
        Return blnResult

    End Function

#End Region

End Class
