' Fills address fields of the address control automatically, partly from database lookups and
' partly from an AI prefill of a new address. The region helpers read the current field values and
' write back only on a unique match: postcode, place and nation give state and district, and the
' place name gives the municipality. OnClickBtnKIAusfuellen can be started directly or from a
' click on the alert toast. It guards against re-entry with m_AiPrefillRunning, calls the
' configured provider with a 60-second timeout and passes a found result to ApplyPrefill. The
' alerter handlers place the toast on screen and route clicks by their Tag.
Imports DevExpress.XtraBars.Alerter
Imports DevExpress.XtraEditors
Imports Microsoft.Data.SqlClient
Imports LanviVo
Imports ValvaLia
Imports DorlaVex

Partial Public Class ucAdr1
    Inherits DevExpress.XtraEditors.XtraUserControl
    Implements IAdrTabControls

#Region "Private Declarations"

#End Region

#Region "Region-Helper: PLZ/Ort + Gemeinde"

    ''' <summary>
    '''     Sucht PLZ+Ort in TSP_PLZ_ORT, filtert nach der
    '''     gewaehlten Nation und setzt Bundesland/Landkreis
    ''' </summary>
    Private Function TryFillRegionFromPlzUndOrt() As Boolean
        Try
            ' Returns False without querying unless postcode, place and nation are all set. A
            ' place made only of spaces also counts as empty.
            If uctPLZ.Value = "" OrElse uctORT.Value.Trim() = "" OrElse uchNationen.ValueID = "" Then Return False
            ' The place is compared case-insensitively. The LEFT JOINs keep postcode rows that
            ' have no state or district and return empty columns for them.
            Dim StrSQL As String = "SELECT TSP_PLZ_ORT.ID, TSP_PLZ_ORT.ORT, TSP_PLZ_ORT.ID_T_BUNDESLAND, T_BUNDESLAND.KURZ AS BUNDES_KURZ, T_BUNDESLAND.LANG AS BUNDES_LANG, " &
                               "TSP_PLZ_ORT.ID_T_LANDKREIS, T_LANDKREIS.NUMMER AS LAND_NUM, T_LANDKREIS.LANG AS LAND_LANG " &
                               "FROM TSP_PLZ_ORT " &
                               "LEFT JOIN T_BUNDESLAND ON T_BUNDESLAND.ID = TSP_PLZ_ORT.ID_T_BUNDESLAND " &
                               "LEFT JOIN T_LANDKREIS ON T_LANDKREIS.ID = TSP_PLZ_ORT.ID_T_LANDKREIS " &
                               "WHERE TSP_PLZ_ORT.ID_T_NATIONEN = @NAT AND TSP_PLZ_ORT.PLZ = @PLZ AND UPPER(TSP_PLZ_ORT.ORT) = UPPER(@ORT)"
            Dim DtL As DataTable = C_Data.Table(StrSQL, New SqlParameter() {
                C_Data.ParBindNVarCh("PLZ", 20, uctPLZ.Value.Trim()),
                C_Data.ParBindNVarCh("ORT", 100, uctORT.Value.Trim()),
                C_Data.ParBindNVarCh("NAT", 20, uchNationen.ValueID)})
            ' No match and several matches both leave every field unchanged. Only one unambiguous
            ' row is applied.
            If DtL.Rows.Count <> 1 Then Return False

            ' Replaces the typed place with the stored spelling, so the user's casing is replaced
            ' by the database's.
            uctORT.Value = DtL.Rows(0)("ORT").ToString()
            ' ToString of a database null yields an empty string, so a row without a state lands
            ' here. The state is cleared and its change handler is raised so that dependent fields
            ' can react.
            If DtL.Rows(0)("ID_T_BUNDESLAND").ToString() = "" Then
                uchBundesland.ValueID = ""
                uchBundesland.Value = ""
                uchBundesland.ValueLong = ""
                uchBundesland_ValueChanged()
            Else
                uchBundesland.ValueID = DtL.Rows(0)("ID_T_BUNDESLAND").ToString()
                uchBundesland.Value = DtL.Rows(0)("BUNDES_KURZ").ToString()
                uchBundesland.ValueLong = DtL.Rows(0)("BUNDES_LANG").ToString()
                uchLandkreis.ValueID = DtL.Rows(0)("ID_T_LANDKREIS").ToString()
                uchLandkreis.Value = DtL.Rows(0)("LAND_NUM").ToString()
                uchLandkreis.ValueLong = DtL.Rows(0)("LAND_LANG").ToString()
            End If
            Return True
        Catch ex As Exception
            ' Any database or conversion error is reported like a missing match.
            Return False
        End Try
    End Function

    ''' <summary>
    '''     Sucht Gemeinde nach Ort-Name und setzt sie, wenn
    '''     noch leer und nicht gesperrt
    ''' </summary>
    Private Function FillGemeindeFromOrt() As Boolean
        Try
            ' Never overwrites a municipality that is already chosen or locked, and needs a
            ' non-blank place.
            If uchGemeinde.ValueID <> "" OrElse uchGemeinde.ValueLock OrElse uctORT.Value.Trim() = "" Then Return False
            ' Nation, state and district filters are appended only when those fields are set, so
            ' the search narrows as more is known. All four parameters are always bound, even when
            ' the SQL does not use them.
            Dim StrSQL As String = "SELECT ID, KURZ, LANG FROM T_GEMEINDE " &
                               "WHERE UNZULASSIG = 0 AND (UPPER(LANG) = UPPER(@ORT) OR UPPER(KURZ) = UPPER(@ORT))" &
                               If(uchNationen.ValueID <> "", " AND ID_T_NATIONEN = @NAT", "") &
                               If(uchBundesland.ValueID <> "", " AND ID_T_BUNDESLAND = @BULA", "") &
                               If(uchLandkreis.ValueID <> "", " AND ID_T_LANDKREIS = @LKR", "")
            Dim DtL As DataTable = C_Data.Table(StrSQL, New SqlParameter() {
                C_Data.ParBindNVarCh("ORT", 100, uctORT.Value.Trim()),
                C_Data.ParBindNVarCh("NAT", 20, uchNationen.ValueID),
                C_Data.ParBindNVarCh("BULA", 20, uchBundesland.ValueID),
                C_Data.ParBindNVarCh("LKR", 20, uchLandkreis.ValueID)})
            ' Only a single hit is applied. Exceptions are swallowed and fall through to return
            ' False.
            If DtL.Rows.Count = 1 Then
                uchGemeinde.ValueID = DtL.Rows(0)("ID").ToString()
                uchGemeinde.Value = DtL.Rows(0)("KURZ").ToString()
                uchGemeinde.ValueLong = DtL.Rows(0)("LANG").ToString()
                Return True
            End If
        Catch ex As Exception
        End Try
        Return False
    End Function

