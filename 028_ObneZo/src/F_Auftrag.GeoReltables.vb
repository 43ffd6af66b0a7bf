' Part of the order form that loads the order's map objects, sets whether the order is editable,
' lists its invoices and fills the form's lookup lists. Every query is keyed on the current order
' ID (IdAuftragKopf) or on the access-control group selected in uchACLorg. ValueData fills the
' fixed lookups once, while the relation-table and cadastral-district handlers build their SQL
' each time the control asks for data. That way they pick up the current ACL group and owner rows.
' Row selection in the invoice grid depends on RefrefhAbrechnung binding the data before it looks
' up the row.
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraPdfViewer
Imports GMap.NET.WindowsForms
Imports Microsoft.Data.SqlClient
Imports Microsoft.Win32
Imports LanviVo
Imports LanviVo.C_Comm
Imports CalbeTra
Imports JalviVia
Imports JalviVia.C_GridDX
Imports JalviVia.C_GridDX_EQO.WFPGridView
Imports ValvaLia
Imports ObraBex
Imports DorlaVex.C_Data
Imports GalleZa
Imports ObneZo.C_CBM
Imports ObneZo.c_hab
Imports CalneRio
Imports WfpNGgen

Partial Public Class F_Auftrag
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

#Region "Private Member"

#End Region

