' Supplies the data sources and help dialogs for the lookup fields of a delivery-note editing
' control, and steers keyboard focus through a stored sequence of control names. The lookup
' controls raise ValueDataSource and ValuePressCtrl events. The handlers answer with an SQL string
' passed to C_Comm.uchSQL, or with a help form whose chosen ID is written back to the control.
' Picking a loading place also loads its stored coordinates, converts them to WGS84 and fills the
' latitude and longitude fields. RefreshCursorModel stores a semicolon-separated list of control
' names in ModelsCursor, and CursorSteuerung reads that field, so the model must be loaded first
' or the focus falls back to default handling.
Imports DevExpress.XtraEditors
Imports ValvaLia
Imports ObraBex
Imports DorlaVex
Imports GalleZa
Imports MidetorLocCore
Imports CalneRio
Imports System.Windows.Forms
Imports DevExpress.XtraTab
Imports LanviVo
Imports MidetorNGgen
Imports DevExpress.XtraBars
Imports LanreTo
Imports System.Collections.Generic
Imports System.Globalization
Imports DorlaVex.C_Data

Partial Public Class ucBRIRIVO_ControlsLSCH
    Inherits DevExpress.XtraEditors.XtraUserControl

#Region "Variables"

#End Region

    ''' <summary>
    ''' Returns only released, non-template, non-cancelled ready reports that still have quantity
    ''' left to transport. The released quantity, or the total quantity when that is NULL, minus the
    ''' sum of non-cancelled transport orders must be above zero. For example, a NULL released
    ''' quantity with a total of 100 and orders of 60 leaves 40 and is listed; orders of 100 remove
    ''' it. Column captions come from ColString keys.
    ''' </summary>
    Private Function uchBereitsmeldungNr_Datasource() As String
        uchBereitsmeldungNr_Datasource = "SELECT BEREITSMELDUNG.ID  , BEREITSMELDUNG.NUMMER  ,	 BEREITSMELDUNG.NUMMER_EXTERN [" & ColString("2228") & "] , " &
            " BEREITSMELDUNG.DATUM_VON  [" & ColString("2229") & "] ,BEREITSMELDUNG.DATUM_BIS [" & ColString("2230") & "] , " &
            " VERTRAG_KOPF.NUMMER [" & ColString("2194") & "] ,BEREITSMELDUNG.VERTRAG_NR_EXTERN [" & ColString("2231") & "] , T_LIEFERART.KURZ  [" & ColString("2195") & "] ," &
            " BEREITSMELDUNG.MENGE_FREIG_ABFRACHT [" & ColString("2234") & "] ,BEREITSMELDUNG.MENGE_GESAMT [" & ColString("2233") & "] ,BEREITSMELDUNG.MENGE_TAG [" & ColString("2235") & "] , " &
            " T_ME.KURZ  [" & ColString("511") & "] ,T_HOLZART.KURZ  [" & ColString("487") & "] ,T_GKL.KURZ  [" & ColString("495") & "] ,T_HOLZSORTE.KURZ  [" & ColString("2211") & "] , " &
            " ADR_KUNDE.KURZBEZEICHNUNG  [" & ColString("2198") & "] , " &
            " ADR_EINKAUFER.KURZBEZEICHNUNG  [" & ColString("2200") & "] ,  " &
            " ADR_LIEFERANT.KURZBEZEICHNUNG  [" & ColString("2201") & "] , " &
            " ADR_SUBLIEFERANT.KURZBEZEICHNUNG  [" & ColString("2202") & "] ,  " &
            " ADR_LOGISTIKKOORDINATOR.KURZBEZEICHNUNG  [" & ColString("2203") & "] ,  " &
            " ADR_LOGISTIKANSPRECHPARTNER.KURZBEZEICHNUNG  [" & ColString("2204") & "] ,  " &
            " ADR_TRANSPORTER.KURZBEZEICHNUNG  [" & ColString("2232") & "] ,  " &
            " ADR_LIEFERUNG.KURZBEZEICHNUNG  [" & ColString("2247") & "] ,  " &
            " ADR_LAGERPLATZ.LAGERNAME [" & ColString("2142") & "] , " &
            " BEREITSMELDUNG.IST_IMMER_BEFAHRBAR [" & ColString("2208") & "] , " &
            " T_TRANSPORTMITTEL.KURZ [" & ColString("2209") & "] , " &
            " BEREITSMELDUNG.BEMERKUNG [" & ColString("2214") & "] " &
            " FROM BEREITSMELDUNG " &
            " LEFT JOIN ( Select SUM(MENGE) As MENGE ,ID_BEREITSMELDUNG FROM TRANSPORTAUFTRAG  WHERE TRANSPORTAUFTRAG.DATUM_STORNO IS NULL  GROUP BY ID_BEREITSMELDUNG) TRANSPORTAUFTRAG_MENGE On TRANSPORTAUFTRAG_MENGE.ID_BEREITSMELDUNG = BEREITSMELDUNG.ID " &
            " LEFT JOIN VERTRAG_KOPF ON VERTRAG_KOPF.ID = BEREITSMELDUNG.ID_VERTRAG_KOPF " &
            " LEFT JOIN T_LIEFERART ON T_LIEFERART.ID = VERTRAG_KOPF.ID_T_LIEFERART " &
            " LEFT JOIN ADR ADR_KUNDE ON ADR_KUNDE.ID = BEREITSMELDUNG.ID_ADR_KUNDE " &
            " LEFT JOIN ADR ADR_EINKAUFER ON ADR_EINKAUFER.ID = BEREITSMELDUNG.ID_ADR_EINKAUFER " &
            " LEFT JOIN ADR ADR_LIEFERANT ON ADR_LIEFERANT.ID = BEREITSMELDUNG.ID_ADR_LIEFERANT " &
            " LEFT JOIN ADR_LAGERPLATZ ON ADR_LAGERPLATZ.ID = BEREITSMELDUNG.ID_ADR_LAGERPLATZ " &
            " LEFT JOIN ADR ADR_SUBLIEFERANT ON ADR_SUBLIEFERANT.ID = BEREITSMELDUNG.ID_ADR_SUBLIEFERANT " &
            " LEFT JOIN ADR ADR_LOGISTIKKOORDINATOR ON ADR_LOGISTIKKOORDINATOR.ID = BEREITSMELDUNG.ID_ADR_LOGISTIKKOORDINATOR " &
            " LEFT JOIN ADR ADR_LOGISTIKANSPRECHPARTNER ON ADR_LOGISTIKANSPRECHPARTNER.ID = BEREITSMELDUNG.ID_ADR_LOGISTIKANSPRECHPARTNER " &
            " LEFT JOIN ADR ADR_TRANSPORTER ON ADR_TRANSPORTER.ID = BEREITSMELDUNG.ID_ADR_TRANSPORTER " &
            " LEFT JOIN ADR ADR_LIEFERUNG ON ADR_LIEFERUNG.ID = BEREITSMELDUNG.ID_ADR_LIEFERUNG " &
            " LEFT JOIN T_TRANSPORTMITTEL ON T_TRANSPORTMITTEL.ID = BEREITSMELDUNG.ID_T_TRANSPORTMITTEL " &
            " LEFT JOIN T_ME ON T_ME.ID = BEREITSMELDUNG.ID_T_ME " &
            " LEFT JOIN T_HOLZART ON T_HOLZART.ID = BEREITSMELDUNG.ID_T_HOLZART " &
            " LEFT JOIN T_GKL ON T_GKL.ID = BEREITSMELDUNG.ID_T_GKL " &
            " LEFT JOIN T_HOLZSORTE ON T_HOLZSORTE.ID = BEREITSMELDUNG.ID_T_HOLZSORTE " &
            " WHERE BEREITSMELDUNG.IST_VORLAGE = 0 AND ISNULL(BEREITSMELDUNG.MENGE_FREIG_ABFRACHT,BEREITSMELDUNG.MENGE_GESAMT) - ISNULL(TRANSPORTAUFTRAG_MENGE.MENGE,0) >0" &
            " AND BEREITSMELDUNG.DATUM_STORNO IS NULL AND BEREITSMELDUNG.DATUM_FREIGABE IS NOT NULL"


    End Function

    ''' <summary>
    ''' Uses the same query as the data source, so the help grid and the dropdown show the same
    ''' rows. The current ID is passed in, and when GridHelp returns True, whatever sid then holds
    ''' becomes the new ValueID.
    ''' </summary>
    Private Sub uchBereitsmeldungNr_ValuePressCtrl() Handles uchBereitsmeldungNr.ValuePressCtrl

        Dim HelpSQL As String = uchBereitsmeldungNr_Datasource()
        Dim sid As String = uchBereitsmeldungNr.ValueID

        If C_Position.GridHelp(ParentForm, uchBereitsmeldungNr.ValueCaption, sid, HelpSQL) Then
            uchBereitsmeldungNr.ValueID = sid
            uchBereitsmeldungNr.ValuePressCtrlOK = "ID"
        End If


    End Sub

    Private Sub uchBereitsmeldungNr_ValueDataSource() Handles uchBereitsmeldungNr.ValueDataSource

        Dim sSql As String
        sSql = uchBereitsmeldungNr_Datasource()
        C_Comm.uchSQL(uchBereitsmeldungNr, sSql)

    End Sub


    Private Sub uchAbfOrt_ValueDataSource() Handles uchAbfOrt.ValueDataSource

        Dim sSql As String = "SELECT ADR_LAGERPLATZ.ID, ADR_LAGERPLATZ.LAGERNAME AS 'Abfrachtungs Ort',ADR.NUMMER AS 'Adresse Nummer',ADR.KURZBEZEICHNUNG 'Adresse Name'  FROM ADR_LAGERPLATZ LEFT JOIN ADR ON ADR.ID = ADR_LAGERPLATZ.ID_ADR WHERE ADR_LAGERPLATZ.UNZULASSIG = 0"

        ' Clears the control's stored SQL before handing over the new query; only places not
        ' marked UNZULASSIG are offered.
        uchAbfOrt.valueDataTableSQL = ""
        C_Comm.uchSQL(uchAbfOrt, sSql)
    End Sub

    ''' <summary>
    ''' Turns a comma-separated ID text into a list that is safe to put inside an SQL IN clause.
    ''' Each token is trimmed and kept only if it parses as a Long with invariant culture, then
    ''' re-formatted. For example, " 12, x,7" gives "12,7", and a token beyond the Long range is
    ''' dropped. An empty or Nothing input, or one with no valid token, gives "0", so IN (0) stays
    ''' valid syntax and simply matches nothing.
    ''' </summary>
    Private Shared Function ToIdList(ids As String) As String
        Dim parts As New List(Of String)
        For Each part As String In If(ids, "").Split(","c)
            Dim n As Long
            If Long.TryParse(part.Trim(), NumberStyles.Integer, CultureInfo.InvariantCulture, n) Then
                parts.Add(n.ToString(CultureInfo.InvariantCulture))
            End If
        Next
        Return If(parts.Count = 0, "0", String.Join(",", parts))
    End Function

    Private Sub uchAbfOrt_ValueChanged() Handles uchAbfOrt.ValueChanged

        ' An empty or non-numeric ValueID leaves lagerId at 0, so the query looks for ID 0 instead
        ' of failing to parse.
        Dim lagerId As Long = 0
        Long.TryParse(If(uchAbfOrt.ValueID, "").Trim(), NumberStyles.Integer, CultureInfo.InvariantCulture, lagerId)
        ' STY and STX are the Y and X coordinates of the SQL Server spatial column, read here as
        ' latitude and longitude together with the point's SRID. The LEFT JOIN yields NULLs when
        ' the place has no geo position.
        Dim dt As DataTable = Table("SELECT GP.GEO.STY as LATITUDE,GP.GEO.STX AS LONGITUDE, GP.GEO.STSrid  AS SRID FROM ADR_LAGERPLATZ LEFT JOIN GEO_POSITION GP ON GP.ID = ADR_LAGERPLATZ.ID_GEO_POSITION WHERE ADR_LAGERPLATZ.ID =" & lagerId.ToString(CultureInfo.InvariantCulture))
        If dt.Rows.Count > 0 Then
            ' A zero in either coordinate counts as "no position", and both fields are cleared.
            If dt.Rows(0)("LATITUDE").ToString = "0" Or dt.Rows(0)("LONGITUDE").ToString = "0" Then
                uctGeoPositionLat.Value = ""
                uctGeoPositionLong.Value = ""
            Else
                uctGeoPositionLat.Value = ""
                uctGeoPositionLong.Value = ""
                ' NULL coordinates from the LEFT JOIN turn into empty strings here, so the
                ' conversion is skipped and both fields stay cleared.
                If dt.Rows(0)("LATITUDE").ToString <> "" Or dt.Rows(0)("LONGITUDE").ToString <> "" Then
                    ' The converter is built with the STANDART_SRID app setting, while the point's
                    ' own SRID is passed to ConvertToWGS84. The fields are filled only when the
                    ' result is not empty.
                    Dim oCoordinate As New C_GeoData(C_AppSettings.GetAppSettings(Of Integer)("STANDART_SRID"))
                    Dim oGeoPoint As GeoPoint = oCoordinate.ConvertToWGS84(New GeoPoint(dt.Rows(0)("LATITUDE"), dt.Rows(0)("LONGITUDE")), dt.Rows(0)("SRID").ToString)
                    If Not oGeoPoint.IsEmpty Then
                        uctGeoPositionLat.Value = oGeoPoint.Wgs84_Latit
                        uctGeoPositionLong.Value = oGeoPoint.Wgs84_Longit
                    End If
                End If
            End If
            ' Runs whenever a row was found, including after clearing, so dependent logic sees the
            ' new (possibly empty) position.
            uctGeoPosition_ValueChanged()
        End If
        dt = Nothing
    End Sub

    Private Sub uchAbfOrt_ValuePressCtrl() Handles uchAbfOrt.ValuePressCtrl

        Dim sSql As String
        sSql = "SELECT ADR_LAGERPLATZ.ID,ADR.NUMMER AS 'Adresse Nummer',ADR.KURZBEZEICHNUNG 'Adresse Name', ADR_LAGERPLATZ.LAGERNAME AS 'Lagername', ADR_LAGERPLATZ.PLZ AS 'PLZ', ADR_LAGERPLATZ.ORT AS 'Ort', ADR_LAGERPLATZ.TECH_EMAIL AS 'Techn. Email'  FROM ADR_LAGERPLATZ LEFT JOIN ADR ON ADR.ID = ADR_LAGERPLATZ.ID_ADR WHERE ADR_LAGERPLATZ.UNZULASSIG = 0"


        Dim sID As String = ""
        Dim Band_ID As String = ""
        ' The address that filters the help form comes from the sub-supplier when
        ' Get_Abholadresse_Typ is 4, and from the supplier otherwise.
        If C_LogistikJALVEVIA_Comm.Get_Abholadresse_Typ = 4 Then Band_ID = uchSublieferant.ValueLong Else Band_ID = uchLieferant.ValueLong
        Dim oForm As New F_AbfrOrt_Help
        ' The help form may return several IDs in sID as a comma-separated list; the layout values
        ' and zoom are passed on for its placement.
        If oForm.Run(Language, uchAbfOrt.ValueCaption, sID, Table(sSql), Left, Top, Height, Width, 0, 0, C_SharedData.Zoom, Band_ID) Then
            If sID <> "" Then
                Dim myD As String = "LAGERNAME"
                ' The returned IDs go through ToIdList before being concatenated into the IN
                ' clause.
                sSql = "SELECT " & myD & " AS LAGER FROM ADR_LAGERPLATZ WHERE ID IN ( " & ToIdList(sID) & ") "
                uchAbfOrt.ValuePressCtrlOK = "ID"
                Dim DT As DataTable = Table(sSql)
                Dim sLager As String = ""
                ' Joins the storage names with ", " between them, for example "Nord, Süd" for two
                ' rows. Value is rewritten on each pass, so it holds the full list after the last
                ' row, while ValueID keeps the raw sID text. With no rows, Value and ValueID are
                ' left unchanged.
                For i = 0 To DT.Rows.Count - 1
                    uchAbfOrt.ValueID = sID
                    sLager = sLager & DT.Rows(i)("LAGER") & IIf(i = DT.Rows.Count - 1, "", ", ")
                    uchAbfOrt.Value = sLager
                Next
                DT = Nothing
            End If
        End If
    End Sub
    Private Sub sbTLFS_Orig_Click(ByVal sender As Object, ByVal e As EventArgs) Handles sbTLFS_Orig.Click

        ' Opens the linked original delivery note by its ID in a modal form and reloads this
        ' control only when the form reports True.
        If uchTLFS_Orig.ValueID <> "" Then
            If C_Module.RunModalForm(CInt(uchTLFS_Orig.ValueID), "LIEFERSCHEIN") Then
                RefreshData()
            End If
        End If
    End Sub
    Private Sub sbuchTLFS_Sub_Click(ByVal sender As Object, ByVal e As EventArgs) Handles sbuchTLFS_Sub.Click

        ' Does the same as the original-note button, for the sub delivery note.
        If uchTLFS_Sub.ValueID <> "" Then
            If C_Module.RunModalForm(CInt(uchTLFS_Sub.ValueID), "LIEFERSCHEIN") Then
                RefreshData()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Resets ModelsCursor first, so an ID of 0 or a query without rows leaves it empty and
    ''' disables the focus sequence. A negative ID selects the standard model of the
    ''' CURSOR_BRIRIVO_LIEFERSCHEIN relation, and a positive ID selects that model. The "0" prefix
    ''' yields for example "MODELS.ID =05", which SQL reads as 5. Only the first row's MODEL text is
    ''' used.
    ''' </summary>
    Public Sub RefreshCursorModel(pModelID As Integer)
        Me.ModelsCursor = ""
        If pModelID = 0 Then
            Exit Sub
        End If
        Dim sSql As String = "SELECT MODELS.ID, MODELS.MODEL FROM  MODELS  WHERE  MODELS.RELATION = 'CURSOR_BRIRIVO_LIEFERSCHEIN' " &
            " AND " & If(pModelID < 0, "  MODELS.STANDART = 1 ", "MODELS.ID =0" & pModelID)

        Dim DT As DataTable = Table(sSql)
        If DT.Rows.Count > 0 Then
            Me.ModelsCursor = DT.Rows(0)("MODEL").ToString
        End If
        DT = Nothing

    End Sub

    ''' <summary>
    ''' Returns False without a header ID, and True whenever the stack form's Run succeeds, whatever
    ''' the user answers afterwards. A positive cubic quantity (getMengeRM) is applied only after a
    ''' Yes to message SI-LG-20.
    ''' </summary>
    Public Function ShowStapelEditForm(isReadonly As Boolean) As Boolean
        If ID_Kopf = 0 Then Return False
        Dim result As Boolean = False
        Using oform As New F_BRIRIVO_Stapel
            If oform.Run(isReadonly, ID_Kopf) Then
                result = True
                Dim Menge As Decimal = oform.getMengeRM
                If Menge > 0 Then

                    If C_MssgBox.Meldung("SI-LG-20", ucMssgBoxTyp.YesNo, "", "") = MsgBoxResult.Yes Then
                        ' In edit mode the quantity and the first unit with RM = 1 are only
                        ' written into the fields for the user to save. Otherwise the delivery
                        ' note row is updated directly, with the current user and timestamp, and
                        ' reloaded.
                        If bolEditMode Then
                            ucnMenge.Value = Menge
                            Dim dt As DataTable = DorlaVex.C_Data.Table("SELECT ID ,KURZ,LANG FROM T_ME WHERE RM =1")
                            If dt.Rows.Count > 0 Then
                                uchME.ValueID = dt.Rows(0)("ID").ToString
                                uchME.Value = dt.Rows(0)("KURZ").ToString
                                uchME.ValueLong = dt.Rows(0)("LANG").ToString
                            End If
                            dt = Nothing
                            ucnMenge.Focus()
                        Else
                            ' The quantity is formatted through ToSQL before being inserted into
                            ' the statement text.
                            C_Data.ExecuteSQL(String.Format("UPDATE LIEFERSCHEIN SET DATUM_ANDERUNG = GETDATE(),ID_USERS_ANDERUNG = {0}
                            ,MENGE = {1} ,ID_T_ME = (SELECT TOP 1 ID FROM T_ME WHERE RM =1)
                            WHERE ID={2}", C_SharedData.ID_User, CalbeTra.CommExtensions.ExtensionsSQL.ToSQL(Menge), ID_Kopf))
                            RefreshData()
                        End If
                    End If
                End If

            End If

        End Using

        Return result
    End Function

    ''' <summary>
    ''' Moves focus to the next control named in ModelsCursor. It returns 1 when a control in the
    ''' sequence got focus or the end of the sequence was reached, and -1 when it fell back to
    ''' default handling.
    ''' </summary>
    Private Function CursorSteuerung(ByVal Action As String) As Integer
        Dim isLast As Boolean = False
        ' Returns whether a known input control is value-locked. A locked target is skipped by
        ' calling CursorSteuerung again, which then advances from the now active control.
        Static ctf As Func(Of Control, Boolean) = Function(oControl As Control) As Boolean

                                                      If TypeOf (oControl) Is ucDate Then
                                                          Return DirectCast(oControl, ucDate).ValueLock
                                                      ElseIf TypeOf (oControl) Is ucNumber Then
                                                          Return DirectCast(oControl, ucNumber).ValueLock
                                                      ElseIf TypeOf (oControl) Is ucHelp Then
                                                          Return DirectCast(oControl, ucHelp).ValueLock
                                                      ElseIf TypeOf (oControl) Is ucText Then
                                                          Return DirectCast(oControl, ucText).ValueLock
                                                      ElseIf TypeOf (oControl) Is ucCheckbox Then
                                                          Return DirectCast(oControl, ucCheckbox).ValueLock
                                                      Else
                                                          Return False
                                                      End If
                                                  End Function
        Dim aryC() As String = Split(Me.ModelsCursor, ";")

        ' The guard matters because splitting an empty string still yields one empty element.
        If Me.ModelsCursor <> "" Then
            ' NEW focuses the first listed control. If that control is locked, the recursive call
            ' uses an empty action, so it advances through the list instead of restarting at the
            ' first entry.
            If Action = "NEW" Then
                If aryC(0) <> "" Then
                    Dim cont() As Control = Me.Controls.Find(aryC(0), True)
                    ' Length is used as a Boolean here, so any match counts, and the first control
                    ' found anywhere in the child tree is used.
                    If cont.Length Then
                        cont(0).Focus()
                        If ctf(cont(0)) Then
                            CursorSteuerung("")
                            Return 1
                        End If
                        isLast = True
                    End If
                End If
            Else
                ' Finds the active control's position in the sequence. On the last entry, reaching
                ' the end raises SAVEDATA instead of moving focus.
                For i2 As Integer = 0 To aryC.Length - 1
                    Dim sActiveContol As String = Me.ActiveControl.Name
                    If aryC(i2) = sActiveContol Then
                        If i2 = aryC.Length - 1 Then
                            isLast = True
                            RaiseEvent OnCustomAction(ID_Kopf, "SAVEDATA")
                        Else
                            Dim myCnt() As Control = Me.Controls.Find(aryC(i2 + 1), True)
                            If myCnt.Length Then
                                myCnt(0).Focus()
                                If ctf(myCnt(0)) Then
                                    CursorSteuerung(Action)
                                    Return 1
                                End If
                                isLast = True
                                Exit For
                            End If
                        End If
                    End If
                Next
            End If
        End If
        ' Without a hit, NEW focuses uctLieferantVNr. Any other action lets pending messages run
        ' and then sends a TAB keystroke, so the focus moves in normal tab order.
        If Not isLast Then
            If Action = "NEW" Then
                C_Focus.SetFocus(Me.ParentForm, uctLieferantVNr)
            Else
                Application.DoEvents()
                System.Windows.Forms.SendKeys.Send("{TAB}")
            End If
        End If
        Return If(isLast, 1, -1)
    End Function

    ''' <summary>
    ''' Walks up the Parent chain one level per call, so the nearest enclosing tab page is returned.
    ''' A control without a parent, or a chain without a tab page, gives Nothing.
    ''' </summary>
    Private Function getTabControl(ctrl As Control) As XtraTabPage
        If ctrl Is Nothing Then
            Return Nothing
        End If

        Dim parent As Control = ctrl.Parent
        If parent Is Nothing Then
            Return Nothing
        End If

        ' Wenn der aktuelle Parent eine XtraTabPage ist, geben wir ihn zurück
        If TypeOf parent Is XtraTabPage Then
            Return DirectCast(parent, XtraTabPage)
        End If

        ' Rekursiv den Eltern-Parent suchen
        Return getTabControl(parent)
    End Function

