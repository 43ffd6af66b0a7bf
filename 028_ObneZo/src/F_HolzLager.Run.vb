' Displays and edits one HOLZLAGER record of a HOLZLAGERGRUPPE: its header fields, a geo position
' and grids of entries and withdrawals. RunMDI stores the ids and the read-only flag in form
' fields, sets up the controls and calls RefreshKopf, which fills every control from the database.
' EnableButtons switches between view mode (True) and edit mode (False). Edit, save and cancel
' move through these modes, and save writes HOLZLAGER, HOLZLAGER_FREE and GEO_POSITION before
' reloading through RefreshKopf. bolChange records whether anything was saved and is passed to the
' MDI host when the form closes, after the lock is released.
Imports LanviVo.C_Layout
Imports LanviVo.C_Lock
Imports LanviVo.C_MssgBox
Imports LanviVo.C_Position
Imports LanviVo.C_SharedData
Imports LanviVo.ucMssgBoxTyp
Imports CalbeTra
Imports JalviVia.C_Layout
Imports ValvaLia.C_Focus
Imports DorlaVex.C_Data
Imports GalleZa
Imports MidetorLocCore.C_Loc
Imports WfpLocCore.C_Loc
Imports LanreTo.C_AppSettings
Imports CalneRio

Partial Public Class F_HolzLager
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

#Region "SharedVar"