#Region "Geo"
    Private Sub RefreshGeo()

        ' Clears the map layer first so objects from a previously shown order do not remain
        ' alongside the new ones.
        goGeo.Clear()
        ' GEO_TYP picks a display category by precedence: a picture wins over a symbol, then the
        ' stored TYP, then the real geometry type, where MultiPolygon also counts as 'Polygon'.
        ' HEKTAR divides the area by 10000, turning 25000 into 2.5. The "0" prefix turns ID 42
        ' into the literal 042, which SQL reads as 42.
        Dim dbGeoOhneGeometry As DataTable = Table(" SELECT A.ID, A.ID ID_TABLE_GEO, " & IdAuftragKopf & " ID_TABLE, A.ID_GEO_POSITION , A.BESCHREIBUNG NAME, A.TOOLTIP INFO, A.TYP , A.SYMBOL  , UPPER(GP.GEO.MakeValid().STGeometryType()) TYP_GEO , GP.GEO.STAsBinary() GEO_BINARY , GP.GEO.STSrid  AS SRID , CASE WHEN A.SYMBOL IS NOT NULL THEN 1 ELSE 0 END IS_SYMBOL, CASE WHEN A.POI_PICTURE IS NOT NULL THEN 1 ELSE 0 END AS IS_IMAGE, A.POI_PICTURE , dbo.GetPolygonArea(GP.GEO) /10000 HEKTAR , dbo.GetGeometryDistance(GP.GEO)  LANGE,GEO_TYP=CASE WHEN A.POI_PICTURE IS NOT NULL THEN 'Bild'
									WHEN A.SYMBOL IS NOT NULL THEN 'Symbol'
									WHEN A.TYP ='TEXT' then 'Text'
									WHEN A.TYP ='POI' then 'POI'
									WHEN A.TYP ='POLYGON' then 'Polygon'
									WHEN A.TYP ='LINESTRING' then 'Strecke'
									WHEN UPPER(GP.GEO.MakeValid().STGeometryType()) = upper('Point') then 'POI'
									WHEN UPPER(GP.GEO.MakeValid().STGeometryType()) =upper('LineString') then 'Strecke'
									WHEN UPPER(GP.GEO.MakeValid().STGeometryType()) =upper('Polygon') then 'Polygon'
									WHEN UPPER(GP.GEO.MakeValid().STGeometryType()) =upper('MultiPolygon') then 'Polygon'
									ELSE 'none' end   FROM AUFTRAG_GEO A   INNER JOIN GEO_POSITION GP ON GP.ID = A.ID_GEO_POSITION  WHERE GP.GEO IS NOT NULL AND A.ID_AUFTRAG_KOPF = 0" & IdAuftragKopf)
        GeoObject_Load(dbGeoOhneGeometry, goGeo)
        ' Zooming is skipped when nothing was loaded, so an order without geometry leaves the map
        ' view where it was.
        If goGeo.IsEmpty = False Then
            MapControl.ZoomAllGeoObjects()
        End If

    End Sub


#End Region
#Region "Form1"

    ''' <summary>
    ''' The grid is editable only if saving is allowed and the status is neither "1" nor "6". The
    ''' save check comes first, so a disabled save button locks the grid whatever the status is.
    ''' </summary>
    Private Sub Lock_tbc()
        If Not bbiSpeichern.Enabled Then
            tbc.ReadOnly = True
            Exit Sub
        End If

        If uchStatus.Value = "1" Then
            tbc.ReadOnly = True
            Exit Sub
        End If
        If uchStatus.Value = "6" Then
            tbc.ReadOnly = True
            Exit Sub
        End If
        tbc.ReadOnly = False

    End Sub

    ''' <summary>
    ''' Binds the order's invoices to the grid and, when pIdRechKopf is not 0, focuses that
    ''' invoice's row.
    ''' </summary>
    Private Sub RefrefhAbrechnung(pIdRechKopf As Integer)
        Dim id As Integer
        ' The procedure name can be overridden in the options. An empty setting falls back to the
        ' built-in procedure name.
        Dim Sql As String = C_Optionen.GetText("SQLspAUFTRAG_RECH_SEL")
        If Sql = "" Then
            Sql = "wfp_AUFTRAG_RECH_SEL"
        End If
        Dim dt As DataTable = Table(Sql, {ParBindInt32("pID_AUFTRAG_KOPF", IdAuftragKopf)})
        gcAbrechnung.DataSource = dt
        With gvAbrechnung
            ' Columns come from the result set, so captions and editors are set by field name
            ' after binding. Unknown fields keep their default caption.
            For i As Integer = 0 To .Columns.Count - 1
                Select Case .Columns(i).FieldName
                    Case "NUMMER"
                        .Columns(i).Caption = colString2("696")
                    Case "DATUM_RECH"
                        .Columns(i).Caption = colString2("698")
                        .Columns(i).ColumnEdit = C_GridDX.FormatColDate()
                    Case "ADR_KURZBEZEICHNUNG"
                        .Columns(i).Caption = colString2("728")
                    Case "NETTOPREIS_ABSCHLAG"
                        .Columns(i).Caption = colString2("704")
                        .Columns(i).ColumnEdit = C_GridDX.FormatColNum("##,###,##0.00")
                    Case Else
                End Select

                ' Every field whose name starts with "ID" is hidden and removed from the
                ' customization form, so users cannot show key columns again.
                If .Columns(i).FieldName.StartsWith("ID") Then
                    .Columns(i).Visible = False
                    .Columns(i).OptionsColumn.ShowInCustomizationForm = False
                End If
            Next
        End With
        If dt.Rows.Count = 0 Then
            ucPDFAbrechnung.Run("", Nothing)
        End If
        If Not pIdRechKopf = 0 Then
            ' id is still 0 here, so the search starts at row handle 0. LocateByDisplayText
            ' returns Integer.MinValue (the grid's invalid row handle) when no row's ID text
            ' matches.
            id = gvAbrechnung.LocateByDisplayText(id, gvAbrechnung.Columns("ID"), pIdRechKopf)
            If Not id = Integer.MinValue Then
                gvAbrechnung.FocusedRowHandle = id
                gvAbrechnung.MakeRowVisible(id, False)
            End If
        End If

    End Sub

    Private Sub ValueData()
        ' Each lookup lists only rows not flagged UNZULASSIG, ordered by LDNR. Where ISNULL is
        ' used, a NULL flag counts as allowed.
        uchSQL(uchKatJournal, " SELECT T_KAT_JOURNAL.ID,T_KAT_JOURNAL.KURZ, T_KAT_JOURNAL.LANG FROM T_KAT_JOURNAL WHERE T_KAT_JOURNAL.UNZULASSIG=0 ORDER BY T_KAT_JOURNAL.LDNR ")
        uchSQL(uchACLorg, C_Uni.SQL_ACL_USER_ALL(False))
        uchSQL(uchKalamitat, "SELECT T_KALAMITAET.ID, T_KALAMITAET.KURZ,T_KALAMITAET.LANG  FROM T_KALAMITAET WHERE ISNULL(T_KALAMITAET.UNZULASSIG,0)=0 ORDER BY T_KALAMITAET.LDNR")
        uchSQL(uchNA, "SELECT T_NA.ID, T_NA.KURZ,T_NA.LANG  FROM T_NA WHERE ISNULL(T_NA.UNZULASSIG,0)=0 ORDER BY T_NA.LDNR")
        uchSQL(uchPrioritat, "SELECT ID,NUMMER,LANG FROM T_AUFTRAG_PRIORITAT WHERE UNZULASSIG=0 ORDER BY LDNR")
        uchSQL(uchStatus, "SELECT ID,NUMMER,LANG FROM T_AUFTRAG_STATUS WHERE UNZULASSIG=0 ORDER BY LDNR")
        uchSQL(uchAuftragsart, "SELECT ID,KURZ,LANG FROM T_AUFTRAGSART WHERE UNZULASSIG=0 ORDER BY LDNR")

        ricbKatPreise.Items.Clear()
        ' A blank entry with ID 0 comes first so the price category can be left empty.
        ricbKatPreise.Items.Add(New MyList("", 0, ""))
        Dim dt As DataTable = Table("SELECT ID,LANG FROM T_KAT_PREISE WHERE UNZULASSIG=0 ORDER BY LDNR")
        For i As Integer = 0 To dt.Rows.Count - 1
            ricbKatPreise.Items.Add(New MyList(dt.Rows(i).Item("LANG").ToString, dt.Rows(i).Item("ID").ToString, ""))
        Next
        dt = Nothing
    End Sub

