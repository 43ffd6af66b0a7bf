' Edits one POLTER record that belongs to the HAB_KOPF header in IdHabKopf. Its columns are spread
' over a main tab (gcPolter) and a free-field tab (gcPolterFree), and its attached files from
' POLTER_DOKUMENTE are listed with a picture preview. RefreshData picks the row whose ID equals
' IdItem from the header's POLTER rows in DataSource and copies its columns into the editors,
' while OnActionSave validates both tabs, inserts the row when IdItem is 0, writes POLTER and
' POLTER_FREE, then creates, updates or removes the linked GEO_POSITION row. The host drives the
' form through the OnAction methods and switches between viewing and editing with EnableButtons,
' and OnKopfChanged loads the header's ACL id that the RelTable and contact lookups filter with.
' Coordinate edits from the conversion dialog and clicks on the tab control are reported back
' through the two events.
Imports DevExpress.XtraEditors.Events
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports WfpLocCore
Imports CalneRio
Imports LanreTo
Imports WfpNGgen
Imports DorlaVex
Imports LanviVo
Imports CalbeTra
Imports JalviVia
Imports GalleZa
Imports WfpSVGImageGallery

''' <summary>
''' One instance shows one record at a time; which record is decided by IdHabKopf and IdItem, and
''' nothing is reloaded when they change until RefreshData is called.
''' </summary>
Public Class ucControlsPolter
    ''' <summary>
    ''' Header id used to filter the lazy DataSource load, the duplicate-number check, new-number
    ''' generation, the insert procedure and the municipality lookup.
    ''' </summary>
    Dim _IdHabKopf As Integer
    ''' <summary>
    ''' Id of the POLTER row on screen; 0 stands for a record not yet saved, and OnActionSave
    ''' replaces it with the id returned by the insert procedure.
    ''' </summary>
    Dim _IdItem As Integer
    ''' <summary>
    ''' Passed to the coordinate dialog and, when True, keeps the add, open and delete entries out
    ''' of the preview's context menu.
    ''' </summary>
    Dim _IsReadOnly As Boolean
    ''' <summary>
    ''' Localized strings keyed by the numbers requested in Init; the keys "1111", "11", "1030" and
    ''' "227" are read later for the document column caption and the three context menu entries.
    ''' </summary>
    Dim ColString As Collection
    ''' <summary>
    ''' Holds the inverse of the last EnableButtons argument, so it is True while the groups are
    ''' enabled; document menu entries are offered only while it is False.
    ''' </summary>
    Dim isEditMode As Boolean

    ''' <summary>
    ''' Raised after the coordinate dialog is confirmed, with IdItem, decimal latitude and longitude
    ''' and SRID 4326; nothing is saved at that point.
    ''' </summary>
    Public Event OnCoordinatesChanged As DataCoordinates
    ''' <summary>
    ''' Raised from the tab control's Click handler with the action name "TAB_CHANGED".
    ''' </summary>
    Public Event OnCustomAction As DataAction

    ''' <summary>
    ''' The three id and flag properties are hidden from designer serialization so the designer
    ''' never writes values for them; the host sets them at run time.
    ''' </summary>
    <ComponentModel.DesignerSerializationVisibility(ComponentModel.DesignerSerializationVisibility.Hidden)>
    Public Property IdHabKopf() As Integer
        Get
            Return _IdHabKopf
        End Get
        Set(ByVal value As Integer)
            _IdHabKopf = value
        End Set
    End Property

    <ComponentModel.DesignerSerializationVisibility(ComponentModel.DesignerSerializationVisibility.Hidden)>
    Public Property IdItem() As Integer
        Get
            Return _IdItem
        End Get
        Set(ByVal value As Integer)
            _IdItem = value
        End Set
    End Property

    <ComponentModel.DesignerSerializationVisibility(ComponentModel.DesignerSerializationVisibility.Hidden)>
    Public Property IsReadOnly() As Boolean
        Get
            Return _IsReadOnly
        End Get
        Set(ByVal value As Boolean)
            _IsReadOnly = value
        End Set
    End Property

    ''' <summary>
    ''' Cache of the header's POLTER rows that getRowData searches; it stays in place until the
    ''' property is set again.
    ''' </summary>
    Dim _dtSource As DataTable
    <ComponentModel.DesignerSerializationVisibility(ComponentModel.DesignerSerializationVisibility.Hidden)>
    Public Property DataSource() As DataTable
        Get
            ' Loaded once with the IdHabKopf value current at the first read; later changes to
            ' IdHabKopf do not reload it unless DataSource is set to Nothing or to a new table.
            If _dtSource Is Nothing Then _dtSource = C_HAB.GetPolterDatasource(IdHabKopf)
            Return _dtSource
        End Get
        Set(ByVal value As DataTable)
            _dtSource = value
        End Set
    End Property

    ''' <summary>
    ''' Init runs right after InitializeComponent, before the host can assign any property, so this
    ''' first load runs with IdHabKopf and IdItem both 0.
    ''' </summary>
    Sub New()

        InitializeComponent()
        Init()

    End Sub

    Sub Init()

        ' Requests only the strings this control looks up later by key.
        ColString = C_Loc.LoadColString(1, "1111,11,1030,227", "")
        C_Loc.LoadFormStrings(Me, "ucControlsPolter", True)

        Dim F_Action As New C_FormAction(Me)
        F_Action.InitCustomActionMenu()

        ' Runs over the control tree with the key "HAB_LOS_POLTER" before lookups and values are
        ' filled.
        C_Controls.RefreshEingabePlicht(Me.Controls, "HAB_LOS_POLTER")
        ValueData()
        ' Starts in view mode: EnableButtons(True) disables both groups before RefreshData fills
        ' them.
        EnableButtons(True)

        RefreshData()


    End Sub

    ''' <summary>
    ''' ACL id of the current header, filled only by OnKopfChanged and left at 0 until then; every
    ''' RelTable lookup and the contact lookup pass it to C_Selection.
    ''' </summary>
    Dim Id_ACL As Integer
    Public Sub OnKopfChanged()

        Dim dt As DataTable

        dt = C_Data.Table("SELECT ID_ACL FROM HAB_KOPF WHERE ID=" & IdHabKopf)
        ' Prefixing "0" turns an empty or DBNull value into 0 and leaves a number intact, e.g.
        ' "12" becomes "012" and converts to 12; when the header row is missing the previous
        ' Id_ACL is kept.
        If dt.Rows.Count > 0 Then Id_ACL = CInt("0" & dt.Rows(0)("ID_ACL").ToString)
        dt = Nothing

    End Sub

    ''' <summary>
    ''' pValue True means view mode: both groups are disabled and isEditMode becomes False; False
    ''' enables them for editing.
    ''' </summary>
    Sub EnableButtons(pValue As Boolean)

        isEditMode = Not pValue

        JalviVia.C_Layout.EnabledGroupBoxDX(Not pValue, gcPolter)
        JalviVia.C_Layout.EnabledGroupBoxDX(Not pValue, gcPolterFree)

    End Sub

    Sub ValueData()

        ' Both lists exclude rows whose UNZULASSIG is set, with NULL counted as allowed, and are
        ' ordered by LDNR; the _STANDART alias is handed to uchSQL together with the id and texts.
        C_Comm.uchSQL(uchAbfuhrstatus, "SELECT T_ABFUHRSTATUS.ID, T_ABFUHRSTATUS.KURZ, T_ABFUHRSTATUS.LANG, ISNULL(T_ABFUHRSTATUS.STANDART,0) _STANDART " &
                               " FROM T_ABFUHRSTATUS WHERE ISNULL(T_ABFUHRSTATUS.UNZULASSIG,0)=0 ORDER BY T_ABFUHRSTATUS.LDNR")
        C_Comm.uchSQL(uchWegeZustand, "SELECT T_WEGEZUSTAND.ID, T_WEGEZUSTAND.KURZ, T_WEGEZUSTAND.LANG, ISNULL(T_WEGEZUSTAND.STANDART,0) _STANDART " &
                              " FROM T_WEGEZUSTAND WHERE ISNULL(T_WEGEZUSTAND.UNZULASSIG,0)=0 ORDER BY T_WEGEZUSTAND.LDNR")

    End Sub

    ''' <summary>
    ''' Resets the editors for a new record but leaves IdItem untouched; OnActionSave inserts only
    ''' when IdItem is 0, so the caller has to set it. Always returns True.
    ''' </summary>
    Function OnActionNew(Optional newPolterNrummer As String = "") As Boolean

        ' Switching to the main tab here means the focus branch at the end takes its first case.
        xtcPolterdaten.SelectedTabPage = xtpPolter

        ' Clears every editor in both groups before defaults are applied, so values of the
        ' previous record do not leak into the new one.
        JalviVia.C_Layout.ClearGroupBoxControlsValue(gcPolter)
        JalviVia.C_Layout.ClearGroupBoxControlsValue(gcPolterFree)

        ' A number passed in by the caller wins; otherwise C_HAB.GetNewNumber proposes the next
        ' one for "POLTER" within this header.
        If newPolterNrummer <> "" Then
            uctNummerPol.Value = newPolterNrummer
        Else
            uctNummerPol.Value = C_HAB.GetNewNumber("POLTER", IdHabKopf)
        End If

        Dim dt As DataTable

        dt = C_Data.Table("SELECT DATUM_HAB FROM HAB_KOPF WHERE ID =" & IdHabKopf)
        If dt.Rows.Count > 0 Then

            ' The pile date defaults to the header's DATUM_HAB; when the header row is missing the
            ' date stays cleared.
            ucdPolter.Value = dt.Rows(0)("DATUM_HAB")

        End If
        dt = Nothing
        ucrLagerPlatz.Value = ""

        ' Passing three empty strings clears all six coordinate boxes without any conversion.
        Me.FillCoordinate("", "", "")

        ' Each of the ten free lookup slots receives its own default through ValueFillDefault.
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

        ' A lookup whose ValueLock is True keeps its current entry instead of being reset to its
        ' default.
        If uchWegeZustand.ValueLock = False Then uchWegeZustand.ValueFillDefault()
        If uchAbfuhrstatus.ValueLock = False Then uchAbfuhrstatus.ValueFillDefault()

        If xtcPolterdaten.SelectedTabPage.Name = xtpPolter.Name Then
            uctNummerPol.Focus()
        ElseIf xtcPolterdaten.SelectedTabPage.Name = xtpPolterFree.Name Then

            uchRelTable1Polter.Focus()

        Else
            xtcPolterdaten.SelectedTabPage = xtpPolter
            uctNummerPol.Focus()

        End If

        Return True

    End Function

    ''' <summary>
    ''' Only moves focus to the first editor of the visible tab; enabling the groups is left to
    ''' EnableButtons(False) from the caller. Always returns True.
    ''' </summary>
    Function OnActionEdit() As Boolean

        If xtcPolterdaten.SelectedTabPage.Name = xtpPolter.Name Then
            uctNummerPol.Focus()
        ElseIf xtcPolterdaten.SelectedTabPage.Name = xtpPolterFree.Name Then

            uchRelTable1Polter.Focus()

        Else
            xtcPolterdaten.SelectedTabPage = xtpPolter
            uctNummerPol.Focus()

        End If

        Return True

    End Function

    ''' <summary>
    ''' Returns the saved POLTER id, or 0 when a check fails and nothing was written. The order
    ''' matters: required checks, duplicate number, coordinates, insert of a new row, the server
    ''' check, the two table writes and finally the geo row.
    ''' </summary>
    Function OnActionSave() As Integer

        ' Both groups are checked whatever tab is open; the other tab is selected during its
        ' check, so on failure that tab stays in front, and on success the original tab is
        ' selected again.
        Select Case xtcPolterdaten.SelectedTabPage.Name

            Case xtpPolter.Name

                If LanviVo.C_Layout.RequiredCheckDX("", gcPolter) = False Then Return 0
                xtcPolterdaten.SelectedTabPage = xtpPolterFree
                If LanviVo.C_Layout.RequiredCheckDX("", gcPolterFree) = False Then Return 0
                xtcPolterdaten.SelectedTabPage = xtpPolter

            Case xtpPolterFree.Name

                If LanviVo.C_Layout.RequiredCheckDX("", gcPolterFree) = False Then Return 0
                xtcPolterdaten.SelectedTabPage = xtpPolter
                If LanviVo.C_Layout.RequiredCheckDX("", gcPolter) = False Then Return 0
                xtcPolterdaten.SelectedTabPage = xtpPolterFree

        End Select

        ' With ValueLock set on the number field an empty number blocks the save and shows
        ' FE-GL-49 with the field caption.
        If uctNummerPol.ValueLock = True Then

            If uctNummerPol.Value = "" Then
                C_MssgBox.Meldung("FE-GL-49{" & uctNummerPol.ValueCaption & "}", ucMssgBoxTyp.Critical, "", "")
                uctNummerPol.Focus()

                Return 0

            End If
        End If

        ' The "0" prefix keeps the statement valid when an id is 0, e.g. header 15 gives "= 015";
        ' ID <> IdItem skips the record itself, so resaving an unchanged number passes, and a new
        ' record (IdItem 0) is compared against all rows of the header.
        Dim sql As String = " SELECT COUNT(ID) AS CNT " &
                            " FROM POLTER " &
                            " WHERE ID_HAB_KOPF = 0" & IdHabKopf &
                            " AND NUMMER = '" & Replace(uctNummerPol.Value, "'", "''") & "'" &
                            " AND ID <> 0" & IdItem

        ' Any other row of the same header with this number blocks the save with FE-GL-02.
        If C_Data.Table(sql).Rows(0)("CNT") > 0 Then
            C_MssgBox.Meldung("FE-GL-02", ucMssgBoxTyp.Critical, "", "")
            uctNummerPol.Focus()

            Return 0

        End If

        ' Coordinates are checked only when both boxes are filled; with one box empty the record
        ' is saved without a position and an existing one is removed further down.
        If uctGeoPositionLat.Value <> "" And uctGeoPositionLong.Value <> "" Then
            Dim sv As New C_CoordWGS84(uctGeoPositionLat.Value, uctGeoPositionLong.Value)
            If Not sv.IsValidWGS84 Then
                C_MssgBox.Meldung("FE-GM-08", ucMssgBoxTyp.Critical, "", "")
                uctGeoPositionLat.Focus()

                Return 0

            End If
        End If

        ' Captured before the insert changes IdItem; it later decides whether an existing
        ' GEO_POSITION id has to be looked up.
        Dim isNewRow As Boolean = IdItem = 0
        If isNewRow Then

            ' The insert procedure returns the new id in the first cell of its first row; from
            ' here on IdItem refers to the new row.
            IdItem = C_Data.Table("wfp_HAB_POLTER_INS", {
            C_Data.ParBindNVarCh("NUMMER", 20, uctNummerPol.Value),
            C_Data.ParBindInt32("ID_USERS", C_SharedData.ID_User),
            C_Data.ParBindInt32("ID_USERS_ANDERUNG", C_SharedData.ID_User),
            C_Data.ParBindInt32("ID_HAB_KOPF", IdHabKopf)}).Rows(0)(0)

        End If

        ' Runs after a possible insert so the procedure always gets a real POLTER id; a non-blank
        ' text in its first cell is shown as information and does not stop the save.
        Dim dtSF As DataTable = C_Data.Table("cust_wfp_HAB_PRUF", {
        C_Data.ParBindInt32("pID_HAB_KOPF", IdHabKopf),
        C_Data.ParBindInt32("pID_USERS", C_SharedData.ID_User),
        C_Data.ParBindInt32("pID_ACL", C_SharedData.ID_ACL),
        C_Data.ParBindNVarCh("pHabTable", 12, "POLTER"),
        C_Data.ParBindInt32("pID_HabTable", IdItem)})

        If dtSF.Rows(0)(0).ToString.Trim <> "" Then
            C_MssgBox.ucMssgBox(dtSF.Rows(0)(0).ToString, ucMssgBoxTyp.Information, "", "")
        End If

        ' Writes each listed column of the POLTER row with ID = IdItem from the mapped editor; the
        ' change date is passed as the text "GETDATE()" and the user id as a plain value.
        LanviVo.C_Layout.ExecuteFormatSQL("POLTER", "ID", IdItem,
        {{"NUMMER", uctNummerPol},
        {"DATUM_POLTER", ucdPolter},
        {"LAGERPLATZ", ucrLagerPlatz},
        {"ID_T_ABFUHRSTATUS", uchAbfuhrstatus},
        {"ID_T_WEGEZUSTAND", uchWegeZustand},
        {"ID_T_GEMEINDE", uchGemeinde},
        {"IST_HOLZSCHUTZ", uccHolzschutz},
        {"BEMERKUNG", ucRTFBemerkungPol},
        {"BEMERKUNG_EXTERN", ucRTFBemPolExtern},
        {"ID_ADR_ANSPP_WB", uchAdrAnsprechWB},
        {"DATUM_ANDERUNG", "GETDATE()"},
        {"ID_USERS_ANDERUNG", C_SharedData.ID_User}})

        ' The free fields live in POLTER_FREE, keyed by ID_POLTER, and are written from the second
        ' tab's editors the same way.
        LanviVo.C_Layout.ExecuteFormatSQL("POLTER_FREE", "ID_POLTER", IdItem,
        {{"FREIDATUM1", ucdFreiDatum1Polter},
        {"FREIDATUM2", ucdFreiDatum2Polter},
        {"FREIDATUM3", ucdFreiDatum3Polter},
        {"FREIDATUM4", ucdFreiDatum4Polter},
        {"FREIDATUM5", ucdFreiDatum5Polter},
        {"FREITEXT1", uctFreiText1Polter},
        {"FREITEXT2", uctFreiText2Polter},
        {"FREITEXT3", uctFreiText3Polter},
        {"FREITEXT4", uctFreiText4Polter},
        {"FREITEXT5", uctFreiText5Polter},
        {"FREINUM1", ucnFreiNum1Polter},
        {"FREINUM2", ucnFreiNum2Polter},
        {"FREINUM3", ucnFreiNum3Polter},
        {"FREINUM4", ucnFreiNum4Polter},
        {"FREINUM5", ucnFreiNum5Polter},
        {"FREICHECK1", uccFreiCheck1Polter},
        {"FREICHECK2", uccFreiCheck2Polter},
        {"FREICHECK3", uccFreiCheck3Polter},
        {"FREICHECK4", uccFreiCheck4Polter},
        {"FREICHECK5", uccFreiCheck5Polter},
        {"ID_T_RELTABLE1", uchRelTable1Polter},
        {"ID_T_RELTABLE2", uchRelTable2Polter},
        {"ID_T_RELTABLE3", uchRelTable3Polter},
        {"ID_T_RELTABLE4", uchRelTable4Polter},
        {"ID_T_RELTABLE5", uchRelTable5Polter},
        {"ID_T_RELTABLE6", uchRelTable6Polter},
        {"ID_T_RELTABLE7", uchRelTable7Polter},
        {"ID_T_RELTABLE8", uchRelTable8Polter},
        {"ID_T_RELTABLE9", uchRelTable9Polter},
        {"ID_T_RELTABLE10", uchRelTable10Polter}})

        ' For an existing record the linked GEO_POSITION id is read from the cached DataSource row
        ' as loaded, not from a fresh query; for a new record it stays empty.
        Dim oldGeoPositionId As String = ""
        If Not isNewRow Then
            oldGeoPositionId = getRowData()("ID_GEO_POSITION").ToString
        End If

        If uctGeoPositionLat.Value <> "" And uctGeoPositionLong.Value <> "" Then

            Dim sqlGeo As String
            Dim sv As New C_CoordWGS84(uctGeoPositionLat.Value, uctGeoPositionLong.Value)

            ' The entered WGS84 point is converted with the STANDART_SRID setting, and the
            ' Wgs84_Latit and Wgs84_Longit of the result go into the geometry statement.
            Dim apSettings As New C_GeoData(C_AppSettings.GetAppSettings(Of Int32)("STANDART_SRID"))
            Dim convPoint As GeoPoint = apSettings.ConvertToStandardSrid(New GeoPoint(sv.Latitude, sv.Longitude))

            ' An existing linked position is updated in place, so the POLTER row keeps its
            ' ID_GEO_POSITION.
            If oldGeoPositionId <> "" Then
                sqlGeo = "UPDATE GEO_POSITION SET " &
                        " ID_USERS_ANDERUNG = " & C_SharedData.ID_User & " , " &
                        " DATUM_ANDERUNG = GETDATE() ,  " &
                        " GEO = " & apSettings.GetSQL_Geometry_Point(New GeoPoint(convPoint.Wgs84_Latit, convPoint.Wgs84_Longit)) &
                        " WHERE ID =" & oldGeoPositionId

            Else

                ' Insert and link run as one batch. SCOPE_IDENTITY returns the identity
                ' generated for GEO_POSITION by this insert.
                sqlGeo = "INSERT INTO GEO_POSITION (ID_USERS_ANDERUNG,ID_USERS,DATUM,DATUM_ANDERUNG ,GEO) " &
                        " VALUES(" & C_SharedData.ID_User & "," & C_SharedData.ID_User & ",GETDATE() , GETDATE() , " & apSettings.GetSQL_Geometry_Point(New GeoPoint(convPoint.Wgs84_Latit, convPoint.Wgs84_Longit)) & ")" &
                        " UPDATE POLTER SET ID_GEO_POSITION = (SELECT SCOPE_IDENTITY()) WHERE ID = " & IdItem

            End If

            ' Runs the update, or the insert and link batch, as one statement string.
            C_Data.ExecuteSQL(sqlGeo)

        Else

            ' With no complete coordinates and a linked position, the reference in POLTER is
            ' cleared first and the GEO_POSITION row is deleted in the same batch.
            If oldGeoPositionId <> "" Then
                Dim sqlGeo As String = " UPDATE POLTER SET ID_GEO_POSITION = NULL WHERE ID = " & IdItem &
                                       " DELETE FROM GEO_POSITION WHERE ID = " & oldGeoPositionId

                ' Empties the formatted display boxes to match the removed position.
                uctGeoLat.Value = ""
                uctGeoLong.Value = ""

                C_Data.ExecuteSQL(sqlGeo)
            End If
        End If

        ' On success this is the positive id of the saved row, which the host can keep for later
        ' calls.
        Return IdItem

    End Function

    ''' <summary>
    ''' Attaches one or more chosen files to the current record and returns True when at least one
    ''' of them was stored. A file counts as stored when SavePolter returns True.
    ''' </summary>
    Function OnActionPolterDocNew() As Boolean

        ' Only negative ids are rejected here, so an id of 0 passes this check.
        If IdItem < 0 Then
            Return False
        End If

        Dim isChangeBuffer As Boolean = False
        Dim fd As New OpenFileDialog With {.Multiselect = True}

        If fd.ShowDialog() = DialogResult.OK Then

            For i As Integer = 0 To fd.FileNames.Length - 1

                Dim FileNameZuLang As Boolean = Not New C_Dok_File_Polter().SavePolter(IdItem, fd.FileNames(i), False)

                If FileNameZuLang = False Then isChangeBuffer = True

            Next
        End If

        ' The grid is reloaded and the groups set to view mode only when something was stored; a
        ' cancelled dialog or only failed files change nothing.
        If isChangeBuffer Then
            RefreshPolterDoc(IdItem)
            EnableButtons(True)
        End If

        Return isChangeBuffer


    End Function

    ''' <summary>
    ''' Deletes the focused document after the SI-GL-02 yes/no question; returns True only when
    ''' C_Dok_File_Polter reports the deletion.
    ''' </summary>
    Function OnActionPolterDocDelete() As Boolean

        ' A negative id and a missing focused row both show FE-GL-01.
        If IdItem < 0 Then
            C_MssgBox.Meldung("FE-GL-01", ucMssgBoxTyp.Critical, "", "")
            Return False
        End If

        If gvPolterDoc.FocusedRowHandle < 0 Then
            C_MssgBox.Meldung("FE-GL-01", ucMssgBoxTyp.Critical, "", "")
            Return False
        End If
        If C_MssgBox.Meldung("SI-GL-02", ucMssgBoxTyp.YesNo, "", "") <> MsgBoxResult.Yes Then
            Return False
        End If

        ' The document id comes from the grid's hidden ID column.
        Dim idDokument As Integer = gvPolterDoc.GetDataRow(gvPolterDoc.FocusedRowHandle)("ID")

        If New C_Dok_File_Polter().DeleteDocument(idDokument) Then
            ' The focused row is removed from the grid's table before the full reload, and
            ' DoEvents lets the grid process that change first.
            gvPolterDoc.GetFocusedDataRow.Delete()
            System.Windows.Forms.Application.DoEvents()

            RefreshPolterDoc(IdItem)
            EnableButtons(True)
            Return True
        Else
            Return False
        End If

    End Function

    ''' <summary>
    ''' Writes the focused document's bytes into the Windows temp folder under its stored DOKUMENT
    ''' name and hands the file to C_PrintXtra.OpenFile.
    ''' </summary>
    Function OnActionPolterDocOpen() As Boolean

        If gvPolterDoc.FocusedRowHandle < 0 Then
            C_MssgBox.Meldung("FE-GL-01", ucMssgBoxTyp.Critical, "", "")
            Return False
        End If

        Dim idDokument As Integer = gvPolterDoc.GetDataRow(gvPolterDoc.FocusedRowHandle)("ID")

        Dim tmpPath As String = C_SharedData.WindowsTempPath
        ' An empty or missing temp path is reported with FE-GL-47 and the path.
        If tmpPath = "" Or System.IO.Directory.Exists(tmpPath) = False Then
            C_MssgBox.Meldung("FE-GL-47{" & tmpPath & "}", ucMssgBoxTyp.Critical, "", "")
            Return False
        End If

        ' A trailing backslash is stripped so exactly one separator sits before the file name,
        ' e.g. "C:\Temp\" becomes "C:\Temp" and then "C:\Temp\" plus the name.
        If Microsoft.VisualBasic.Right(tmpPath, 1) = "\" Then tmpPath = tmpPath.Substring(0, tmpPath.Length - 1)

        Dim fileContent As Byte() = New C_Dok_File_Polter().GetDocumentByte(idDokument)

        ' When no bytes come back the method returns False without a message.
        If fileContent Is Nothing Then Return False

        Dim fileName As String = tmpPath & "\" & gvPolterDoc.GetFocusedRowCellValue("DOKUMENT").ToString
        Try

            ' An existing file with the same name is deleted first, so a document opened before is
            ' replaced with the current content.
            If System.IO.File.Exists(fileName) Then System.IO.File.Delete(fileName)

            Using fs As System.IO.FileStream = New System.IO.FileStream(fileName, IO.FileMode.Create, IO.FileAccess.Write)
                fs.Write(fileContent, 0, fileContent.Length)
            End Using

            C_PrintXtra.OpenFile(fileName)

            Return True

        Catch ex As Exception

            ' Any failure while writing or opening shows FE-GL-66 with the file name and the full
            ' exception text and returns False.
            C_MssgBox.Meldung("FE-GL-66{" & fileName & "}{" & vbCrLf & ex.ToString & "}", ucMssgBoxTyp.Critical, "", "")
            Return False

        End Try

    End Function


    ''' <summary>
    ''' Returns the DataSource row whose ID equals IdItem, or a new row that is not added to the
    ''' table when none matches, so callers always get a row. A new row has DBNull in every column,
    ''' which RefreshData turns into empty editors and IdItem 0.
    ''' </summary>
    Private Function getRowData() As DataRow


        Dim dr As DataRow = DataSource.AsEnumerable.Where(
        Function(w) w.Field(Of Integer)("ID") = IdItem).FirstOrDefault

        If dr Is Nothing Then dr = DataSource.NewRow

        Return dr
    End Function

    ''' <summary>
    ''' Copies the current row into every editor and the document grid and returns the resulting
    ''' IdItem; with no matching row the form is cleared and 0 is returned.
    ''' </summary>
    Function RefreshData() As Integer

        Dim dr As DataRow = getRowData()

        ' "0" prefix plus implicit conversion: DBNull gives "0" and 0, and ID 7 gives "07" and 7.
        IdItem = "0" & dr("ID").ToString
        uctNummerPol.Value = dr("NUMMER").ToString
        ' The raw LATITUDE, LONGITUDE and SRID strings are handed on, and FillCoordinate converts
        ' them for display.
        FillCoordinate(dr("LATITUDE").ToString, dr("LONGITUDE").ToString, dr("SRID").ToString)

        ucdPolter.Value = dr("DATUM_POLTER")
        ucrLagerPlatz.Value = dr("LAGERPLATZ").ToString

        ' Each lookup gets its id, short text and long text from the row, so no lookup query has
        ' to run just to show the record.
        uchAbfuhrstatus.ValueID = dr("ID_T_ABFUHRSTATUS").ToString
        uchAbfuhrstatus.Value = dr("T_ABFUHRSTATUS_KURZ").ToString
        uchAbfuhrstatus.ValueLong = dr("T_ABFUHRSTATUS_LANG").ToString
        uchWegeZustand.ValueID = dr("ID_T_WEGEZUSTAND").ToString
        uchWegeZustand.Value = dr("T_WEGEZUSTAND_KURZ").ToString
        uchWegeZustand.ValueLong = dr("T_WEGEZUSTAND_LANG").ToString
        uchGemeinde.ValueID = dr("ID_T_GEMEINDE").ToString
        uchGemeinde.Value = dr("T_GEMEINDE_NR").ToString
        uchGemeinde.ValueLong = dr("T_GEMEINDE_LANG").ToString
        uchAdrAnsprechWB.ValueID = dr("ID_ADR_ANSPP_WB").ToString
        uchAdrAnsprechWB.Value = dr("ADR_ANSPP_WB_NR").ToString
        uchAdrAnsprechWB.ValueLong = dr("ADR_ANSPP_WB_KURZ").ToString

        ucdFreiDatum1Polter.Value = dr("FREIDATUM1")
        ucdFreiDatum2Polter.Value = dr("FREIDATUM2")
        ucdFreiDatum3Polter.Value = dr("FREIDATUM3")
        ucdFreiDatum4Polter.Value = dr("FREIDATUM4")
        ucdFreiDatum5Polter.Value = dr("FREIDATUM5")

        uctFreiText1Polter.Value = dr("FREITEXT1").ToString
        uctFreiText2Polter.Value = dr("FREITEXT2").ToString
        uctFreiText3Polter.Value = dr("FREITEXT3").ToString
        uctFreiText4Polter.Value = dr("FREITEXT4").ToString
        uctFreiText5Polter.Value = dr("FREITEXT5").ToString

        ucnFreiNum1Polter.Value = dr("FREINUM1").ToString
        ucnFreiNum2Polter.Value = dr("FREINUM2").ToString
        ucnFreiNum3Polter.Value = dr("FREINUM3").ToString
        ucnFreiNum4Polter.Value = dr("FREINUM4").ToString
        ucnFreiNum5Polter.Value = dr("FREINUM5").ToString

        uchRelTable1Polter.ValueID = dr("T_RELTABLE1_ID").ToString
        uchRelTable1Polter.Value = dr("T_RELTABLE1_KURZ").ToString
        uchRelTable1Polter.ValueLong = dr("T_RELTABLE1_LANG").ToString

        uchRelTable2Polter.ValueID = dr("T_RELTABLE2_ID").ToString
        uchRelTable2Polter.Value = dr("T_RELTABLE2_KURZ").ToString
        uchRelTable2Polter.ValueLong = dr("T_RELTABLE2_LANG").ToString

        uchRelTable3Polter.ValueID = dr("T_RELTABLE3_ID").ToString
        uchRelTable3Polter.Value = dr("T_RELTABLE3_KURZ").ToString
        uchRelTable3Polter.ValueLong = dr("T_RELTABLE3_LANG").ToString

        uchRelTable4Polter.ValueID = dr("T_RELTABLE4_ID").ToString
        uchRelTable4Polter.Value = dr("T_RELTABLE4_KURZ").ToString
        uchRelTable4Polter.ValueLong = dr("T_RELTABLE4_LANG").ToString

        uchRelTable5Polter.ValueID = dr("T_RELTABLE5_ID").ToString
        uchRelTable5Polter.Value = dr("T_RELTABLE5_KURZ").ToString
        uchRelTable5Polter.ValueLong = dr("T_RELTABLE5_LANG").ToString

        uchRelTable6Polter.ValueID = dr("T_RELTABLE6_ID").ToString
        uchRelTable6Polter.Value = dr("T_RELTABLE6_KURZ").ToString
        uchRelTable6Polter.ValueLong = dr("T_RELTABLE6_LANG").ToString

        uchRelTable7Polter.ValueID = dr("T_RELTABLE7_ID").ToString
        uchRelTable7Polter.Value = dr("T_RELTABLE7_KURZ").ToString
        uchRelTable7Polter.ValueLong = dr("T_RELTABLE7_LANG").ToString

        uchRelTable8Polter.ValueID = dr("T_RELTABLE8_ID").ToString
        uchRelTable8Polter.Value = dr("T_RELTABLE8_KURZ").ToString
        uchRelTable8Polter.ValueLong = dr("T_RELTABLE8_LANG").ToString

        uchRelTable9Polter.ValueID = dr("T_RELTABLE9_ID").ToString
        uchRelTable9Polter.Value = dr("T_RELTABLE9_KURZ").ToString
        uchRelTable9Polter.ValueLong = dr("T_RELTABLE9_LANG").ToString

        uchRelTable10Polter.ValueID = dr("T_RELTABLE10_ID").ToString
        uchRelTable10Polter.Value = dr("T_RELTABLE10_KURZ").ToString
        uchRelTable10Polter.ValueLong = dr("T_RELTABLE10_LANG").ToString

        ' DBNull in a check column is shown as unchecked; any other value is converted implicitly.
        uccFreiCheck1Polter.ValueChecked = If(IsDBNull(dr("FREICHECK1")), False, dr("FREICHECK1"))
        uccFreiCheck2Polter.ValueChecked = If(IsDBNull(dr("FREICHECK2")), False, dr("FREICHECK2"))
        uccFreiCheck3Polter.ValueChecked = If(IsDBNull(dr("FREICHECK3")), False, dr("FREICHECK3"))
        uccFreiCheck4Polter.ValueChecked = If(IsDBNull(dr("FREICHECK4")), False, dr("FREICHECK4"))
        uccFreiCheck5Polter.ValueChecked = If(IsDBNull(dr("FREICHECK5")), False, dr("FREICHECK5"))

        ' AndAlso keeps CBool from running on DBNull.
        uccHolzschutz.ValueChecked = (Not IsDBNull(dr("IST_HOLZSCHUTZ")) AndAlso CBool(dr("IST_HOLZSCHUTZ")))
        ucnNL_PID.Value = dr("NL_POLTER_ID").ToString

        ucRTFBemerkungPol.Value = dr("BEMERKUNG").ToString
        ucRTFBemPolExtern.Value = dr("BEMERKUNG_EXTERN").ToString

        ' The document grid follows the record; for IdItem 0 the query reads "ID_POLTER = 00" and
        ' lists documents whose ID_POLTER is 0.
        RefreshPolterDoc(IdItem)

        Return IdItem
    End Function


    ''' <summary>
    ''' Reloads the document list for the given id, shows only the DOKUMENT column under the caption
    ''' from ColString("1111") and keeps the preview in step with the focused row. The id arrives as
    ''' a string and is appended after a "0", as in the other queries.
    ''' </summary>
    Private Sub RefreshPolterDoc(pIdPolter As String)

        ' The focused handle before the reload is kept to detect whether focus moved.
        Dim FocusedRowHandle As Integer = -1
        If Not IsNothing(gvPolterDoc) Then FocusedRowHandle = gvPolterDoc.FocusedRowHandle

        Dim objDokFile As New C_Dok_File_Polter

        gcPolterDoc.DataSource = C_Data.Table("SELECT ID, ID_POLTER, DOKUMENT,BEMERKUNG FROM POLTER_DOKUMENTE  WHERE ID_POLTER = 0" & pIdPolter)

        With gvPolterDoc

            For m As Integer = 0 To .Columns.Count - 1

                ' Every column except DOKUMENT is hidden, including ID and ID_POLTER, which stay
                ' readable through GetDataRow.
                Select Case .Columns(m).FieldName

                    Case "DOKUMENT"

                        .Columns(m).Caption = ColString("1111")

                    Case Else

                        .Columns(m).Visible = False

                End Select
            Next
        End With

        ' Forces the grid to build its rows now so the focused handle below reflects the new data.
        gcPolterDoc.ForceInitialize()

        gvPolterDoc.OptionsSelection.EnableAppearanceFocusedCell = False

        ' When the handle is the same as before, FocusedRowChanged does not fire even though the
        ' row behind it may differ, so the preview handler is called directly.
        If FocusedRowHandle = gvPolterDoc.FocusedRowHandle Then gvPolterDoc_FocusedRowChanged(Nothing, Nothing)

    End Sub

    ''' <summary>
    ''' Fills the preview from the focused document's name and bytes; with no focused row the
    ''' preview is cleared. Each focus change loads the document bytes again.
    ''' </summary>
    Private Sub gvPolterDoc_FocusedRowChanged(sender As Object, e As FocusedRowChangedEventArgs) Handles gvPolterDoc.FocusedRowChanged

        If gvPolterDoc.FocusedRowHandle < 0 Then
            pePolterDoc.EditValue = Nothing
        Else
            Dim oDoc As New C_Dok_File_Polter

            pePolterDoc.EditValue = c_convertFile.ToImage(gvPolterDoc.GetFocusedRowCellValue("DOKUMENT").ToString, oDoc.GetDocumentByte(gvPolterDoc.GetFocusedRowCellValue("ID")))
        End If

    End Sub

    Private Sub gvPolterDoc_DoubleClick(sender As Object, e As EventArgs) Handles gvPolterDoc.DoubleClick

        OnActionPolterDocOpen()

    End Sub

    ''' <summary>
    ''' Slot 1 lists T_RELTABLE entries whose type is assigned to position 1 of module 'POLTER' in
    ''' EINST_REL_POS, skips rows marked UNZULASSIG, adds the ACL clause for Id_ACL and orders by
    ''' LDNR; slots 2 to 10 differ only in POS.
    ''' </summary>
    Private Sub uchRelTable1Polter_ValueDataSource() Handles uchRelTable1Polter.ValueDataSource

        C_Comm.uchSQL(uchRelTable1Polter, "SELECT T_RELTABLE.ID, T_RELTABLE.KURZ, T_RELTABLE.LANG , T_RELTABLE.BESCHREIBUNG , ISNULL(T_RELTABLE.STANDART,0) _STANDART " &
                                  "FROM T_RELTABLE " &
                                 "WHERE ISNULL(T_RELTABLE.UNZULASSIG,0)=0 " &
                                 "AND T_RELTABLE.ID_T_RELTABLE_TYP IN(SELECT ID_T_RELTABLE_TYP FROM EINST_REL_POS WHERE MODUL = 'POLTER' AND POS = 1) " &
                                 C_Selection.ACL("T_RELTABLE", Id_ACL) & " ORDER BY T_RELTABLE.LDNR")

    End Sub

    ''' <summary>
    ''' Same query as slot 1 with POS = 2.
    ''' </summary>
    Private Sub uchRelTable2Polter_ValueDataSource() Handles uchRelTable2Polter.ValueDataSource

        C_Comm.uchSQL(uchRelTable2Polter, "SELECT T_RELTABLE.ID, T_RELTABLE.KURZ, T_RELTABLE.LANG , T_RELTABLE.BESCHREIBUNG , ISNULL(T_RELTABLE.STANDART,0) _STANDART " &
                                  "FROM T_RELTABLE " &
                                  "WHERE ISNULL(T_RELTABLE.UNZULASSIG,0)=0 " &
                                  "AND T_RELTABLE.ID_T_RELTABLE_TYP IN(SELECT ID_T_RELTABLE_TYP FROM EINST_REL_POS WHERE MODUL = 'POLTER' AND POS = 2) " &
                                  C_Selection.ACL("T_RELTABLE", Id_ACL) & " ORDER BY T_RELTABLE.LDNR")

    End Sub

    ''' <summary>
    ''' Same query as slot 1 with POS = 3.
    ''' </summary>
    Private Sub uchRelTable3Polter_ValueDataSource() Handles uchRelTable3Polter.ValueDataSource

        C_Comm.uchSQL(uchRelTable3Polter, "SELECT T_RELTABLE.ID, T_RELTABLE.KURZ, T_RELTABLE.LANG , T_RELTABLE.BESCHREIBUNG, ISNULL(T_RELTABLE.STANDART,0) _STANDART " &
                                  "FROM T_RELTABLE " &
                                  "WHERE ISNULL(T_RELTABLE.UNZULASSIG,0)=0 " &
                                  "AND T_RELTABLE.ID_T_RELTABLE_TYP IN(SELECT ID_T_RELTABLE_TYP FROM EINST_REL_POS WHERE MODUL = 'POLTER' AND POS = 3) " &
                                  C_Selection.ACL("T_RELTABLE", Id_ACL) & " ORDER BY T_RELTABLE.LDNR")

    End Sub

    ''' <summary>
    ''' Same query as slot 1 with POS = 4.
    ''' </summary>
    Private Sub uchRelTable4Polter_ValueDataSource() Handles uchRelTable4Polter.ValueDataSource

        C_Comm.uchSQL(uchRelTable4Polter, "SELECT T_RELTABLE.ID, T_RELTABLE.KURZ, T_RELTABLE.LANG , T_RELTABLE.BESCHREIBUNG, ISNULL(T_RELTABLE.STANDART,0) _STANDART " &
                                  "FROM T_RELTABLE " &
                                  "WHERE ISNULL(T_RELTABLE.UNZULASSIG,0)=0 " &
                                  "AND T_RELTABLE.ID_T_RELTABLE_TYP IN(SELECT ID_T_RELTABLE_TYP FROM EINST_REL_POS WHERE MODUL = 'POLTER' AND POS = 4) " &
                                  C_Selection.ACL("T_RELTABLE", Id_ACL) & " ORDER BY T_RELTABLE.LDNR")

    End Sub

    ''' <summary>
    ''' Same query as slot 1 with POS = 5.
    ''' </summary>
    Private Sub uchRelTable5Polter_ValueDataSource() Handles uchRelTable5Polter.ValueDataSource

        C_Comm.uchSQL(uchRelTable5Polter, "SELECT T_RELTABLE.ID, T_RELTABLE.KURZ, T_RELTABLE.LANG , T_RELTABLE.BESCHREIBUNG, ISNULL(T_RELTABLE.STANDART,0) _STANDART " &
                                  "FROM T_RELTABLE " &
                                  "WHERE ISNULL(T_RELTABLE.UNZULASSIG,0)=0 " &
                                  "AND T_RELTABLE.ID_T_RELTABLE_TYP IN(SELECT ID_T_RELTABLE_TYP FROM EINST_REL_POS WHERE MODUL = 'POLTER' AND POS = 5) " &
                                  C_Selection.ACL("T_RELTABLE", Id_ACL) & " ORDER BY T_RELTABLE.LDNR")

    End Sub

    ''' <summary>
    ''' Same query as slot 1 with POS = 6.
    ''' </summary>
    Private Sub uchRelTable6Polter_ValueDataSource() Handles uchRelTable6Polter.ValueDataSource

        C_Comm.uchSQL(uchRelTable6Polter, "SELECT T_RELTABLE.ID, T_RELTABLE.KURZ, T_RELTABLE.LANG , T_RELTABLE.BESCHREIBUNG, ISNULL(T_RELTABLE.STANDART,0) _STANDART " &
                                  "FROM T_RELTABLE " &
                                  "WHERE ISNULL(T_RELTABLE.UNZULASSIG,0)=0 " &
                                  "AND T_RELTABLE.ID_T_RELTABLE_TYP IN(SELECT ID_T_RELTABLE_TYP FROM EINST_REL_POS WHERE MODUL = 'POLTER' AND POS = 6) " &
                                  C_Selection.ACL("T_RELTABLE", Id_ACL) & " ORDER BY T_RELTABLE.LDNR")

    End Sub

    ''' <summary>
    ''' Same query as slot 1 with POS = 7.
    ''' </summary>
    Private Sub uchRelTable7Polter_ValueDataSource() Handles uchRelTable7Polter.ValueDataSource

        C_Comm.uchSQL(uchRelTable7Polter, "SELECT T_RELTABLE.ID, T_RELTABLE.KURZ, T_RELTABLE.LANG , T_RELTABLE.BESCHREIBUNG, ISNULL(T_RELTABLE.STANDART,0) _STANDART " &
                                  "FROM T_RELTABLE " &
                                  "WHERE ISNULL(T_RELTABLE.UNZULASSIG,0)=0 " &
                                  "AND T_RELTABLE.ID_T_RELTABLE_TYP IN(SELECT ID_T_RELTABLE_TYP FROM EINST_REL_POS WHERE MODUL = 'POLTER' AND POS = 7) " &
                                  C_Selection.ACL("T_RELTABLE", Id_ACL) & " ORDER BY T_RELTABLE.LDNR")

    End Sub

    ''' <summary>
    ''' Same query as slot 1 with POS = 8.
    ''' </summary>
    Private Sub uchRelTable8Polter_ValueDataSource() Handles uchRelTable8Polter.ValueDataSource

        C_Comm.uchSQL(uchRelTable8Polter, "SELECT T_RELTABLE.ID, T_RELTABLE.KURZ, T_RELTABLE.LANG , T_RELTABLE.BESCHREIBUNG, ISNULL(T_RELTABLE.STANDART,0) _STANDART " &
                                  "FROM T_RELTABLE " &
                                  "WHERE ISNULL(T_RELTABLE.UNZULASSIG,0)=0 " &
                                  "AND T_RELTABLE.ID_T_RELTABLE_TYP IN(SELECT ID_T_RELTABLE_TYP FROM EINST_REL_POS WHERE MODUL = 'POLTER' AND POS = 8) " &
                                  C_Selection.ACL("T_RELTABLE", Id_ACL) & " ORDER BY T_RELTABLE.LDNR")

    End Sub

    ''' <summary>
    ''' Same query as slot 1 with POS = 9.
    ''' </summary>
    Private Sub uchRelTable9Polter_ValueDataSource() Handles uchRelTable9Polter.ValueDataSource

        C_Comm.uchSQL(uchRelTable9Polter, "SELECT T_RELTABLE.ID, T_RELTABLE.KURZ, T_RELTABLE.LANG , T_RELTABLE.BESCHREIBUNG, ISNULL(T_RELTABLE.STANDART,0) _STANDART " &
                                  "FROM T_RELTABLE " &
                                  "WHERE ISNULL(T_RELTABLE.UNZULASSIG,0)=0 " &
                                  "AND T_RELTABLE.ID_T_RELTABLE_TYP IN(SELECT ID_T_RELTABLE_TYP FROM EINST_REL_POS WHERE MODUL = 'POLTER' AND POS = 9) " &
                                  C_Selection.ACL("T_RELTABLE", Id_ACL) & " ORDER BY T_RELTABLE.LDNR")

    End Sub

    ''' <summary>
    ''' Same query as slot 1 with POS = 10.
    ''' </summary>
    Private Sub uchRelTable10Polter_ValueDataSource() Handles uchRelTable10Polter.ValueDataSource

        C_Comm.uchSQL(uchRelTable10Polter, "SELECT T_RELTABLE.ID, T_RELTABLE.KURZ, T_RELTABLE.LANG , T_RELTABLE.BESCHREIBUNG, ISNULL(T_RELTABLE.STANDART,0) _STANDART " &
                                   "FROM T_RELTABLE " &
                                   "WHERE ISNULL(T_RELTABLE.UNZULASSIG,0)=0 " &
                                   "AND T_RELTABLE.ID_T_RELTABLE_TYP IN(SELECT ID_T_RELTABLE_TYP FROM EINST_REL_POS WHERE MODUL = 'POLTER' AND POS = 10) " &
                                   C_Selection.ACL("T_RELTABLE", Id_ACL) & " ORDER BY T_RELTABLE.LDNR")

    End Sub

    ''' <summary>
    ''' Lists municipalities, narrowed by the address stored as ID_ADR_WB in HAB_KOPF_DEF for this
    ''' header when there is one.
    ''' </summary>
    Private Sub uchGemeinde_ValueDataSource() Handles uchGemeinde.ValueDataSource

        Dim sqlSelect As String
        Dim customerId As String = ""
        Dim dtCust As DataTable = C_Data.Table("SELECT ID_ADR_WB FROM HAB_KOPF_DEF WHERE ID_HAB_KOPF=0" & IdHabKopf)

        ' Without a HAB_KOPF_DEF row, or with an empty ID_ADR_WB, no address is joined and all
        ' allowed municipalities are listed.
        If dtCust.Rows.Count > 0 Then customerId = dtCust.Rows(0)("ID_ADR_WB").ToString
        dtCust = Nothing

        sqlSelect = "SELECT T_GEMEINDE.ID, T_GEMEINDE.NUMMER, T_GEMEINDE.LANG FROM T_GEMEINDE "

        If customerId <> "" Then
            ' The join condition names only the address id, so at most one ADR row is joined to
            ' every municipality; when no address has that id, the ADR columns are NULL.
            sqlSelect &= " LEFT JOIN ADR ON ADR.ID=0" & customerId
        End If

        ' Rows with NULL UNZULASSIG count as allowed, as in the other lists.
        sqlSelect &= " WHERE ISNULL(T_GEMEINDE.UNZULASSIG,0)=0 "

        ' ISNULL falls back to the municipality's own value, so a NULL level on the address leaves
        ' that level unrestricted; e.g. an address with nation and state but no district lists
        ' every district's municipalities in that state.
        If customerId <> "" Then

            '____spezielle Regelung
            sqlSelect &= " AND T_GEMEINDE.ID_T_NATIONEN = ISNULL(ADR.ID_T_NATIONEN, T_GEMEINDE.ID_T_NATIONEN) " &
                                     " AND T_GEMEINDE.ID_T_BUNDESLAND = ISNULL(ADR.ID_T_BUNDESLAND, T_GEMEINDE.ID_T_BUNDESLAND) " &
                                     " AND T_GEMEINDE.ID_T_LANDKREIS = ISNULL(ADR.ID_T_LANDKREIS, T_GEMEINDE.ID_T_LANDKREIS) "

        End If

        sqlSelect &= " ORDER BY T_GEMEINDE.LDNR "

        C_Comm.uchSQL(uchGemeinde, sqlSelect)

    End Sub

    ''' <summary>
    ''' Handles the Ctrl key on both coordinate boxes: the dialog gets the read-only flag and the
    ''' current texts, and only when Run returns True are lat and lng shown and reported with SRID
    ''' 4326.
    ''' </summary>
    Private Sub uctGeoPositionLat_ValuePressCtrl() Handles uctGeoPositionLat.ValuePressCtrl, uctGeoPositionLong.ValuePressCtrl

        Dim lat As String = uctGeoPositionLat.Value
        Dim lng As String = uctGeoPositionLong.Value

        Dim frm As New F_CoordConvert
        If frm.Run(IsReadOnly, lat, lng) Then

            Me.FillCoordinate(lat, lng, 4326)
            ' The strings are converted with c_format.to_decimal before they are raised to the
            ' host.
            RaiseEvent OnCoordinatesChanged(IdItem, c_format.to_decimal(lat), c_format.to_decimal(lng), 4326)

        End If

    End Sub

    ''' <summary>
    ''' C_Selection.MainFromWhere fills the FROM and WHERE parts for "ADR_ANSPP_HELP" with the
    ''' header's ACL id, and the list is ordered by number and short name.
    ''' </summary>
    Private Sub uchAdrAnsprechWB_ValueDataSource() Handles uchAdrAnsprechWB.ValueDataSource

        Dim sqlFrom As String = ""
        Dim sqlWhere As String = ""

        C_Selection.MainFromWhere("ADR_ANSPP_HELP", sqlFrom, sqlWhere, "0" & Id_ACL)

        C_Comm.uchSQL(uchAdrAnsprechWB, String.Format("SELECT ADR.ID, ADR.NUMMER, ADR.KURZBEZEICHNUNG " &
                                              " FROM " & sqlFrom &
                                              " WHERE " & sqlWhere &
                                              " ORDER BY ADR.NUMMER, ADR.KURZBEZEICHNUNG"))

    End Sub

    ''' <summary>
    ''' Clears all six coordinate boxes, then converts the given point from pStrSRID to WGS84 and
    ''' shows it three ways: decimal, DM or DMS text depending on the WGS84_FORMAT setting, and
    ''' values in the STANDART_SRID system rounded to three places.
    ''' </summary>
    Sub FillCoordinate(pStrLat As String, pStrLng As String, pStrSRID As String)

        Dim sv As New C_CoordWGS84("", "")

        uctGeoPositionLat.Value = ""
        uctGeoPositionLong.Value = ""

        uctGeoLat.Value = ""
        uctGeoLong.Value = ""
        uctGeoSridLat.Value = ""
        uctGeoSridLong.Value = ""

        Dim standartSrid As Integer = C_AppSettings.GetAppSettings(Of Int32)("STANDART_SRID")

        ' An exact "0" in either part is treated as no position, as is a blank part; in both cases
        ' sv keeps the empty coordinate built above.
        If Not (pStrLat = "0" Or pStrLng = "0") Then

            If Not (Trim(pStrLat) = "" Or Trim(pStrLng) = "") Then

                Dim apSettings As New C_GeoData(standartSrid)
                Dim convertPoint As GeoPoint = apSettings.ConvertToWGS84(New GeoPoint(pStrLat, pStrLng), pStrSRID)
                ' An empty conversion result leaves sv unchanged, so the boxes stay cleared.
                If Not convertPoint.IsEmpty Then
                    sv = New C_CoordWGS84(convertPoint.Wgs84_Latit, convertPoint.Wgs84_Longit)
                End If
            End If
        End If

        If sv.IsValid Then

            uctGeoPositionLat.Value = sv.Latitude
            uctGeoPositionLong.Value = sv.Longitude

            ' "DM" selects the DM format; any other setting value, including an empty one, gives
            ' DMS.
            Select Case C_AppSettings.GetAppSettings(Of String)("WGS84_FORMAT")
                Case "DM"
                    uctGeoLat.Value = sv.Latitude_DM
                    uctGeoLong.Value = sv.Longitude_DM
                Case Else
                    uctGeoLat.Value = sv.Latitude_DMS
                    uctGeoLong.Value = sv.Longitude_DMS
            End Select

            ' When the stored SRID already is the standard one, the stored values are shown
            ' directly; the "0" prefix turns an empty SRID into 0, which matches only a standard
            ' SRID of 0.
            If standartSrid = CInt("0" & pStrSRID) Then
                ' AwayFromZero rounds halves up in size, e.g. 1234.5675 becomes 1234.568 and
                ' -0.0005 becomes -0.001.
                uctGeoSridLat.Value = Math.Round(c_format.to_decimal(pStrLat), 3, MidpointRounding.AwayFromZero)
                uctGeoSridLong.Value = Math.Round(c_format.to_decimal(pStrLng), 3, MidpointRounding.AwayFromZero)
            Else
                Dim apSettings As New C_GeoData(standartSrid)
                ' Otherwise the WGS84 point is converted back to the standard SRID; Point_Y fills
                ' the latitude box and Point_X the longitude box.
                Dim convertPoint As GeoPoint = apSettings.ConvertToStandardSrid(New GeoPoint(sv.Latitude, sv.Longitude))
                If Not convertPoint.IsEmpty Then
                    uctGeoSridLat.Value = Math.Round(convertPoint.Point_Y, 3, MidpointRounding.AwayFromZero)
                    uctGeoSridLong.Value = Math.Round(convertPoint.Point_X, 3, MidpointRounding.AwayFromZero)
                End If
            End If
        End If

    End Sub


    ''' <summary>
    ''' Splits the group width between the two comment editors with a 5-pixel gap on each side; e.g.
    ''' width 410 gives w = 200, the second editor at left 205. The division yields a Double that is
    ''' rounded to an even number on assignment, so width 411 gives 200.5 and then 200.
    ''' </summary>
    Private Sub gcPolter_Resize(sender As Object, e As EventArgs) Handles gcPolter.Resize

        Dim w As Integer = (gcPolter.Size.Width - 10) / 2
        ucRTFBemerkungPol.Width = w
        ucRTFBemPolExtern.Left = w + 5
        ucRTFBemPolExtern.Width = w

    End Sub

    Private Sub uctNummerPol_ValuePressEnter() Handles uctNummerPol.ValuePressEnter

    End Sub

    ''' <summary>
    ''' Trims the preview's built-in context menu and adds the document commands in front of it.
    ''' </summary>
    Private Sub pictureEdit_PopupMenuShowing(sender As Object, e As DevExpress.XtraEditors.Events.PopupMenuShowingEventArgs) Handles pePolterDoc.PopupMenuShowing
        If e.PopupMenu Is Nothing Then Return
        With e.PopupMenu

            ' Walks backwards so RemoveAt does not shift the indexes still to visit; untagged
            ' items are removed, and paste, save, load and zoom are hidden.
            For i = .Items.Count - 1 To 0 Step -1

                If .Items(i).Tag Is Nothing Then

                    e.PopupMenu.Items.RemoveAt(i)
                Else
                    Select Case .Items(i).Tag
                        Case StringId.PictureEditMenuPaste, StringId.PictureEditMenuSave, StringId.PictureEditMenuLoad, StringId.PictureEditMenuZoom
                            e.PopupMenu.Items(i).Visible = False
                    End Select
                End If
            Next

            Dim itmDeleteDokument As New DXMenuItem(ColString("11"), Sub() OnActionPolterDocDelete(), C_ResIconsSVG.GetImageByName("snapdeletelist"))
            Dim itmOpenDokument As New DXMenuItem(ColString("1030"), Sub() OnActionPolterDocOpen(), C_ResIconsSVG.GetImageByName("open2"))
            Dim itmAddDocument As New DXMenuItem(ColString("227"), Sub() OnActionPolterDocNew(), C_ResIconsSVG.GetImageByName("addfile"))

            ' Each entry is inserted at index 0, so the final order is add, open, delete; all
            ' three appear only for a saved record (IdItem above 0) in view mode and not
            ' read-only.
            If IdItem > 0 AndAlso Not isEditMode AndAlso Not IsReadOnly() Then .Items.Insert(0, itmDeleteDokument)
            If IdItem > 0 AndAlso Not isEditMode AndAlso Not IsReadOnly() Then .Items.Insert(0, itmOpenDokument)
            If IdItem > 0 AndAlso Not isEditMode AndAlso Not IsReadOnly() Then .Items.Insert(0, itmAddDocument)

        End With
    End Sub

    Private Sub xtcPolterdaten_Click(sender As Object, e As EventArgs) Handles xtcPolterdaten.Click
        ' Reports the current IdItem with the action name "TAB_CHANGED".
        RaiseEvent OnCustomAction(IdItem, "TAB_CHANGED")
    End Sub

    Private Sub uchGemeinde_ValueChanged() Handles uchGemeinde.ValueChanged

    End Sub
End Class