#End Region

#Region "Nation-Aufloesung"

    Private Sub ResolveNation(ByVal pIso2 As String, ByVal pNameDe As String)
        ' Needs at least an ISO code or a German name to search.
        If pIso2 = "" AndAlso pNameDe = "" Then Return
        ' A row matching either the code or the name qualifies. TOP 1 with ORDER BY LDNR picks the
        ' lowest LDNR when several rows qualify.
        Dim StrSQL As String = "SELECT TOP 1 ID, KURZ_NATIO, LANG FROM T_NATIONEN " &
                               "WHERE UNZULASSIG = 0 AND (UPPER(KURZ_NATIO) = UPPER(@ISO) OR UPPER(LANG) = UPPER(@NAME)) " &
                               "ORDER BY LDNR"
        Dim DtL As DataTable = C_Data.Table(StrSQL, New SqlParameter() {
            C_Data.ParBindNVarCh("ISO", 10, pIso2),
            C_Data.ParBindNVarCh("NAME", 100, pNameDe)})
        ' With no match the nation stays as it was. There is no Try here, so database errors reach
        ' the caller.
        If DtL.Rows.Count = 1 Then
            uchNationen.ValueID = DtL.Rows(0)("ID").ToString()
            uchNationen.Value = DtL.Rows(0)("KURZ_NATIO").ToString()
            uchNationen.ValueLong = DtL.Rows(0)("LANG").ToString()
        End If
    End Sub

    Private Function IdAdrText() As String
        Return CStr(IdAdr)
    End Function

#End Region