#Region "Reltable mit Bedingung ACL"
    ''' <summary>
    ''' Returns relation-table entries whose type is configured in EINST_REL_POS for module AUFTRAG
    ''' at position intPos, narrowed by the ACL filter. The "0" prefix makes "5" parse as 5, so an
    ''' empty ACL ID parses as 0.
    ''' </summary>
    Private Function GetReltableDatasource(ID_ACL As String, intPos As Integer) As String
        Dim sql As String = "Select T_RELTABLE.ID, T_RELTABLE.KURZ, T_RELTABLE.LANG , T_RELTABLE.BESCHREIBUNG , ISNULL(T_RELTABLE.STANDART,0) _STANDART FROM T_RELTABLE WHERE ISNULL(T_RELTABLE.UNZULASSIG,0)=0 And T_RELTABLE.ID_T_RELTABLE_TYP In (Select ID_T_RELTABLE_TYP FROM EINST_REL_POS WHERE MODUL = 'AUFTRAG' AND POS = " & intPos & ")" &
                            C_Selection.ACL("T_RELTABLE", CInt("0" & ID_ACL)) &
                            " ORDER BY T_RELTABLE.LDNR"
        Return sql
    End Function

    ''' <summary>
    ''' Handlers 1 to 5 differ only in position number. Each reads uchACLorg when the control
    ''' requests data, so changing the ACL group changes the next list.
    ''' </summary>
    Private Sub uchRelTable1Hab_ValueDataSource() Handles uchRelTable1.ValueDataSource
        uchSQL(uchRelTable1, GetReltableDatasource(uchACLorg.ValueID, 1))
    End Sub

    Private Sub uchRelTable2Hab_ValueDataSource() Handles uchRelTable2.ValueDataSource
        uchSQL(uchRelTable2, GetReltableDatasource(uchACLorg.ValueID, 2))
    End Sub
    Private Sub uchRelTable3Hab_ValueDataSource() Handles uchRelTable3.ValueDataSource
        uchSQL(uchRelTable3, GetReltableDatasource(uchACLorg.ValueID, 3))
    End Sub
    Private Sub uchRelTable4Hab_ValueDataSource() Handles uchRelTable4.ValueDataSource
        uchSQL(uchRelTable4, GetReltableDatasource(uchACLorg.ValueID, 4))
    End Sub
    Private Sub uchRelTable5Hab_ValueDataSource() Handles uchRelTable5.ValueDataSource
        uchSQL(uchRelTable5, GetReltableDatasource(uchACLorg.ValueID, 5))
    End Sub
#End Region
#Region "Gemerkung von Waldbesitzter"
    Private Sub uchGemarkung_ValueDataSource() Handles uchGemarkung.ValueDataSource


        Dim ID_ADR As Integer = 0
        ' Takes the first row, in the view's current order, flagged as forest owner. ADR_ID
        ' becomes 0 when it is DBNull or when no such row exists.
        For i As Integer = 0 To gvDef_Stamm.DataRowCount - 1
            Dim intRowHandel As Integer = gvDef_Stamm.GetRowHandle(i)
            If CBool(gvDef_Stamm.GetRowCellValue(intRowHandel, "IST_WALDBESITZER")) = True Then
                ID_ADR = IIf(IsDBNull(gvDef_Stamm.GetRowCellValue(intRowHandel, "ADR_ID")), "0", gvDef_Stamm.GetRowCellValue(intRowHandel, "ADR_ID"))
                Exit For
            End If
        Next

        ' ID_ADR stays 0 when no owner row was found, and that value is passed on unchanged.
        uchSQL(uchGemarkung, c_hab.GetGemerkungDatasource(ID_ADR))

    End Sub

#End Region

#End Region

End Class
