' Provides the edit tab for one POLTER record that belongs to a HAB_KOPF header, through the
' IHabTabControls contract. Run is the entry point: it loads texts and lookup lists, prepares the
' document sub-control, switches to view mode and calls RefreshData, which fills every control
' from the header's POLTER table. ActionEdit unlocks the group box. For a new record it first
' resets IdPolter to 0 and seeds default values. ActionSave validates the input, writes POLTER,
' POLTER_FREE and GEO_POSITION, runs the server-side check, update and custom procedures, and
' returns the record id, or 0 when it stops early. IdPolter is the state these methods share: 0
' means the record is not stored yet, and RefreshData, ActionSave and the document sub-control all
' key on it.
Imports CalneRio
Imports ObraBex
Imports LanviVo
Imports CalbeTra
Imports LanreTo
Imports WfpNGgen
Imports WfpLocCore
Imports DorlaVex
Imports System.Windows.Forms

Imports JalviVia
Imports DevExpress.XtraGrid.Views.Grid
Imports GalleZa
Imports DevExpress.XtraEditors
Imports Microsoft.Data.SqlClient


Partial Public Class ucHabPolter
    Inherits XtraUserControl
    Implements IHabTabControls

    ''' <summary>
    ''' Id of the owning HAB_KOPF row. The data source, the duplicate check, the stored procedures
    ''' and the lookup filters are all scoped by it.
    ''' </summary>
    Private _Id_HabKopf As Integer = 0
    ''' <summary>
    ''' This is only the local flag. IsReadOnly also returns True when the host form is read-only.
    ''' </summary>
    Private _IsReadOnly As Boolean = False
    ''' <summary>
    ''' Set to True once ActionSave has written the record. Nothing in this control sets it back to
    ''' False.
    ''' </summary>
    Private _IsChanged As Boolean = False
    Private _TabName As String = ""

    ''' <summary>
    ''' Host form parameters. IsReadOnly reads IsReadOnlyMain from them, and Run shows their ID_Item
    ''' first.
    ''' </summary>
    Dim frmParameter As C_HabFormParameter

    ''' <summary>
    ''' True while the controls are unlocked for input. Only EnableButtons sets it, and it stores
    ''' the inverse of its argument.
    ''' </summary>
    Dim bolEditMode As Boolean = False
    ''' <summary>
    ''' Id of the POLTER row being shown or edited. 0 means a new row, so ActionSave inserts it
    ''' before running the updates.
    ''' </summary>
    Dim IdPolter As Integer
    ''' <summary>
    ''' ACL id of the header, re-read on every RefreshData. The address and relation-table lookups
    ''' filter with it, so before the first refresh they would filter with 0.
    ''' </summary>
    Dim AclID As Integer

    ''' <summary>
    ''' Rows of the header's POLTER table. Filled from outside through DataSource or fetched when
    ''' read.
    ''' </summary>
    Private _dtSource As DataTable

    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public Property DataSource As DataTable
        Get
            ' Inside a Property Get, assigning to the property's own name sets the return value
            ' and does not call the setter. So a fetched table is returned without being stored in
            ' _dtSource, and each read fetches again until a caller assigns DataSource.
            If _dtSource Is Nothing Then
                DataSource = c_hab.GetPolterDatasource(IdHabKopf)
            Else
                DataSource = _dtSource
            End If
        End Get
        Set(value As DataTable)
            _dtSource = value
        End Set
    End Property

#Region "Interface"
    ''' <summary>
    ''' frmParameter must be set here, because IsReadOnly dereferences it.
    ''' </summary>
    Public Sub New(pfrmParameter As C_HabFormParameter)
        InitializeComponent()
        frmParameter = pfrmParameter
    End Sub

    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public Property IdHabKopf As Integer Implements IHabTabControls.IdHabKopf
        Get
            Return _Id_HabKopf
        End Get
        Set(value As Integer)
            _Id_HabKopf = value
        End Set
    End Property

    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public Property IsReadOnly As Boolean Implements IHabTabControls.IsReadOnly
        Get
            ' Read-only if either the host form or this tab says so. Setting the local flag to
            ' False cannot override a read-only host form.
            Return frmParameter.IsReadOnlyMain Or _IsReadOnly
        End Get
        Set(value As Boolean)
            _IsReadOnly = value
        End Set
    End Property

    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public Property HabTab As String Implements IHabTabControls.HabTab
        Get
            Return _TabName
        End Get
        Set(value As String)
            _TabName = value
        End Set
    End Property

    Public ReadOnly Property IsChanged As Boolean Implements IHabTabControls.IsChanged
        Get
            Return _IsChanged
        End Get
    End Property

    Public ReadOnly Property IsEditMode As Boolean Implements IHabTabControls.IsEditMode
        Get
            Return bolEditMode
        End Get
    End Property

    Public ReadOnly Property IdItem As Integer Implements IHabTabControls.IdItem
        Get
            Return IdPolter
        End Get
    End Property
    ''' <summary>
    ''' Declared to satisfy the interface. None of these three events is raised in this control.
    ''' </summary>
    Public Event OnButtonCloseClick As IHabTabControls.OnButtonCloseClickEventHandler Implements IHabTabControls.OnButtonCloseClick
    Public Event OnButtonCancelEditClick As IHabTabControls.OnButtonCancelEditClickEventHandler Implements IHabTabControls.OnButtonCancelEditClick
    Public Event OnButtonSaveClick As IHabTabControls.OnButtonSaveClickEventHandler Implements IHabTabControls.OnButtonSaveClick

    Public Event OnCustomAction As LanreTo.DataAction Implements IHabTabControls.OnCustomAction
    ''' <summary>
    ''' Raised only after the coordinate dialog is confirmed. Saving does not raise it.
    ''' </summary>
    Public Event OnCoordinatesChanged As LanreTo.DataCoordinates

    Public Sub Run() Implements IHabTabControls.Run
        ' Loads the texts for this control under the key "ucHabPolter".
        C_Loc.LoadFormStrings(Me, "ucHabPolter", True)

        Call (New C_FormAction(Me, "F_HAB")).InitCustomActionMenu()

        ' Refreshes the required-input markings of the child controls under the key
        ' "HAB_LOS_POLTER". ActionSave later checks them through RequiredCheckDX.
        C_Controls.RefreshEingabePlicht(Me.Controls, "HAB_LOS_POLTER")

        ' IdItem still holds the previous IdPolter here (0 on the first run). RefreshData rebinds
        ' the document control through RefreshPolterDoc once the real id is known.
        ucDocPolter.SetFrmParamaters = C_HabFormParameter.FillParamters(IdHabKopf, IsReadOnly, IdItem, "POLTER")
        ucDocPolter.Run()

        ValueData()

        ' Starts in view mode. EnableButtons(True) disables the input group box.
        EnableButtons(True)
        RefreshData(frmParameter.ID_Item)
    End Sub

    ''' <summary>
    ''' Loads the row with id pIdItem from DataSource into every control and returns a one-row copy
    ''' of it. An unknown id or 0 yields a blank new row, which clears the form.
    ''' </summary>
    Public Function RefreshData(pIdItem As Integer) As DataTable Implements IHabTabControls.RefreshData
        ' Refreshed here so that lookups opened afterwards filter by the header's current ACL.
        AclID = c_hab.getHabAclID(IdHabKopf)
        ' Must be set before getRowData, which selects the row by IdPolter.
        IdPolter = pIdItem

        Dim Row As DataRow = getRowData()

        ' The prefix turns a DBNull id into 0. For example, "0" & "15" gives "015", which converts
        ' to 15, and a blank row gives "0", which converts to 0.
        IdPolter = ("0" & Row("ID").ToString())
        uctNummerPol.Value = Row("NUMMER").ToString()

        ' The stored coordinates are in the SRID given by the row. FillCoordinate converts them
        ' for display.
        FillCoordinate(Row("LATITUDE").ToString(), Row("LONGITUDE").ToString(), Row("SRID").ToString())

        ' The raw column value is passed, so a DBNull date reaches the date control unchanged.
        ucdPolter.Value = Row("DATUM_POLTER")
        ucrLagerPlatz.Value = Row("LAGERPLATZ").ToString()

        uchAbfuhrstatus.ValueID = Row("ID_T_ABFUHRSTATUS").ToString()
        uchAbfuhrstatus.Value = Row("T_ABFUHRSTATUS_KURZ").ToString()
        uchAbfuhrstatus.ValueLong = Row("T_ABFUHRSTATUS_LANG").ToString()

        uchWegeZustand.ValueID = Row("ID_T_WEGEZUSTAND").ToString()
        uchWegeZustand.Value = Row("T_WEGEZUSTAND_KURZ").ToString()
        uchWegeZustand.ValueLong = Row("T_WEGEZUSTAND_LANG").ToString()

        uchGemeinde.ValueID = Row("ID_T_GEMEINDE").ToString()
        uchGemeinde.Value = Row("T_GEMEINDE_NR").ToString()
        uchGemeinde.ValueLong = Row("T_GEMEINDE_LANG").ToString()

        uchAdrAnsprechWB.ValueID = Row("ID_ADR_ANSPP_WB").ToString()
        uchAdrAnsprechWB.Value = Row("ADR_ANSPP_WB_NR").ToString()
        uchAdrAnsprechWB.ValueLong = Row("ADR_ANSPP_WB_KURZ").ToString()

        ucdFreiDatum1Polter.Value = Row("FREIDATUM1")
        ucdFreiDatum2Polter.Value = Row("FREIDATUM2")
        ucdFreiDatum3Polter.Value = Row("FREIDATUM3")
        ucdFreiDatum4Polter.Value = Row("FREIDATUM4")
        ucdFreiDatum5Polter.Value = Row("FREIDATUM5")

        uctFreiText1Polter.Value = Row("FREITEXT1").ToString()
        uctFreiText2Polter.Value = Row("FREITEXT2").ToString()
        uctFreiText3Polter.Value = Row("FREITEXT3").ToString()
        uctFreiText4Polter.Value = Row("FREITEXT4").ToString()
        uctFreiText5Polter.Value = Row("FREITEXT5").ToString()

        ucnFreiNum1Polter.Value = Row("FREINUM1").ToString()
        ucnFreiNum2Polter.Value = Row("FREINUM2").ToString()
        ucnFreiNum3Polter.Value = Row("FREINUM3").ToString()
        ucnFreiNum4Polter.Value = Row("FREINUM4").ToString()
        ucnFreiNum5Polter.Value = Row("FREINUM5").ToString()

        uchRelTable1Polter.ValueID = Row("T_RELTABLE1_ID").ToString()
        uchRelTable1Polter.Value = Row("T_RELTABLE1_KURZ").ToString()
        uchRelTable1Polter.ValueLong = Row("T_RELTABLE1_LANG").ToString()

        uchRelTable2Polter.ValueID = Row("T_RELTABLE2_ID").ToString()
        uchRelTable2Polter.Value = Row("T_RELTABLE2_KURZ").ToString()
        uchRelTable2Polter.ValueLong = Row("T_RELTABLE2_LANG").ToString()

        uchRelTable3Polter.ValueID = Row("T_RELTABLE3_ID").ToString()
        uchRelTable3Polter.Value = Row("T_RELTABLE3_KURZ").ToString()
        uchRelTable3Polter.ValueLong = Row("T_RELTABLE3_LANG").ToString()

        uchRelTable4Polter.ValueID = Row("T_RELTABLE4_ID").ToString()
        uchRelTable4Polter.Value = Row("T_RELTABLE4_KURZ").ToString()
        uchRelTable4Polter.ValueLong = Row("T_RELTABLE4_LANG").ToString()

        uchRelTable5Polter.ValueID = Row("T_RELTABLE5_ID").ToString()
        uchRelTable5Polter.Value = Row("T_RELTABLE5_KURZ").ToString()
        uchRelTable5Polter.ValueLong = Row("T_RELTABLE5_LANG").ToString()

        uchRelTable6Polter.ValueID = Row("T_RELTABLE6_ID").ToString()
        uchRelTable6Polter.Value = Row("T_RELTABLE6_KURZ").ToString()
        uchRelTable6Polter.ValueLong = Row("T_RELTABLE6_LANG").ToString()

        uchRelTable7Polter.ValueID = Row("T_RELTABLE7_ID").ToString()
        uchRelTable7Polter.Value = Row("T_RELTABLE7_KURZ").ToString()
        uchRelTable7Polter.ValueLong = Row("T_RELTABLE7_LANG").ToString()

        uchRelTable8Polter.ValueID = Row("T_RELTABLE8_ID").ToString()
        uchRelTable8Polter.Value = Row("T_RELTABLE8_KURZ").ToString()
        uchRelTable8Polter.ValueLong = Row("T_RELTABLE8_LANG").ToString()

        uchRelTable9Polter.ValueID = Row("T_RELTABLE9_ID").ToString()
        uchRelTable9Polter.Value = Row("T_RELTABLE9_KURZ").ToString()
        uchRelTable9Polter.ValueLong = Row("T_RELTABLE9_LANG").ToString()

        uchRelTable10Polter.ValueID = Row("T_RELTABLE10_ID").ToString()
        uchRelTable10Polter.Value = Row("T_RELTABLE10_KURZ").ToString()
        uchRelTable10Polter.ValueLong = Row("T_RELTABLE10_LANG").ToString()

        ' A DBNull check value shows as unchecked instead of failing the Boolean conversion.
        uccFreiCheck1Polter.ValueChecked = If(IsDBNull(Row("FREICHECK1")), False, Row("FREICHECK1"))
        uccFreiCheck2Polter.ValueChecked = If(IsDBNull(Row("FREICHECK2")), False, Row("FREICHECK2"))
        uccFreiCheck3Polter.ValueChecked = If(IsDBNull(Row("FREICHECK3")), False, Row("FREICHECK3"))
        uccFreiCheck4Polter.ValueChecked = If(IsDBNull(Row("FREICHECK4")), False, Row("FREICHECK4"))
        uccFreiCheck5Polter.ValueChecked = If(IsDBNull(Row("FREICHECK5")), False, Row("FREICHECK5"))

        ' AndAlso stops before converting the value when it is DBNull, so a missing flag shows as
        ' unchecked.
        uccHolzschutz.ValueChecked = Not IsDBNull(Row("IST_HOLZSCHUTZ")) AndAlso Row("IST_HOLZSCHUTZ")

        ucnNL_PID.Value = Row("NL_POLTER_ID").ToString()

        ucRTFBemerkungPol.Value = Row("BEMERKUNG").ToString()
        ucRTFBemPolExtern.Value = Row("BEMERKUNG_EXTERN").ToString()

        ' Runs last so the document control is bound to the final IdPolter.
        RefreshPolterDoc()

        ' Returns a new table holding a copy of the row, not the row of DataSource itself.
        Return (New List(Of DataRow) From {Row}).CopyToDataTable()
    End Function

    ''' <summary>
    ''' Fills the two status lookups with entries not marked UNZULASSIG, ordered by LDNR. A missing
    ''' STANDART flag is returned as 0.
    ''' </summary>
    Public Sub ValueData() Implements IHabTabControls.ValueData
        C_Comm.uchSQL(uchAbfuhrstatus, "SELECT T_ABFUHRSTATUS.ID, T_ABFUHRSTATUS.KURZ, T_ABFUHRSTATUS.LANG, ISNULL(T_ABFUHRSTATUS.STANDART,0) _STANDART  FROM T_ABFUHRSTATUS WHERE ISNULL(T_ABFUHRSTATUS.UNZULASSIG,0)=0 ORDER BY T_ABFUHRSTATUS.LDNR")
        C_Comm.uchSQL(uchWegeZustand, "SELECT T_WEGEZUSTAND.ID, T_WEGEZUSTAND.KURZ, T_WEGEZUSTAND.LANG, ISNULL(T_WEGEZUSTAND.STANDART,0) _STANDART  FROM T_WEGEZUSTAND WHERE ISNULL(T_WEGEZUSTAND.UNZULASSIG,0)=0 ORDER BY T_WEGEZUSTAND.LDNR")

    End Sub

    ''' <summary>
    ''' Value True means view mode: editing is off and the input group box is disabled. False
    ''' unlocks the group box. The document control receives the same value.
    ''' </summary>
    Public Sub EnableButtons(ByVal Value As Boolean) Implements IHabTabControls.EnableButtons
        bolEditMode = Not Value
        JalviVia.C_Layout.EnabledGroupBoxDX(Not Value, Me.gcPolter)
        ucDocPolter.EnableButtons(Value)
    End Sub

    ''' <summary>
    ''' Discards unsaved input by reloading the current row from DataSource.
    ''' </summary>
    Public Sub ActionEditCancel() Implements IHabTabControls.ActionEditCancel
        EnableButtons(True)
        RefreshData(IdPolter)
    End Sub

    ''' <summary>
    ''' Lets the document control clean up. Always returns True, so this tab never blocks closing.
    ''' </summary>
    Public Function Closing() As Boolean Implements IHabTabControls.Closing
        ucDocPolter.Closing()
        Return True
    End Function

    ''' <summary>
    ''' Returns the saved record id, or 0 if a check stopped the save. Checks run in order: required
    ''' fields, locked number, duplicate number, then coordinates. Only then is anything written.
    ''' </summary>
    Public Function ActionSave() As Integer Implements IHabTabControls.ActionSave
        ' Every required control in gcPolter must be filled.
        If LanviVo.C_Layout.RequiredCheckDX("", Me.gcPolter) = False Then Return 0


        ' A locked number field must not be empty, since the user cannot type one in.
        If uctNummerPol.ValueLock And uctNummerPol.Value = "" Then
            C_MssgBox.Meldung("FE-GL-49{" & uctNummerPol.ValueCaption & "}", ucMssgBoxTyp.Exclamation)
            uctNummerPol.Focus()
            Return 0
        End If

        ' Counts other rows under the same header with the same number. The "0" prefix keeps the
        ' literal numeric, so header 12 becomes "012". For a new record, "ID <> 00" excludes no
        ' stored row. Single quotes in the number are doubled, so O'Neil becomes 'O''Neil'.
        Dim strSQL As String = _
            " SELECT COUNT(ID) AS CNT " & _
            " FROM POLTER " & _
            " WHERE ID_HAB_KOPF = 0" & IdHabKopf & _
                " AND NUMMER = '" & Replace(uctNummerPol.Value, "'", "''") & "'" & _
                " AND ID <> 0" & IdPolter
        ' Any other row with this number rejects the save.
        If C_Data.Table(strSQL).Rows(0)("CNT") > 0 Then
            C_MssgBox.Meldung("FE-GL-02", ucMssgBoxTyp.Exclamation)
            uctNummerPol.Focus()
            Return 0
        End If

        ' The coordinates are validated only when both fields are filled. One empty field skips
        ' the check, and the save later treats that record as having no position.
        If uctGeoPositionLat.Value <> "" And uctGeoPositionLong.Value <> "" Then
            Dim objCoord As New C_CoordWGS84(uctGeoPositionLat.Value, uctGeoPositionLong.Value)

            If Not objCoord.IsValidWGS84 Then
                C_MssgBox.Meldung("FE-GM-08", ucMssgBoxTyp.Exclamation)
                uctGeoPositionLat.Focus()
                Return 0
            End If
        End If


        ' IsNew is captured before the insert changes IdPolter. The logging and the GEO_POSITION
        ' lookup below depend on the original state.
        Dim IsNew As Boolean = (IdPolter = 0)
        If IsNew = True Then
            ' The insert procedure returns the new id in the first cell of its result. From here
            ' on the record exists, even if a later step returns 0.
            IdPolter = C_Data.Table("wfp_HAB_POLTER_INS", New SqlParameter() { _
                          C_Data.ParBindNVarCh("NUMMER", 20, uctNummerPol.Value), _
                          C_Data.ParBindInt32("ID_USERS", ID_User), _
                          C_Data.ParBindInt32("ID_USERS_ANDERUNG", ID_User), _
                          C_Data.ParBindInt32("ID_HAB_KOPF", IdHabKopf)}) _
                          .Rows(0).Item(0)

            C_hab_Log.LogPolter(C_hab_Log.LogAktion.INSERT, IdPolter)
        End If

        Dim dt As DataTable
        ' A server-side check for this POLTER row. A non-empty result is only shown to the user;
        ' it does not stop the save.
        dt = C_Data.Table("cust_wfp_HAB_PRUF", New SqlParameter() { _
                     C_Data.ParBindInt32("pID_HAB_KOPF", IdHabKopf) _
                   , C_Data.ParBindInt32("pID_USERS", ID_User) _
                   , C_Data.ParBindInt32("pID_ACL", ID_ACL) _
                   , C_Data.ParBindNVarCh("pHabTable", 12, "POLTER") _
                   , C_Data.ParBindInt32("pID_HabTable", IdPolter)})

        If dt.Rows(0)(0).ToString.Trim <> "" Then
            C_MssgBox.ucMssgBox(dt.Rows(0)(0).ToString)
        End If

        ' The update is logged before the new values are written.
        If IsNew = False Then
            C_hab_Log.LogPolter(C_hab_Log.LogAktion.UPDATE, IdPolter)
        End If

        ' Writes each control's value to the matching column of the POLTER row with this id. The
        ' last two pairs set the change date with the server's GETDATE() and the user id.
        LanviVo.C_Layout.ExecuteFormatSQL("POLTER", "ID", IdPolter, _
                New Object(,) {
                                {"NUMMER", uctNummerPol}, _
                                {"DATUM_POLTER", ucdPolter}, _
                                {"LAGERPLATZ", ucrLagerPlatz}, _
                                {"ID_T_ABFUHRSTATUS", uchAbfuhrstatus}, _
                                {"ID_T_WEGEZUSTAND", uchWegeZustand}, _
                                {"ID_T_GEMEINDE", uchGemeinde}, _
                                {"IST_HOLZSCHUTZ", uccHolzschutz}, _
                                {"BEMERKUNG", ucRTFBemerkungPol}, _
                                {"BEMERKUNG_EXTERN", ucRTFBemPolExtern}, _
                                {"ID_ADR_ANSPP_WB", uchAdrAnsprechWB}, _
                                {"DATUM_ANDERUNG", "GETDATE()"}, _
                                {"ID_USERS_ANDERUNG", ID_User}}
        )


        ' The same kind of write for POLTER_FREE, keyed by ID_POLTER rather than ID.
        LanviVo.C_Layout.ExecuteFormatSQL("POLTER_FREE", "ID_POLTER", IdPolter, _
                New Object(,) {
                                {"FREIDATUM1", ucdFreiDatum1Polter}, _
                                {"FREIDATUM2", ucdFreiDatum2Polter}, _
                                {"FREIDATUM3", ucdFreiDatum3Polter}, _
                                {"FREIDATUM4", ucdFreiDatum4Polter}, _
                                {"FREIDATUM5", ucdFreiDatum5Polter}, _
                                {"FREITEXT1", uctFreiText1Polter}, _
                                {"FREITEXT2", uctFreiText2Polter}, _
                                {"FREITEXT3", uctFreiText3Polter}, _
                                {"FREITEXT4", uctFreiText4Polter}, _
                                {"FREITEXT5", uctFreiText5Polter}, _
                                {"FREINUM1", ucnFreiNum1Polter}, _
                                {"FREINUM2", ucnFreiNum2Polter}, _
                                {"FREINUM3", ucnFreiNum3Polter}, _
                                {"FREINUM4", ucnFreiNum4Polter}, _
                                {"FREINUM5", ucnFreiNum5Polter}, _
                                {"FREICHECK1", uccFreiCheck1Polter}, _
                                {"FREICHECK2", uccFreiCheck2Polter}, _
                                {"FREICHECK3", uccFreiCheck3Polter}, _
                                {"FREICHECK4", uccFreiCheck4Polter}, _
                                {"FREICHECK5", uccFreiCheck5Polter}, _
                                {"ID_T_RELTABLE1", uchRelTable1Polter}, _
                                {"ID_T_RELTABLE2", uchRelTable2Polter}, _
                                {"ID_T_RELTABLE3", uchRelTable3Polter}, _
                                {"ID_T_RELTABLE4", uchRelTable4Polter}, _
                                {"ID_T_RELTABLE5", uchRelTable5Polter}, _
                                {"ID_T_RELTABLE6", uchRelTable6Polter}, _
                                {"ID_T_RELTABLE7", uchRelTable7Polter}, _
                                {"ID_T_RELTABLE8", uchRelTable8Polter}, _
                                {"ID_T_RELTABLE9", uchRelTable9Polter}, _
                                {"ID_T_RELTABLE10", uchRelTable10Polter}}
        )

        ' For an existing record, the current GEO_POSITION id is read from the DataSource row, not
        ' from the database. A new record is assumed to have none.
        Dim strUpdate As String = ""
        Dim IdGeoPos As String = ""
        If IsNew = False Then
            IdGeoPos = getRowData()("ID_GEO_POSITION").ToString()
        End If

        ' Both fields filled means store a position. Otherwise any existing position is removed.
        If uctGeoPositionLat.Value <> "" And uctGeoPositionLong.Value <> "" Then


            Dim ObjPosition As New C_CoordWGS84(uctGeoPositionLat.Value, uctGeoPositionLong.Value)

            ' The coordinates entered in WGS84 are converted to the application's standard SRID
            ' before storing.
            Dim mySrid As Integer = C_AppSettings.GetAppSettings(Of Integer)("STANDART_SRID")

            Dim objGeoData As New C_GeoData(mySrid)
            Dim pWgs84Point As GeoPoint = objGeoData.ConvertToStandardSrid(New GeoPoint(ObjPosition.Latitude, ObjPosition.Longitude))

            If IdGeoPos <> "" Then

                ' An existing position row is updated in place, and its id stays linked to the
                ' POLTER row.
                strUpdate = "UPDATE GEO_POSITION SET " & _
                                " ID_USERS_ANDERUNG = " & ID_User & " , " & _
                                " DATUM_ANDERUNG = GETDATE() ,  " & _
                                " GEO = " & objGeoData.GetSQL_Geometry_Point(New GeoPoint(pWgs84Point.Wgs84_Latit, pWgs84Point.Wgs84_Longit)) & _
                                " WHERE ID =" & IdGeoPos
            Else
                ' The insert and the link to the pile go to the server as one batch. SCOPE_IDENTITY
                ' returns the identity generated for GEO_POSITION by this insert.
                strUpdate = "INSERT INTO GEO_POSITION (ID_USERS_ANDERUNG,ID_USERS,DATUM,DATUM_ANDERUNG ,GEO) " & _
                      " VALUES(" & ID_User & "," & ID_User & ",GETDATE() , GETDATE() , " & objGeoData.GetSQL_Geometry_Point(New GeoPoint(pWgs84Point.Wgs84_Latit, pWgs84Point.Wgs84_Longit)) & ")" & _
                      " UPDATE POLTER SET ID_GEO_POSITION = (SELECT SCOPE_IDENTITY()) WHERE ID = " & IdPolter
            End If
            C_Data.ExecuteSQL(strUpdate)
        Else
            If IdGeoPos <> "" Then
                ' The link is cleared before the position row is deleted, in one batch. The
                ' display fields are emptied to match.
                strUpdate = " UPDATE POLTER SET ID_GEO_POSITION = NULL WHERE ID = " & IdPolter & " DELETE FROM GEO_POSITION WHERE ID = " & IdGeoPos
                uctGeoLat.Value = ""
                uctGeoLong.Value = ""
                C_Data.ExecuteSQL(strUpdate)
            End If
        End If

        ' From here the record counts as changed for the host, even if the custom procedure below
        ' fails.
        _IsChanged = True

        ' A server-side update hook for the same row. As with the check procedure, its message is
        ' only shown.
        dt = C_Data.Table("cust_wfp_HAB_UPD", New SqlParameter() { _
                     C_Data.ParBindInt32("pID_HAB_KOPF", IdHabKopf) _
                   , C_Data.ParBindInt32("pID_USERS", ID_User) _
                   , C_Data.ParBindInt32("pID_ACL", ID_ACL) _
                   , C_Data.ParBindNVarCh("pHabTable", 12, "POLTER") _
                   , C_Data.ParBindInt32("pID_HabTable", IdPolter)})
        If dt.Rows(0)(0).ToString.Trim <> "" Then
            C_MssgBox.ucMssgBox(dt.Rows(0)(0).ToString)
        End If

        ' The custom procedure for SPEICHERN runs after everything is written. If it returns
        ' False, the method returns 0 and stays in edit mode, but the data already saved remains.
        If runCustProc("SPEICHERN", IdPolter) = False Then
            Return 0
        End If

        ' Back to view mode. The SAVE add-on runs after the data is stored.
        Call EnableButtons(True)
        ExecuteCustomAddon("SAVE")
        Return IdPolter
    End Function

    ''' <summary>
    ''' Switches to edit mode. isNew True prepares a blank record, and False edits the current
    ''' IdItem. Returns False, changing nothing, when the tab is read-only, a custom procedure
    ''' refuses, or the header forbids editing.
    ''' </summary>
    Public Function ActionEdit(ByVal isNew As Boolean) As Boolean Implements IHabTabControls.ActionEdit
        If IsReadOnly Then
            C_MssgBox.Meldung("FE-G1-25", ucMssgBoxTyp.Exclamation)
            Return False
        End If

        If isNew Then
            ' For a new record the custom procedure is asked with id 0.
            If runCustProc("NEU", 0) = False Then
                Return False
            End If

        Else
            ' Editing needs a stored record. An id of 0 means nothing is loaded.
            If IdItem <= 0 Then
                C_MssgBox.Meldung("FE-GL-01", ucMssgBoxTyp.Exclamation)
                Return False
            End If

            If runCustProc("BEARBEITEN", IdItem) = False Then
                Return False
            End If

        End If

        ' The header-level permission is checked after the custom procedure, so both must allow
        ' the edit.
        If AllowEdit() = False Then Return False

        ' The EDIT add-on runs only for existing records.
        If isNew = False Then
            ExecuteCustomAddon("EDIT")
        End If

        ' The tab page is selected before the controls are unlocked, so the focus calls below
        ' reach a visible control.
        xtcPolterdaten.SelectedTabPage = xtpPolter

        Call EnableButtons(False)

        If isNew Then

            ' 0 makes the next ActionSave insert a new row.
            IdPolter = 0

            Call JalviVia.C_Layout.ClearGroupBoxControlsValue(Me.gcPolter)

            ' The number comes from c_hab for the POLTER table of this header. The duplicate check
            ' in ActionSave still applies to it.
            uctNummerPol.Value = c_hab.GetNewNumber("POLTER", IdHabKopf)

            'Daten aus dem Hauptdatensatz holen
            '-----------------------------------
            With C_Data.Table("SELECT DATUM_HAB FROM HAB_KOPF WHERE ID =" & IdHabKopf)
                ' The date of a new record defaults to the header's DATUM_HAB. If the header row
                ' is missing, the cleared value stays.
                If .Rows.Count > 0 Then

                    ucdPolter.Value = .Rows(0)("DATUM_HAB")

                End If
            End With

            ucrLagerPlatz.Value = ""

            ' Empty strings skip the conversion, so only the reset part of FillCoordinate applies.
            FillCoordinate("", "", "")

            ' Each relation-table lookup fills its own default value.
            uchRelTable1Polter.ValueFillDefault()
            uchRelTable2Polter.ValueFillDefault()
            uchRelTable3Polter.ValueFillDefault()
            uchRelTable4Polter.ValueFillDefault()
            uchRelTable5Polter.ValueFillDefault()
            uchRelTable6Polter.ValueFillDefault()
            uchRelTable7Polter.ValueFillDefault()
            uchRelTable8Polter.ValueFillDefault()
            uchRelTable9Polter.ValueFillDefault()
            uchRelTable10Polter.ValueFillDefault()

            ' Locked status lookups keep their value. Unlocked ones receive their default.
            If uchWegeZustand.ValueLock = False Then uchWegeZustand.ValueFillDefault()
            If uchAbfuhrstatus.ValueLock = False Then uchAbfuhrstatus.ValueFillDefault()

            ' This is always true here, because xtpPolter was selected above.
            If xtcPolterdaten.SelectedTabPage.Name = xtpPolter.Name Then uctNummerPol.Focus()
        Else
            uctNummerPol.Focus()
        End If

        Return True
    End Function

    ''' <summary>
    ''' Deletion is not handled by this tab. It always returns False.
    ''' </summary>
    Public Function ActionDelete() As Boolean Implements IHabTabControls.ActionDelete
        Return False
    End Function

    ''' <summary>
    ''' Variant that names the table explicitly. The result message is collected but discarded.
    ''' </summary>
    Private Function runCustProc(ByVal pStrTab As String, ByVal pButton As String, ByVal pIdItem As Integer) As Boolean
        Dim strResultmessage As String = ""
        Return c_hab.runCustProc(IdHabKopf, pStrTab, pButton, pIdItem, False, strResultmessage)

    End Function


    ''' <summary>
    ''' Returns the live row of DataSource whose ID equals IdPolter. Without a match it returns a
    ''' detached new row with column defaults, so callers never get Nothing.
    ''' </summary>
    Private Function getRowData() As DataRow
        ' Rows marked Deleted are skipped, because reading their fields throws.
        Dim Row As DataRow = (From w In DataSource Where w.RowState <> DataRowState.Deleted AndAlso w.Field(Of Integer)("ID") = IdPolter).FirstOrDefault()

        If Row Is Nothing Then
            ' NewRow does not add the row to the table, so a blank form does not add a row to
            ' DataSource.
            Return DataSource.NewRow()
        Else
            Return Row
        End If
    End Function


    ''' <summary>
    ''' Binds the document control to the current IdPolter and reloads it.
    ''' </summary>
    Private Sub RefreshPolterDoc()
        ucDocPolter.SetFrmParamaters = C_HabFormParameter.FillParamters(IdHabKopf, IsReadOnly, IdPolter, "POLTER")
        ucDocPolter.RefreshData(0)
    End Sub


    ''' <summary>
    ''' Resets the six coordinate fields, then fills them from a point given in SRID pStrSRID. The
    ''' position fields get decimal WGS84, the formatted fields get DM or DMS, and the SRID fields
    ''' get the standard-SRID values rounded to 3 decimals.
    ''' </summary>
    Sub FillCoordinate(pStrLat As String, pStrLng As String, pStrSRID As String)
        ' Starts as an empty coordinate, so when conversion is skipped or yields an empty point,
        ' only the reset remains.
        Dim ObjPosition As New C_CoordWGS84("", "")
        uctGeoPositionLat.Value = ""
        uctGeoPositionLong.Value = ""
        uctGeoLat.Value = ""
        uctGeoLong.Value = ""
        uctGeoSridLat.Value = ""
        uctGeoSridLong.Value = ""

        Dim mySrid As Integer = C_AppSettings.GetAppSettings(Of Integer)("STANDART_SRID")
        ' "0" in either field is treated like no coordinate and skips the conversion.
        If pStrLat <> "0" And pStrLng <> "0" Then
            If Trim(pStrLat) <> "" And Trim(pStrLng) <> "" Then
                Dim objGeoData As New C_GeoData(mySrid)
                ' Converts from the stored SRID to WGS84. An empty result leaves ObjPosition
                ' empty.
                Dim pWgs84Point As GeoPoint = objGeoData.ConvertToWGS84(New GeoPoint(pStrLat, pStrLng), CInt(pStrSRID))
                If pWgs84Point.IsEmpty = False Then
                    ObjPosition = New C_CoordWGS84(pWgs84Point.Wgs84_Latit, pWgs84Point.Wgs84_Longit)
                End If
            End If
        End If

        If ObjPosition.IsValid Then

            uctGeoPositionLat.Value = ObjPosition.Latitude
            uctGeoPositionLong.Value = ObjPosition.Longitude

            ' The setting WGS84_FORMAT chooses degree-minute output when it is "DM". Any other
            ' value gives degree-minute-second output.
            Dim WGS84_Format As String = C_AppSettings.GetAppSettings(Of String)("WGS84_FORMAT")
            If WGS84_Format = "DM" Then
                uctGeoLat.Value = ObjPosition.Latitude_DM
                uctGeoLong.Value = ObjPosition.Longitude_DM
            Else
                uctGeoLat.Value = ObjPosition.Latitude_DMS
                uctGeoLong.Value = ObjPosition.Longitude_DMS
            End If


            ' An empty SRID becomes "0" and converts to 0, so it never matches the standard SRID,
            ' and the point is converted back instead.
            If mySrid = CInt("0" & pStrSRID) Then
                ' When the stored SRID already is the standard one, the stored numbers are shown
                ' directly. Rounding is away from zero, so 1234.5675 shows as 1234.568.
                uctGeoSridLat.Value = Math.Round(c_format.to_decimal(pStrLat), 3, MidpointRounding.AwayFromZero)
                uctGeoSridLong.Value = Math.Round(c_format.to_decimal(pStrLng), 3, MidpointRounding.AwayFromZero)
            Else
                Dim objGeoData As New C_GeoData(mySrid)
                ' Otherwise the WGS84 point is converted to the standard SRID.
                Dim pStandardPoint As GeoPoint = objGeoData.ConvertToStandardSrid(New GeoPoint(CStr(ObjPosition.Latitude), CStr(ObjPosition.Longitude)))

                If pStandardPoint.IsEmpty = False Then
                    ' Y goes to the latitude field and X to the longitude field.
                    uctGeoSridLat.Value = Math.Round(pStandardPoint.Point_Y, 3, MidpointRounding.AwayFromZero)
                    uctGeoSridLong.Value = Math.Round(pStandardPoint.Point_X, 3, MidpointRounding.AwayFromZero)

                End If

            End If

        End If
    End Sub
#End Region

#Region "Events"
    ''' <summary>
    ''' Reports the tab-control click to the host with the current id and the action name
    ''' TAB_CHANGED.
    ''' </summary>
    Private Sub xtcPolterdaten_Click(sender As Object, e As EventArgs) Handles xtcPolterdaten.Click
        RaiseEvent OnCustomAction(IdPolter, "TAB_CHANGED")
    End Sub

    ''' <summary>
    ''' Builds the contact lookup from the FROM and WHERE parts that C_Selection returns for
    ''' ADR_ANSPP_HELP. The "0" prefix passes 0 for an unset AclID.
    ''' </summary>
    Private Sub uchAdrAnsprechWB_ValueDataSource() Handles uchAdrAnsprechWB.ValueDataSource
        Dim strTable As String = ""
        Dim strWhere As String = ""
        C_Selection.MainFromWhere("ADR_ANSPP_HELP", strTable, strWhere, "0" & AclID)

        C_Comm.uchSQL(uchAdrAnsprechWB, String.Format("SELECT ADR.ID, ADR.NUMMER, ADR.KURZBEZEICHNUNG " & _
                                                " FROM {0} WHERE {1} ORDER BY ADR.NUMMER, ADR.KURZBEZEICHNUNG", strTable, strWhere))
    End Sub

    ''' <summary>
    ''' One handler serves both coordinate fields. It opens the conversion dialog with the current
    ''' values.
    ''' </summary>
    Private Sub uctGeoPositionLat_ValuePressCtrl() Handles uctGeoPositionLong.ValuePressCtrl, uctGeoPositionLat.ValuePressCtrl
        Dim strLat As String = uctGeoPositionLat.Value
        Dim strLong As String = uctGeoPositionLong.Value

        Dim objFrm As New F_CoordConvert

        If objFrm.Run(IsReadOnly, strLat, strLong) Then
            ' Values confirmed in the dialog are treated as SRID 4326, which is WGS 84, and
            ' redisplayed.
            Me.FillCoordinate(strLat, strLong, 4326)

            ' Tells the host about the new position as decimals, before the record is saved.
            RaiseEvent OnCoordinatesChanged(IdPolter, c_format.to_decimal(strLat), c_format.to_decimal(strLong), 4326)
        End If
    End Sub

    ''' <summary>
    ''' Lists the allowed Gemeinde entries. When the header definition names an ID_ADR_WB address,
    ''' the list is narrowed to that address's region.
    ''' </summary>
    Private Sub uchGemeinde_ValueDataSource() Handles uchGemeinde.ValueDataSource
        Dim strTab As String

        Dim strIdAdrWbHab As String = ""
        ' A DBNull ID_ADR_WB becomes "" and turns off the regional filter.
        With C_Data.Table("SELECT ID_ADR_WB FROM HAB_KOPF_DEF WHERE ID_HAB_KOPF=0" & IdHabKopf)
            If .Rows.Count > 0 Then strIdAdrWbHab = .Rows(0)("ID_ADR_WB").ToString()
        End With


        strTab = "SELECT T_GEMEINDE.ID, T_GEMEINDE.NUMMER, T_GEMEINDE.LANG" & _
                 " FROM T_GEMEINDE "
        If strIdAdrWbHab <> "" Then
            ' The join joins that one address row to every Gemeinde. If the address id does not
            ' exist, its columns are NULL.
            strTab &= " LEFT JOIN ADR ON ADR.ID=0" & strIdAdrWbHab
        End If

        strTab &= " WHERE ISNULL(T_GEMEINDE.UNZULASSIG,0)=0 "
        If strIdAdrWbHab <> "" Then
            ' ISNULL makes each level optional. If the address has a nation but no Landkreis, only
            ' the nation and Bundesland conditions filter. An address with all three NULL filters
            ' nothing.
            strTab &= " AND T_GEMEINDE.ID_T_NATIONEN = ISNULL(ADR.ID_T_NATIONEN, T_GEMEINDE.ID_T_NATIONEN) " & _
                   " AND T_GEMEINDE.ID_T_BUNDESLAND = ISNULL(ADR.ID_T_BUNDESLAND, T_GEMEINDE.ID_T_BUNDESLAND) " & _
                   " AND T_GEMEINDE.ID_T_LANDKREIS = ISNULL(ADR.ID_T_LANDKREIS, T_GEMEINDE.ID_T_LANDKREIS) "
        End If


        strTab &= " ORDER BY T_GEMEINDE.LDNR "

        C_Comm.uchSQL(uchGemeinde, strTab)
    End Sub


    ''' <summary>
    ''' Relation table slot 1 lists only entries whose type EINST_REL_POS assigns to module POLTER,
    ''' position 1, minus UNZULASSIG entries, with the ACL condition appended. The handlers for
    ''' slots 2 to 10 differ only in POS.
    ''' </summary>
    Private Sub uchRelTable1Polter_ValueDataSource() Handles uchRelTable1Polter.ValueDataSource
        C_Comm.uchSQL(uchRelTable1Polter, "SELECT T_RELTABLE.ID, T_RELTABLE.KURZ, T_RELTABLE.LANG ," & _
                                         " T_RELTABLE.BESCHREIBUNG , ISNULL(T_RELTABLE.STANDART,0) _STANDART" & _
                                         " FROM T_RELTABLE" & _
                                         " WHERE ISNULL(T_RELTABLE.UNZULASSIG,0)=0" & _
                                         " AND T_RELTABLE.ID_T_RELTABLE_TYP IN(SELECT ID_T_RELTABLE_TYP FROM EINST_REL_POS WHERE MODUL = 'POLTER' AND POS = 1) " & _
                                         C_Selection.ACL("T_RELTABLE", AclID) & _
                                         " ORDER BY T_RELTABLE.LDNR")
    End Sub
    Private Sub uchRelTable2Polter_ValueDataSource() Handles uchRelTable2Polter.ValueDataSource
        C_Comm.uchSQL(uchRelTable2Polter, "SELECT T_RELTABLE.ID, T_RELTABLE.KURZ, T_RELTABLE.LANG ," & _
                                         " T_RELTABLE.BESCHREIBUNG , ISNULL(T_RELTABLE.STANDART,0) _STANDART" & _
                                         " FROM T_RELTABLE" & _
                                         " WHERE ISNULL(T_RELTABLE.UNZULASSIG,0)=0" & _
                                         " AND T_RELTABLE.ID_T_RELTABLE_TYP IN(SELECT ID_T_RELTABLE_TYP FROM EINST_REL_POS WHERE MODUL = 'POLTER' AND POS = 2) " & _
                                         C_Selection.ACL("T_RELTABLE", AclID) & _
                                         " ORDER BY T_RELTABLE.LDNR")
    End Sub
    Private Sub uchRelTable3Polter_ValueDataSource() Handles uchRelTable3Polter.ValueDataSource
        C_Comm.uchSQL(uchRelTable3Polter, "SELECT T_RELTABLE.ID, T_RELTABLE.KURZ, T_RELTABLE.LANG ," & _
                                         " T_RELTABLE.BESCHREIBUNG, ISNULL(T_RELTABLE.STANDART,0) _STANDART" & _
                                         " FROM T_RELTABLE" & _
                                         " WHERE ISNULL(T_RELTABLE.UNZULASSIG,0)=0" & _
                                         " AND T_RELTABLE.ID_T_RELTABLE_TYP IN(SELECT ID_T_RELTABLE_TYP FROM EINST_REL_POS WHERE MODUL = 'POLTER' AND POS = 3) " & _
                                         C_Selection.ACL("T_RELTABLE", AclID) & _
                                         " ORDER BY T_RELTABLE.LDNR")
    End Sub
    Private Sub uchRelTable4Polter_ValueDataSource() Handles uchRelTable4Polter.ValueDataSource
        C_Comm.uchSQL(uchRelTable4Polter, "SELECT T_RELTABLE.ID, T_RELTABLE.KURZ, T_RELTABLE.LANG ," & _
                                         " T_RELTABLE.BESCHREIBUNG, ISNULL(T_RELTABLE.STANDART,0) _STANDART" & _
                                         " FROM T_RELTABLE" & _
                                         " WHERE ISNULL(T_RELTABLE.UNZULASSIG,0)=0" & _
                                         " AND T_RELTABLE.ID_T_RELTABLE_TYP IN(SELECT ID_T_RELTABLE_TYP FROM EINST_REL_POS WHERE MODUL = 'POLTER' AND POS = 4) " & _
                                         C_Selection.ACL("T_RELTABLE", AclID) & _
                                         " ORDER BY T_RELTABLE.LDNR")
    End Sub
    Private Sub uchRelTable5Polter_ValueDataSource() Handles uchRelTable5Polter.ValueDataSource
        C_Comm.uchSQL(uchRelTable5Polter, "SELECT T_RELTABLE.ID, T_RELTABLE.KURZ, T_RELTABLE.LANG ," & _
                                         " T_RELTABLE.BESCHREIBUNG, ISNULL(T_RELTABLE.STANDART,0) _STANDART" & _
                                         " FROM T_RELTABLE" & _
                                         " WHERE ISNULL(T_RELTABLE.UNZULASSIG,0)=0" & _
                                         " AND T_RELTABLE.ID_T_RELTABLE_TYP IN(SELECT ID_T_RELTABLE_TYP FROM EINST_REL_POS WHERE MODUL = 'POLTER' AND POS = 5) " & _
                                         C_Selection.ACL("T_RELTABLE", AclID) & _
                                         " ORDER BY T_RELTABLE.LDNR")
    End Sub
    Private Sub uchRelTable6Polter_ValueDataSource() Handles uchRelTable6Polter.ValueDataSource
        C_Comm.uchSQL(uchRelTable6Polter, "SELECT T_RELTABLE.ID, T_RELTABLE.KURZ, T_RELTABLE.LANG ," & _
                                         " T_RELTABLE.BESCHREIBUNG, ISNULL(T_RELTABLE.STANDART,0) _STANDART" & _
                                         " FROM T_RELTABLE" & _
                                         " WHERE ISNULL(T_RELTABLE.UNZULASSIG,0)=0" & _
                                         " AND T_RELTABLE.ID_T_RELTABLE_TYP IN(SELECT ID_T_RELTABLE_TYP FROM EINST_REL_POS WHERE MODUL = 'POLTER' AND POS = 6) " & _
                                         C_Selection.ACL("T_RELTABLE", AclID) & _
                                         " ORDER BY T_RELTABLE.LDNR")
    End Sub
    Private Sub uchRelTable7Polter_ValueDataSource() Handles uchRelTable7Polter.ValueDataSource
        C_Comm.uchSQL(uchRelTable7Polter, "SELECT T_RELTABLE.ID, T_RELTABLE.KURZ, T_RELTABLE.LANG ," & _
                                         " T_RELTABLE.BESCHREIBUNG, ISNULL(T_RELTABLE.STANDART,0) _STANDART" & _
                                         " FROM T_RELTABLE" & _
                                         " WHERE ISNULL(T_RELTABLE.UNZULASSIG,0)=0" & _
                                         " AND T_RELTABLE.ID_T_RELTABLE_TYP IN(SELECT ID_T_RELTABLE_TYP FROM EINST_REL_POS WHERE MODUL = 'POLTER' AND POS = 7) " & _
                                         C_Selection.ACL("T_RELTABLE", AclID) & _
                                         " ORDER BY T_RELTABLE.LDNR")
    End Sub
    Private Sub uchRelTable8Polter_ValueDataSource() Handles uchRelTable8Polter.ValueDataSource
        C_Comm.uchSQL(uchRelTable8Polter, "SELECT T_RELTABLE.ID, T_RELTABLE.KURZ, T_RELTABLE.LANG ," & _
                                         " T_RELTABLE.BESCHREIBUNG, ISNULL(T_RELTABLE.STANDART,0) _STANDART" & _
                                         " FROM T_RELTABLE" & _
                                         " WHERE ISNULL(T_RELTABLE.UNZULASSIG,0)=0" & _
                                         " AND T_RELTABLE.ID_T_RELTABLE_TYP IN(SELECT ID_T_RELTABLE_TYP FROM EINST_REL_POS WHERE MODUL = 'POLTER' AND POS = 8) " & _
                                         C_Selection.ACL("T_RELTABLE", AclID) & _
                                         " ORDER BY T_RELTABLE.LDNR")
    End Sub
    Private Sub uchRelTable9Polter_ValueDataSource() Handles uchRelTable9Polter.ValueDataSource
        C_Comm.uchSQL(uchRelTable9Polter, "SELECT T_RELTABLE.ID, T_RELTABLE.KURZ, T_RELTABLE.LANG ," & _
                                         " T_RELTABLE.BESCHREIBUNG, ISNULL(T_RELTABLE.STANDART,0) _STANDART" & _
                                         " FROM T_RELTABLE" & _
                                         " WHERE ISNULL(T_RELTABLE.UNZULASSIG,0)=0" & _
                                         " AND T_RELTABLE.ID_T_RELTABLE_TYP IN(SELECT ID_T_RELTABLE_TYP FROM EINST_REL_POS WHERE MODUL = 'POLTER' AND POS = 9) " & _
                                         C_Selection.ACL("T_RELTABLE", AclID) & _
                                         " ORDER BY T_RELTABLE.LDNR")
    End Sub
    ''' <summary>
    ''' Slot 10 uses POS = 10. The column order matches the other nine slots.
    ''' </summary>
    Private Sub uchRelTable10Polter_ValueDataSource() Handles uchRelTable10Polter.ValueDataSource
        C_Comm.uchSQL(uchRelTable10Polter, "SELECT T_RELTABLE.ID, T_RELTABLE.KURZ, T_RELTABLE.LANG ," & _
                                         " T_RELTABLE.BESCHREIBUNG, ISNULL(T_RELTABLE.STANDART,0) _STANDART" & _
                                         " FROM T_RELTABLE" & _
                                         " WHERE ISNULL(T_RELTABLE.UNZULASSIG,0)=0" & _
                                         " AND T_RELTABLE.ID_T_RELTABLE_TYP IN(SELECT ID_T_RELTABLE_TYP FROM EINST_REL_POS WHERE MODUL = 'POLTER' AND POS = 10) " & _
                                         C_Selection.ACL("T_RELTABLE", AclID) & _
                                         " ORDER BY T_RELTABLE.LDNR")
    End Sub

#End Region

#Region "customcode"

    ''' <summary>
    ''' Runs the custom procedure for table POLTER and the given button. A False result makes
    ''' ActionEdit and ActionSave stop. The message text is discarded.
    ''' </summary>
    Private Function runCustProc(ByVal pButton As String, ByVal pIdItem As Integer) As Boolean
        Dim strResultmessage As String = ""
        Return c_hab.runCustProc(IdHabKopf, "POLTER", pButton, pIdItem, False, strResultmessage)
    End Function


    ''' <summary>
    ''' The header-level edit permission, shared by all tabs of the same header.
    ''' </summary>
    Private Function AllowEdit() As Boolean
        Return c_hab.AllowEdit(IdHabKopf)
    End Function

    ''' <summary>
    ''' Runs the F_HAB add-on for the given action with table POLTER and the header id. No return
    ''' type is declared, so it returns Object, which the callers here ignore.
    ''' </summary>
    Private Function ExecuteCustomAddon(pAction As String)
        Dim fap As FormActionParameter = FormActionParameter.FillParamters("POLTER", IdHabKopf, Nothing)

        Return New C_FormAction(Me).ExecuteCustomAddOn("F_HAB", pAction, fap)
    End Function

#End Region

#Region "Custom Code F_HAB"
    ''' <summary>
    ''' Lets the custom code of the host set the record number directly.
    ''' </summary>
    Public Sub OnActionAdd(polterNr As String)
        Me.uctNummerPol.Value = polterNr

    End Sub

    ''' <summary>
    ''' These three methods forward document actions to the embedded document control and return its
    ''' result.
    ''' </summary>
    Public Function OnActionPolterDocNew() As Boolean
        Return ucDocPolter.OnActionDocNew()

    End Function

    Public Function OnActionPolterDocDelete() As Boolean
        Return ucDocPolter.OnActionDocDelete()

    End Function

    Public Function OnActionPolterDocOpen() As Boolean
        Return ucDocPolter.OnActionDocOpen()

    End Function

#End Region

End Class