#Region "KI-Adressfuellung"

    ''' <summary>
    '''     Positioniert den Alerter-Toast unterhalb des Kurzbezeichnungsfelds
    '''     bzw. rechts oben im UserControl
    ''' </summary>
    Private Sub m_AiAlerter_AlertFormLoad(ByVal s As Object, ByVal e As AlertFormLoadEventArgs)
        Dim form As Form = CType(e.AlertForm, Form)
        ' Manual start position is required; otherwise the alert form ignores the Location set
        ' below.
        form.StartPosition = FormStartPosition.Manual
        ' Anker: unter dem Feld bzw. rechts oben im UserControl
        Dim anchor As Point
        ' Anchors the toast 6 px under the short-name field, or 12 px inside the control's
        ' top-right corner.
        If m_AiToastNearField Then
            Dim fieldRect As Rectangle = uctKurzbezeichnung.RectangleToScreen(uctKurzbezeichnung.ClientRectangle)
            anchor = New Point(fieldRect.Left, fieldRect.Bottom + 6)
        Else
            Dim userControlScreenRect As Rectangle = Me.RectangleToScreen(Me.ClientRectangle)
            anchor = New Point(userControlScreenRect.Right - form.Width - 12, userControlScreenRect.Top + 12)
        End If
        ' Clamp auf Monitor
        Dim workingArea As Rectangle = Screen.FromControl(Me).WorkingArea
        ' Keeps the toast fully on the monitor. For example, with a working area from 0 to 1920, a
        ' form width of 300 and an anchor X of 1800, Min gives 1620 and Max keeps 1620.
        anchor.X = Math.Max(workingArea.Left, Math.Min(anchor.X, workingArea.Right - form.Width))
        anchor.Y = Math.Max(workingArea.Top, Math.Min(anchor.Y, workingArea.Bottom - form.Height))
        form.Location = anchor
    End Sub

    ''' <summary>
    '''     Reagiert auf Klicks auf den Alerter-Toast. Tag entscheidet, ob die
    '''     KI-Ausfuellung gestartet oder eine Quelle geoeffnet wird
    ''' </summary>
    Private Sub m_AiAlerter_AlertClick(ByVal s As Object, ByVal e As AlertClickEventArgs)
        ' A missing or non-string Tag becomes empty and triggers neither action.
        Dim tag As String = TryCast(e.Info.Tag, String)
        If tag Is Nothing Then tag = ""
        ' Closes the toast before acting, so it does not stay over the message box or the source
        ' view.
        e.AlertForm.Close()
        If tag = "OFFER" Then
            OnClickBtnKIAusfuellen()
        ElseIf tag.StartsWith("SRC|") Then
            ' Passes whatever follows the prefix, for example "SRC|abc" gives "abc".
            OpenQuelle(tag.Substring("SRC|".Length))
        End If
    End Sub

    Public Async Sub OnClickBtnKIAusfuellen()
        ' Returns silently while a prefill is running, for an address that already has an Id,
        ' outside edit mode, or when no provider is configured.
        If m_AiPrefillRunning OrElse IdAdr <> 0 OrElse Not bolEditMode OrElse C_FormAction.AIAdrPrefillProvider Is Nothing Then Return
        Dim keyword As String = GetKiSuchbegriff()
        If keyword = "" Then
            C_MssgBox.Meldung(
                "IN-AI-26", ucMssgBoxTyp.Information, "", "")
            uctKurzbezeichnung.Focus()
            Return
        End If
        ' The flag is set before the Await, so a second click during the call stops at the guard
        ' above.
        m_AiPrefillRunning = True
        WaitCursor.Show(Me)
        Try
            ' The token expires after 60 seconds, and the timeout surfaces as the
            ' OperationCanceledException caught below.
            Using cts As New System.Threading.CancellationTokenSource(TimeSpan.FromSeconds(60))
                Dim result As C_AdrPrefillResult = Await C_FormAction.AIAdrPrefillProvider.Invoke(keyword, GetAdrKatLabel(), cts.Token)
                ' A failure is checked first, then "not found", and only then is the result
                ' applied.
                If Not result.IsSuccess Then
                    C_MssgBox.Meldung("FE-AI-13{" & result.ErrorMessage & "}", ucMssgBoxTyp.CriticalError, "", "")
                ElseIf result.NotFound Then
                    C_MssgBox.Meldung(
                        "IN-AI-24", ucMssgBoxTyp.Information, "", "")
                Else
                    ApplyPrefill(result)
                End If
            End Using
        Catch oce As OperationCanceledException
            C_MssgBox.Meldung(
                "IN-AI-17",
                ucMssgBoxTyp.Information,
                "", "")
        Catch ex As Exception
            C_MssgBox.Meldung(
                "FE-AI-13{" & ex.Message & "}", ucMssgBoxTyp.CriticalError, "", "")
        Finally
            ' Runs on every path, including timeout and errors, so the cursor is restored and a
            ' new prefill is allowed again.
            WaitCursor.Close()
            m_AiPrefillRunning = False
        End Try
    End Sub

#End Region

End Class