#End Region



    ''' <summary>
    ''' Entry point for the form. The ids must be stored before RefreshKopf runs, because every
    ''' query there reads IdT_HOLZLAGERGRUPPE and Id_HolzLager.
    ''' </summary>
    Public Sub RunMDI(ByVal pIdT_HOLZLAGERGRUPPE As Integer, ByVal pId_HolzLager As Integer, ByVal pReadOnly As Boolean)
        IdT_HOLZLAGERGRUPPE = pIdT_HOLZLAGERGRUPPE
        Id_HolzLager = pId_HolzLager
        bolReadOnly = pReadOnly
        LoadFormStrings(Me, True)
        Dim ACom As New C_FormAction(Me)
        ACom.InitCustomActionMenu()
        ACom.CustomRibbonAction("HOLZLAGER", AddressOf GetSelectedIDs)
        ' The total width is five plus the configured length decimals. With LAENGE_DEC = 2,
        ' ValueSize becomes 7 and ValueDecimal becomes 7 - 5 = 2. Both length fields use the same
        ' setting.
        ucnLaenge.ValueSize = 5 + (GetAppSettings(Of Integer)("LAENGE_DEC"))
        ucnLaenge.ValueDecimal = ucnLaenge.ValueSize - 5
        ucnLaengeBis.ValueSize = 5 + (GetAppSettings(Of Integer)("LAENGE_DEC"))
        ucnLaengeBis.ValueDecimal = ucnLaengeBis.ValueSize - 5
        InitGmap()

        ' The grid captions reuse the captions of the matching quantity fields and the inventory
        ' tab, so they follow the loaded form strings.
        gvZugang.ViewCaption = ucnMengeZugang.ValueCaption
        gvAbgang.ViewCaption = ucnMengeAbgang.ValueCaption
        gvInventurKopf.ViewCaption = xtpInventur.Text
        Table("cust_midetor_HOLZLAGER_KOPF_SEL", {ParBindInt32("pID_HOLZLAGER", Id_HolzLager), ParBindInt32("pID_USERS", ID_User), ParBindInt32("pID_ACL", ID_ACL)})
        RefreshKopf()
        ' Opens in view mode: header groups are locked and only Bearbeiten can start editing,
        ' unless bolReadOnly is set.
        EnableButtons(True)
        LoadFormDX(Me, {gcZugang, gcAbgang, gcInventurKopf})
        ' Cleared so that opening the form alone does not count as a change. Only bbiSpeichern
        ' sets it back to True.
        bolChange = False
        MyBase.Show()
    End Sub

    ''' <summary>
    ''' Reloads everything shown for the current Id_HolzLager. It sets the caption, the header
    ''' controls, the geo fields and the two booking grids. It is called on open, after a save and
    ''' on cancel, so it must overwrite every editable control.
    ''' </summary>
    Private Sub RefreshKopf()
        Dim T_HOLZLAGERGRUPPE As DataTable
        Dim dat_kopf As DataRow
        Dim HOLZLAGERGRUPPE_free As DataTable
        Dim transposed As C_CoordWGS84
        Dim dt_ZU As DataTable
        T_HOLZLAGERGRUPPE = Table("SELECT T_HOLZLAGERBEREICH.LANG LAGERBEREICH,T_HOLZLAGERGRUPPE.LANG LAGERGRUPPE FROM T_HOLZLAGERGRUPPE " & _
                               "LEFT JOIN T_HOLZLAGERBEREICH ON T_HOLZLAGERBEREICH.ID = T_HOLZLAGERGRUPPE.ID_T_HOLZLAGERBEREICH " & _
                               "WHERE T_HOLZLAGERGRUPPE.ID = " & CStr(IdT_HOLZLAGERGRUPPE))
        ' The caption becomes "LAGERBEREICH - LAGERGRUPPE". The group row is expected to exist,
        ' because Rows(0) is read directly.
        Text = T_HOLZLAGERGRUPPE.Rows(0).Item("LAGERBEREICH").ToString & " - " & T_HOLZLAGERGRUPPE.Rows(0).Item("LAGERGRUPPE")
        T_HOLZLAGERGRUPPE = Nothing

        HOLZLAGERGRUPPE_free = Table("SELECT HOLZLAGER.NUMMER,HOLZLAGER.BESCHREIBUNG,HOLZLAGER.ID_T_ME,T_ME.KURZ ME," & _
                                    "HOLZLAGER.ID_T_HOLZART,T_HOLZART.KURZ HA,HOLZLAGER.ID_T_HOLZSORTE,T_HOLZSORTE.KURZ HS," & _
                                    "HOLZLAGER.ID_T_GKL,T_GKL.KURZ GKL,HOLZLAGER.ID_T_STKL,T_STKL.KURZ STKL," & _
                                    "HOLZLAGER.ID_T_GEMEINDE,T_GEMEINDE.NUMMER T_GEMEINDENUMMER,T_GEMEINDE.LANG T_GEMEINDELANG," & _
                                    "HOLZLAGER.LAENGE_VON,HOLZLAGER.LAENGE_BIS,HOLZLAGER.ID_GEO_POSITION, GEO_POSITION.GEO.STSrid  AS SRID, " & _
                                    " GEO_POSITION.GEO.STY As LATITUDE," & _
                                    " GEO_POSITION.GEO.STX As LONGITUDE,HOLZLAGER.MAP_ZOOM," & _
                                    "HOLZLAGER_FREE.ID_T_RELTABLE1 AS ID_T_RELTABLE1,T_RELTABLE1.KURZ AS T_RELTABLE1_KURZ, T_RELTABLE1.LANG AS T_RELTABLE1_LANG " & _
                                    ",HOLZLAGER_FREE.ID_T_RELTABLE2 AS ID_T_RELTABLE2,T_RELTABLE2.KURZ AS T_RELTABLE2_KURZ, T_RELTABLE2.LANG AS T_RELTABLE2_LANG " & _
                                    ",HOLZLAGER_FREE.ID_T_RELTABLE3 AS ID_T_RELTABLE3,T_RELTABLE3.KURZ AS T_RELTABLE3_KURZ, T_RELTABLE3.LANG AS T_RELTABLE3_LANG " & _
                                    ",HOLZLAGER_FREE.ID_T_RELTABLE4 AS ID_T_RELTABLE4,T_RELTABLE4.KURZ AS T_RELTABLE4_KURZ, T_RELTABLE4.LANG AS T_RELTABLE4_LANG " & _
                                    ",HOLZLAGER_FREE.ID_T_RELTABLE5 AS ID_T_RELTABLE5,T_RELTABLE5.KURZ AS T_RELTABLE5_KURZ, T_RELTABLE5.LANG AS T_RELTABLE5_LANG " & _
                                    ",HOLZLAGER.ID_ADR,ADR.NUMMER ADR_NUMMER, ADR.KURZBEZEICHNUNG ADR_KURZBEZEICHNUNG " & _
                                    ",HOLZLAGER.LAGERMENGE,HOLZLAGER.LETZTE_INVENTUR,HOLZLAGER.INVENTURMENGE,HOLZLAGER.LAGERZUGAENGE,HOLZLAGER.LAGERABGAENGE,HOLZLAGER.DPREH,HOLZLAGER.LAGERWERT" & _
                                    " FROM HOLZLAGER LEFT JOIN HOLZLAGER_FREE ON HOLZLAGER_FREE.ID_HOLZLAGER = HOLZLAGER.ID" & _
                                    " LEFT JOIN T_RELTABLE T_RELTABLE1 ON T_RELTABLE1.ID = HOLZLAGER_FREE.ID_T_RELTABLE1 " & _
                                    " LEFT JOIN T_RELTABLE T_RELTABLE2 ON T_RELTABLE2.ID = HOLZLAGER_FREE.ID_T_RELTABLE2 " & _
                                    " LEFT JOIN T_RELTABLE T_RELTABLE3 ON T_RELTABLE3.ID = HOLZLAGER_FREE.ID_T_RELTABLE3 " & _
                                    " LEFT JOIN T_RELTABLE T_RELTABLE4 ON T_RELTABLE4.ID = HOLZLAGER_FREE.ID_T_RELTABLE4 " & _
                                    " LEFT JOIN T_RELTABLE T_RELTABLE5 ON T_RELTABLE5.ID = HOLZLAGER_FREE.ID_T_RELTABLE5 " & _
                                    " LEFT JOIN ADR ON ADR.ID = HOLZLAGER.ID_ADR" & _
                                    " LEFT JOIN T_ME ON T_ME.ID = HOLZLAGER.ID_T_ME" & _
                                    " LEFT JOIN T_HOLZART ON T_HOLZART.ID = HOLZLAGER.ID_T_HOLZART" & _
                                    " LEFT JOIN T_HOLZSORTE ON T_HOLZSORTE.ID = HOLZLAGER.ID_T_HOLZSORTE" & _
                                    " LEFT JOIN T_GKL ON T_GKL.ID = HOLZLAGER.ID_T_GKL" & _
                                    " LEFT JOIN T_STKL ON T_STKL.ID = HOLZLAGER.ID_T_STKL" & _
                                    " LEFT JOIN T_GEMEINDE ON T_GEMEINDE.ID = HOLZLAGER.ID_T_GEMEINDE" & _
                                    " LEFT JOIN GEO_POSITION On GEO_POSITION.ID = HOLZLAGER.ID_GEO_POSITION" & _
                                    " WHERE HOLZLAGER.ID = " & Id_HolzLager)
        ' When there is no HOLZLAGER row, for example for Id_HolzLager = 0, a detached new row is
        ' used. Its columns are DBNull, so every ToString below yields "" and all controls are
        ' cleared.
        If HOLZLAGERGRUPPE_free.Rows.Count = 0 Then
            dat_kopf = HOLZLAGERGRUPPE_free.NewRow
        Else
            dat_kopf = HOLZLAGERGRUPPE_free.Rows(0)
        End If
        HOLZLAGERGRUPPE_free = Nothing
        ' The number is appended only when present. For example, "A - B" becomes "A - B - 17".
        If Not dat_kopf.Item("NUMMER").ToString = "" Then
            Text = Text & " - " & dat_kopf.Item("NUMMER").ToString
        End If
        ' The four unit labels all show the short unit text ME.
        LabelControl1.Text = dat_kopf.Item("ME").ToString
        LabelControl3.Text = dat_kopf.Item("ME").ToString
        LabelControl5.Text = dat_kopf.Item("ME").ToString
        LabelControl6.Text = dat_kopf.Item("ME").ToString

        uctNummer.Value = dat_kopf.Item("NUMMER").ToString
        ucrBemerkung.Value = dat_kopf.Item("BESCHREIBUNG").ToString
        uchHolzart.ValueID = dat_kopf.Item("ID_T_HOLZART").ToString
        uchHolzart.Value = dat_kopf.Item("HA").ToString

        uchHolzsorte.ValueID = dat_kopf.Item("ID_T_HOLZSORTE").ToString
        uchHolzsorte.Value = dat_kopf.Item("HS").ToString

        uchGkl.ValueID = dat_kopf.Item("ID_T_GKL").ToString
        uchGkl.Value = dat_kopf.Item("GKL").ToString

        uchMe.ValueID = dat_kopf.Item("ID_T_ME").ToString
        uchMe.Value = dat_kopf.Item("ME").ToString

        uchStkl.ValueID = dat_kopf.Item("ID_T_STKL").ToString
        uchStkl.Value = dat_kopf.Item("STKL").ToString

        ucnLaenge.Value = dat_kopf.Item("LAENGE_VON").ToString
        ucnLaengeBis.Value = dat_kopf.Item("LAENGE_BIS").ToString

        uchGemeinde.ValueID = dat_kopf.Item("ID_T_GEMEINDE").ToString
        uchGemeinde.Value = dat_kopf.Item("T_GEMEINDENUMMER").ToString
        uchGemeinde.ValueLong = dat_kopf.Item("T_GEMEINDELANG").ToString


        ' The "0" prefix keeps the conversion valid for a NULL zoom: "" becomes "0" and then 0,
        ' while "12" becomes "012" and then 12.
        mapDefZoom = CInt("0" + dat_kopf.Item("MAP_ZOOM").ToString)
        ' A stored coordinate of exactly "0" on either axis counts as no position, and both
        ' decimal fields are left empty.
        If dat_kopf.Item("LATITUDE").ToString = "0" Or dat_kopf.Item("LONGITUDE").ToString = "0" Then
            uctGeoPositionLat.Value = ""
            uctGeoPositionLong.Value = ""
        Else
            uctGeoPositionLat.Value = ""
            uctGeoPositionLong.Value = ""
            ' With NULL coordinates both strings are "", so no conversion runs and the fields stay
            ' empty. LATITUDE comes from STY and LONGITUDE from STX.
            If dat_kopf.Item("LATITUDE").ToString <> "" Or dat_kopf.Item("LONGITUDE").ToString <> "" Then
                Dim ObjGeoData As C_GeoData = New C_GeoData(GetAppSettings(Of Integer)("STANDART_SRID"))
                ' The stored point is converted from its own SRID to WGS84. The helper is built
                ' with the STANDART_SRID app setting.
                Dim projectedCoords As GeoPoint = ObjGeoData.ConvertToWGS84(New GeoPoint(CStr(dat_kopf.Item("LATITUDE")), CStr(dat_kopf.Item("LONGITUDE"))), CInt(dat_kopf.Item("SRID").ToString))
                ' When the conversion yields an empty point, the decimal fields keep the "" set
                ' above.
                If Not projectedCoords.IsEmpty Then
                    uctGeoPositionLat.Value = CStr(projectedCoords.Wgs84_Latit)
                    uctGeoPositionLong.Value = CStr(projectedCoords.Wgs84_Longit)
                End If
            End If
        End If
        ' The degree/minute/second display fields are derived from the decimal WGS84 strings. This
        ' also runs when those strings are empty.
        transposed = New C_CoordWGS84(uctGeoPositionLat.Value, uctGeoPositionLong.Value)

        uctGeoLat.Value = transposed.Latitude_DMS
        uctGeoLong.Value = transposed.Longitude_DMS
        ' Invoked directly once both the decimal and the DMS fields hold their final values.
        uctGeoPosition_ValueChanged()

        uchAdrLager.ValueID = dat_kopf.Item("ID_ADR").ToString
        uchAdrLager.Value = dat_kopf.Item("ADR_NUMMER").ToString
        uchAdrLager.ValueLong = dat_kopf.Item("ADR_KURZBEZEICHNUNG").ToString

        uchRelTable1.ValueID = dat_kopf.Item("ID_T_RELTABLE1").ToString
        uchRelTable1.Value = dat_kopf.Item("T_RELTABLE1_KURZ").ToString
        uchRelTable1.ValueLong = dat_kopf.Item("T_RELTABLE1_LANG").ToString

        uchRelTable2.ValueID = dat_kopf.Item("ID_T_RELTABLE2").ToString
        uchRelTable2.Value = dat_kopf.Item("T_RELTABLE2_KURZ").ToString
        uchRelTable2.ValueLong = dat_kopf.Item("T_RELTABLE2_LANG").ToString

        uchRelTable3.ValueID = dat_kopf.Item("ID_T_RELTABLE3").ToString
        uchRelTable3.Value = dat_kopf.Item("T_RELTABLE3_KURZ").ToString
        uchRelTable3.ValueLong = dat_kopf.Item("T_RELTABLE3_LANG").ToString

        uchRelTable4.ValueID = dat_kopf.Item("ID_T_RELTABLE4").ToString
        uchRelTable4.Value = dat_kopf.Item("T_RELTABLE4_KURZ").ToString
        uchRelTable4.ValueLong = dat_kopf.Item("T_RELTABLE4_LANG").ToString

        uchRelTable5.ValueID = dat_kopf.Item("ID_T_RELTABLE5").ToString
        uchRelTable5.Value = dat_kopf.Item("T_RELTABLE5_KURZ").ToString
        uchRelTable5.ValueLong = dat_kopf.Item("T_RELTABLE5_LANG").ToString

        ucnMenge.Value = dat_kopf.Item("LAGERMENGE").ToString
        ' Assigned without ToString, so a NULL date reaches the control as DBNull rather than as
        ' an empty string.
        ucdInvDatum.Value = dat_kopf.Item("LETZTE_INVENTUR")
        ucnInvMenge.Value = dat_kopf.Item("INVENTURMENGE").ToString
        ucnMengeZugang.Value = dat_kopf.Item("LAGERZUGAENGE").ToString
        ucnMengeAbgang.Value = dat_kopf.Item("LAGERABGAENGE").ToString
        ucnDprEinh.Value = dat_kopf.Item("DPREH").ToString
        ucnLagerwert.Value = dat_kopf.Item("LAGERWERT").ToString

        ' Both grids are loaded through stored procedures with the same three parameters: the
        ' storage id, the user and the ACL.
        dt_ZU = Table("cust_midetor_HOLZLAGER_ZU_SEL", {ParBindInt32("pID_HOLZLAGER", Id_HolzLager), ParBindInt32("pID_USERS", ID_User), ParBindInt32("pID_ACL", ID_ACL)})
        gcZugang.DataSource = dt_ZU
        gcAbgang.DataSource = Table("cust_midetor_HOLZLAGER_AB_SEL", {ParBindInt32("pID_HOLZLAGER", Id_HolzLager), ParBindInt32("pID_USERS", ID_User), ParBindInt32("pID_ACL", ID_ACL)})
    End Sub

    'RibbonActions
    Public Function GetSelectedIDs() As String
        ' Returns the id through implicit conversion to String. RunMDI registers this function as
        ' the HOLZLAGER ribbon action callback.
        GetSelectedIDs = Id_HolzLager
    End Function

    ''' <summary>
    ''' pValue True means view mode and False means edit mode. The header and inventory groups are
    ''' editable only in edit mode.
    ''' </summary>
    Private Sub EnableButtons(ByVal pValue As Boolean)
        EnabledGroupBoxDX(Not pValue, gcKopf)
        EnabledGroupBoxDX(Not pValue, grInventur)
        Dim x As Integer

        ' Only the Buchung tab sets these buttons. Bearbeiten stays disabled in read-only mode
        ' whatever pValue is, and Neu and Loschen are always disabled there.
        Select Case xtc.SelectedTabPage.Name
            Case xtpBuchung.Name
                bbiNeu.Enabled = False
                bbiBearbeiten.Enabled = If(bolReadOnly, False, pValue)
                bbiLoschen.Enabled = False
            Case xtpInventur.Name
            Case xtpKalkulation.Name
        End Select

        bbiSpeichern.Enabled = Not pValue
        bbiAbbrechen.Enabled = Not pValue
        bbiClose.Enabled = pValue
        bbiVertrag.Enabled = pValue
        gvInventur.OptionsBehavior.Editable = Not pValue
        sbAdd.Enabled = Not pValue
        sbDel.Enabled = Not pValue

        ' During editing, every tab except the selected one is disabled, so the user cannot leave
        ' the tab being edited until saving or cancelling.
        For x = 0 To xtc.TabPages.Count - 1
            If Not xtc.SelectedTabPageIndex = x Then
                xtc.TabPages(x).PageEnabled = pValue
            End If
        Next
        ' Runs after the loop, so these two tabs end up disabled in both modes.
        xtpInventur.PageEnabled = False
        xtpKalkulation.PageEnabled = False
    End Sub

    Private Sub bbiBearbeiten_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiBearbeiten.ItemClick
        bbiNeu.Tag = ""
        Select Case xtc.SelectedTabPage.Name
            Case xtpBuchung.Name
            Case xtpInventur.Name
            Case xtpKalkulation.Name
        End Select
        ' Switches to edit mode before focusing, because ucrBemerkung sits in gcKopf, which
        ' EnableButtons unlocks.
        EnableButtons(False)

        Select Case xtc.SelectedTabPage.Name
            Case xtpBuchung.Name
                ucrBemerkung.Focus()
            Case xtpInventur.Name
            Case xtpKalkulation.Name
        End Select
    End Sub


    ''' <summary>
    ''' Saves the Buchung tab. Failed checks exit early and leave the form in edit mode. On success,
    ''' all three tables are written, the form is reloaded and view mode returns.
    ''' </summary>
    Private Sub bbiSpeichern_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiSpeichern.ItemClick
        Dim Insert As Boolean
        Dim aGeoPoint As C_CoordWGS84
        Dim strGeo As String
        Dim result As String

        Select Case xtc.SelectedTabPage.Name
            Case xtpBuchung.Name

                ' Required header fields are checked first. No database write happens until this
                ' passes.
                If Not RequiredCheckDX("", gcKopf) Then
                    Exit Sub
                End If

                ' Coordinates are validated only when both decimal fields are filled. An invalid
                ' pair shows FE-GM-08 and keeps focus on the latitude field.
                If (uctGeoPositionLat.Value <> "") And (uctGeoPositionLong.Value <> "") Then
                    Dim LocalGeoPoint As C_CoordWGS84 = New C_CoordWGS84(uctGeoPositionLat.Value, uctGeoPositionLong.Value)
                    If Not LocalGeoPoint.IsValidWGS84 Then
                        Meldung("FE-GM-08", MT_FEHLER, "", "")
                        uctGeoPositionLat.Focus()
                        Exit Sub
                    End If
                End If

                ' Insert is captured before the write, because it decides below whether a
                ' HOLZLAGER_FREE row must be created.
                Insert = Id_HolzLager = 0
                ' The ID_ACL and ID_USERS pairs get an empty column name unless Id_HolzLager is 0.
                ' MAP_ZOOM stores the current map zoom rounded by CInt, so 12.5 becomes 12 and
                ' 13.5 becomes 14.
                ExecuteFormatSQL("HOLZLAGER", "ID", Id_HolzLager, {{IIf(Id_HolzLager = 0, "ID_ACL", ""), ID_ACL}, {IIf(Id_HolzLager = 0, "ID_USERS", ""), ID_User}, {"ID_USERS_ANDERUNG", ID_User}, {"DATUM_ANDERUNG", "getdate()"}, {"ID_T_HOLZLAGERGRUPPE", IdT_HOLZLAGERGRUPPE}, {"NUMMER", uctNummer}, {"BESCHREIBUNG", ucrBemerkung}, {"ID_ADR", uchAdrLager}, {"ID_T_HOLZART", uchHolzart}, {"ID_T_HOLZSORTE", uchHolzsorte}, {"ID_T_GKL", uchGkl}, {"ID_T_ME", uchMe}, {"ID_T_STKL", uchStkl}, {"LAENGE_VON", ucnLaenge}, {"LAENGE_BIS", ucnLaengeBis}, {"MAP_ZOOM", CInt(MapControl.Zoom)}})

                If Insert Then
                    ' Only new records get a HOLZLAGER_FREE row here. The update that follows
                    ' needs an existing row keyed by ID_HOLZLAGER.
                    ExecuteSQL(String.Format("INSERT INTO HOLZLAGER_FREE (ID_HOLZLAGER) VALUES ({0})", Id_HolzLager))
                End If

                ExecuteFormatSQL("HOLZLAGER_FREE", "ID_HOLZLAGER", Id_HolzLager, {{"ID_T_RELTABLE1", uchRelTable1}, {"ID_T_RELTABLE2", uchRelTable2}, {"ID_T_RELTABLE3", uchRelTable3}, {"ID_T_RELTABLE4", uchRelTable4}, {"ID_T_RELTABLE5", uchRelTable5}})

                ' The current position link is read back from the database. A NULL link gives "",
                ' which selects insert or delete below.
                result = Table("SELECT ID_GEO_POSITION FROM HOLZLAGER WHERE ID = " & Id_HolzLager).Rows(0).Item(0).ToString

                ' Starts from an empty point, so it counts as invalid whenever either decimal
                ' field is empty. That case removes any stored position.
                aGeoPoint = New C_CoordWGS84("", "")
                If (uctGeoPositionLat.Value <> "" And uctGeoPositionLong.Value <> "") Then
                    aGeoPoint = New C_CoordWGS84(uctGeoPositionLat.Value, uctGeoPositionLong.Value)
                End If

                If (aGeoPoint.IsValidWGS84 = False) Then
                    If result <> "" Then
                        ' One batch first clears the HOLZLAGER link and then deletes the
                        ' GEO_POSITION row, so the reference is gone before the row is deleted.
                        ExecuteSQL("UPDATE HOLZLAGER SET ID_GEO_POSITION = NULL WHERE ID = " & Id_HolzLager & " DELETE FROM GEO_POSITION WHERE ID = " & result)
                    End If
                Else
                    Dim ObjGeoData As C_GeoData = New C_GeoData(GetAppSettings(Of Integer)("STANDART_SRID"))
                    ' The WGS84 point is turned into a SQL geometry expression through a helper
                    ' built with the STANDART_SRID app setting.
                    strGeo = ObjGeoData.GetSQL_Geometry_Point(New GeoPoint(CStr(aGeoPoint.Latitude), CStr(aGeoPoint.Longitude)))
                    If result = "" Then
                        ' The new GEO_POSITION row is inserted and linked to HOLZLAGER via
                        ' SCOPE_IDENTITY() in one batch. This path runs only when the
                        ' location has no position yet.
                        ExecuteSQL("INSERT INTO GEO_POSITION (ID_USERS_ANDERUNG,ID_USERS,DATUM,DATUM_ANDERUNG " & _
                           ",GEO) " & _
                           " VALUES (" & ID_User & "," & ID_User & ",GETDATE() , GETDATE() , " & strGeo & ")" & _
                           " UPDATE HOLZLAGER Set ID_GEO_POSITION = (Select SCOPE_IDENTITY())" & _
                           " WHERE ID = " & Id_HolzLager)
                    Else
                        ' An existing position is updated in place and keeps its id, so the
                        ' HOLZLAGER link is untouched.
                        ExecuteSQL("UPDATE GEO_POSITION Set " & _
                           " ID_USERS_ANDERUNG = " & ID_User & " , " & _
                           " DATUM_ANDERUNG = GETDATE() , " & _
                           "  GEO = " & strGeo & _
                           " WHERE ID =" & result)
                    End If
                End If

                ' Reloads from the database so the controls show the stored values, including the
                ' coordinates converted back from the saved geometry.
                RefreshKopf()
            Case xtpInventur.Name
            Case xtpKalkulation.Name
        End Select
        ' Set after every save path that does not exit early, including the tabs that write
        ' nothing, and reported to the MDI host on close.
        bolChange = True
        EnableButtons(True)
        SetFocus(Me, bbiBearbeiten)
    End Sub

    Private Sub bbiClose_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiClose.ItemClick
        ' Closing goes through F_HolzLager_FormClosing, which saves layouts and releases the lock.
        Close()
    End Sub


    ''' <summary>
    ''' Cancels editing. On the Buchung tab, RefreshKopf overwrites every edited control with the
    ''' stored values, so nothing typed survives.
    ''' </summary>
    Private Sub bbiAbbrechen_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAbbrechen.ItemClick
        EnableButtons(True)
        Select Case xtc.SelectedTabPage.Name
            Case xtpBuchung.Name
                RefreshKopf()
            Case xtpInventur.Name
            Case xtpKalkulation.Name
        End Select
        EnableButtons(True)
    End Sub

    ''' <summary>
    ''' The same three grids loaded by LoadFormDX in RunMDI get their layouts saved. The record lock
    ''' is released only when the form was not read-only.
    ''' </summary>
    Private Sub F_HolzLager_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        SaveFormDX(Me, {gcZugang, gcAbgang, gcInventurKopf})
        'Release Rec
        If Not bolReadOnly Then LockOff("ID_HOLZLAGER", Id_HolzLager)

        ' The MDI host gets the form handle and whether a save happened.
        c_mdi.MDIFormClose(Handle, bolChange, 0)
    End Sub
End Class