#Region "uch..."
    Private Sub uchEinkaufer_ValueDataSource() Handles uchEinkaufer.ValueDataSource

        Dim sFrom As String = ""
        Dim sWHERE As String = ""
        ' MainFromWhere fills the FROM and WHERE parts for the buyer address selection, restricted
        ' by the organisation. The "0" prefix turns an empty organisation ID into "0", for example
        ' "" becomes "0" and "15" becomes "015".
        MidetorNGgen.C_Selection.MainFromWhere("ADR_JALVEVIA_2_HELP", sFrom, sWHERE, 0 & uchACLOrg.ValueID)

        ' A WHERE clause is appended only when the selection returned one.
        LanviVo.C_Comm.uchSQL(uchEinkaufer, "Select ADR.ID, ADR.NUMMER, ADR.KURZBEZEICHNUNG FROM " & sFrom & IIf(sWHERE = "", "", " WHERE " & sWHERE))

    End Sub

    Private Sub uchEinkaufer_ValuePressCtrl() Handles uchEinkaufer.ValuePressCtrl

        Using oform As New F_Adresse_Suchen
            ' The address search uses the same selection key and organisation as the data source,
            ' so the search and the dropdown offer the same addresses.
            If oform.Run(uchEinkaufer.ValueID, "ADR_JALVEVIA_2_HELP", 0 & uchACLOrg.ValueID) Then
                uchEinkaufer.ValuePressCtrlOK = "ID"
            End If
        End Using


    End Sub
    Private Sub uchKunde_ValueDataSource() Handles uchKunde.ValueDataSource

        Dim sFrom As String = ""
        Dim sWHERE As String = ""
        ' Builds the customer list the same way as the buyer list, using the customer selection
        ' key.
        MidetorNGgen.C_Selection.MainFromWhere("ADR_JALVEVIA_1_HELP", sFrom, sWHERE, 0 & uchACLOrg.ValueID)

        LanviVo.C_Comm.uchSQL(uchKunde, "Select ADR.ID, ADR.NUMMER, ADR.KURZBEZEICHNUNG FROM " & sFrom & IIf(sWHERE = "", "", " WHERE " & sWHERE))

    End Sub

    Private Sub uchKunde_ValuePressCtrl() Handles uchKunde.ValuePressCtrl

        Using oform As New F_Adresse_Suchen
            ' The customer search uses the customer selection key and the same organisation filter
            ' as its data source.
            If oform.Run(uchKunde.ValueID, "ADR_JALVEVIA_1_HELP", 0 & uchACLOrg.ValueID) Then
                uchKunde.ValuePressCtrlOK = "ID"
            End If
        End Using

    End Sub

#End Region

End Class
