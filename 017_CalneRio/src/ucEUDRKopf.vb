' Edits one EUDR header record, its products and each product's producers in a user control.
' RefreshData puts the header into the editors and loads products and producers into two master
' tables that carry an IS_DELETED flag. The grids are bound to filtered copies of these tables,
' and the producer grid holds only the producers of the focused product. SyncGridRows copies grid
' edits back into the master tables on focus change, on delete and on save. New rows get temporary
' negative IDs from a counter that RefreshData resets. ActionEdit unlocks editing, ActionSave
' validates, writes and reloads, and ActionEditCancel relocks and reloads, which discards unsaved
' edits.
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports System.ComponentModel
Imports LanviVo
Imports LanviVo.C_MssgBox

Public Class ucEUDRKopf

    ''' <summary>
    ''' Key of the header being edited. 0 stands for a header not yet stored: RefreshData then fills
    ''' the default activity and organisation, and the save's SQL calls get 0 as the key. Set it
    ''' before Init, which loads by it.
    ''' </summary>
    Property IdKopf As Integer
    ReadOnly Property IsChanged As Boolean
        Get
            Return bolChanged
        End Get
    End Property

    ''' <summary>
    ''' Localized strings loaded in Init. Key "11" captions the ID (delete button) columns and key
    ''' "2698" is the validation message, so it must be loaded before the column setup and any row
    ''' validation.
    ''' </summary>
    Private colString As Collection = Nothing
    ''' <summary>
    ''' Master table of the header's products, including rows flagged IS_DELETED that the grid no
    ''' longer shows. Negative IDs mark rows not yet stored.
    ''' </summary>
    Private dtProdukt As DataTable
    ''' <summary>
    ''' Master table of the producers of every product of the header, linked by ID_EUDR_PRODUKT. The
    ''' producer grid only shows the slice for the focused product.
    ''' </summary>
    Private dtProduktProducent As DataTable
    ''' <summary>
    ''' True while the control is in edit mode, set by EnableButtons.
    ''' </summary>
    Private isEditMode As Boolean
    Private bolChanged As Boolean
    'Buffer for new rows
    Private tmpNewID As Integer = 0

#Region " Init "

    ''' <summary>
    ''' Init order matters: strings come before the column setup, the lookup lists are filled before
    ''' RefreshData sets their values, and the column setup runs after RefreshData has bound both
    ''' grids.
    ''' </summary>
    Public Sub Init()
        colString = WfpLocCore.C_Loc.LoadColString(1, "11,2698", "")
        EnableButtons(True)
        ValueData()
        RefreshData()

        SetColumn_Produkt()
        SetColumn_Producent()

        ' Restores the stored layout of the control. Closing saves it with the matching SaveUctDX
        ' call.
        LanviVo.C_Position.LoadUctDX(Me, New DevExpress.XtraGrid.GridControl() {})

    End Sub

    ''' <summary>
    ''' Reloads everything from the database and drops every unsaved grid and master-table change.
    ''' It returns the header row it used, which is a blank row for a header not found.
    ''' </summary>
    Function RefreshData() As DataRow
        ' The master tables are replaced below, so no temporary negative ID survives and numbering
        ' can restart at -1.
        tmpNewID = 0

        Dim szSQL = "wfp_EUDR_KOPF_SEL"
        Dim pars() As Microsoft.Data.SqlClient.SqlParameter = {
            DorlaVex.C_Data.ParBindInt32("pID_ITEM", IdKopf),
            DorlaVex.C_Data.ParBindNVarCh("pTYP", 50, "EUDR")}
        Dim dt = DorlaVex.C_Data.Table(szSQL, pars)
        ' A missing header gets an empty row, so every column is DBNull and the ToString calls
        ' fill the editors with empty strings instead of failing.
        If dt.Rows.Count = 0 Then
            dt.Rows.Add(dt.NewRow())
        End If
        Dim row As DataRow = dt.Rows(0)

        uctReferenznummer.Value = row("REFERENZNUMMER").ToString
        uctVerifikationsnummer.Value = row("VERIFIZIERUNGSNUMMER").ToString
        uctUUID.Value = row("UUID").ToString
        uctName.Value = row("NAME").ToString
        ucdDatumVon.Value = row("DATUM_VON")
        ucdDatumBis.Value = row("DATUM_BIS")
        ucrBemerkung.Value = row("BEMERKUNG").ToString

        uchAclOrg.ValueID = row("ID_ACL_ORG").ToString()
        uchAclOrg.Value = row("ACL_ORG_KURZ").ToString()
        uchAclOrg.ValueLong = row("ACL_ORG_LANG").ToString()

        uchAktivitat.ValueID = row("ID_T_ACTIVITY_TYPE").ToString()
        uchAktivitat.Value = row("T_ACTIVITY_TYPE_KURZ").ToString()
        uchAktivitat.ValueLong = row("T_ACTIVITY_TYPE_LANG").ToString()

        uchNationenEintrit.ValueID = row("ID_T_NATIONEN_ENTRY").ToString()
        uchNationenEintrit.Value = row("T_NATIONEN_ENTRY_KURZ_NATIO").ToString()
        uchNationenEintrit.ValueLong = row("T_NATIONEN_ENTRY_LANG").ToString()

        uchNationenAktiv.ValueID = row("ID_T_NATIONEN_ACTIVITY").ToString()
        uchNationenAktiv.Value = row("T_NATIONEN_ACTIVITY_KURZ_NATIO").ToString()
        uchNationenAktiv.ValueLong = row("T_NATIONEN_ACTIVITY_LANG").ToString()

        ' The literal 0 before the placeholder keeps the comparison numeric, e.g. IdKopf 42 gives
        ' "=042", read as 42, and IdKopf 0 gives "=00". Every loaded row starts with IS_DELETED
        ' false.
        szSQL =
            String.Format(
                "SELECT P.ID ,CAST(0 as bit) IS_DELETED
              ,P.ID_EUDR_KOPF
              ,P.NHM_NUMMER
              ,P.BESCHREIBUNG
              ,P.MASSE_KG
              ,P.MASSE_FM
              ,P.MENGE
              ,P.MENGE_EINHEIT_NUMMER
              ,P.GEO_OBJEKTE_SICHTBAR
          FROM EUDR_PRODUKT P
          WHERE P.ID_EUDR_KOPF=0{0}", IdKopf)
        dtProdukt = DorlaVex.C_Data.Table(szSQL)

        ' Producer rows only carry their product ID, so the header filter goes through the join
        ' with EUDR_PRODUKT.
        szSQL =
            String.Format(
                "SELECT P.ID, CAST(0 as bit) IS_DELETED
              ,P.ID_EUDR_PRODUKT
              ,P.NAME
              ,P.ID_T_NATIONEN
              ,P.BESCHREIBUNG
          FROM EUDR_PRODUKT_PRODUZENT P
          INNER JOIN EUDR_PRODUKT EP ON EP.ID = P.ID_EUDR_PRODUKT
          WHERE EP.ID_EUDR_KOPF={0}", IdKopf)
        dtProduktProducent = DorlaVex.C_Data.Table(szSQL)

        ' Only a new header gets defaults, so stored values of an existing header are never
        ' overwritten.
        If IdKopf = 0 Then
            uchAktivitat.ValueFillDefault()
            uchAclOrg.ValueFillByID(LanviVo.C_SharedData.ID_ACL)
        End If

        ' Rebinding the products also rebinds the producer grid for whichever product ends up
        ' focused.
        RefreshGrid_Produkt()

        Return row
    End Function

    ''' <summary>
    ''' pValue True means view mode: groups and grids are read-only and the new-item row is hidden.
    ''' False means edit mode with a new-item row at the bottom of each grid.
    ''' </summary>
    Sub EnableButtons(ByVal pValue As Boolean)
        isEditMode = Not pValue
        JalviVia.C_Layout.EnabledGroupBoxDX(Not pValue, Me.gcControlsKopf)

        Dim gridList = New List(Of GridView) From {gvProdukt, gvProduktProducent}
        For i = 0 To gridList.Count() - 1
            gridList(i).OptionsBehavior.Editable = Not pValue
            gridList(i).OptionsView.NewItemRowPosition = If(pValue, NewItemRowPosition.None, NewItemRowPosition.Bottom)
            ' The ID column carries the delete button, so it is only made usable in edit mode.
            If (gridList(i).Columns("ID") IsNot Nothing) Then
                With gridList(i).Columns("ID")
                    .OptionsColumn.AllowEdit = Not pValue
                    .OptionsColumn.AllowFocus = Not pValue
                    .OptionsColumn.ReadOnly = Not pValue
                End With
            End If
        Next
    End Sub

#End Region

    ''' <summary>
    ''' Returns 0 after the first failed check, leaving the data untouched, otherwise IdKopf after
    ''' writing header, products and producers and reloading. Editors are closed first so a cell
    ''' still being typed reaches its grid row before the checks.
    ''' </summary>
    Function ActionSave() As Integer

        gvProdukt.CloseEditor()
        gvProduktProducent.CloseEditor()

        '●Pflichtfeldkontrolle Kopf
        If LanviVo.C_Layout.RequiredCheckDX("", gcControlsKopf) = False Then
            Return 0
        End If
        ' The order of the dates is only checked when both are filled.
        If ucdDatumVon.Value <> "" AndAlso ucdDatumBis.Value <> "" Then
            If ucdDatumVon.ValueDate > ucdDatumBis.ValueDate Then
                LanviVo.C_MssgBox.Meldung("FE-GL-43{" & ucdDatumVon.ValueCaption & "}{" & ucdDatumBis.ValueCaption & "}", ucMssgBoxTyp.Exclamation, "", "")
                ucdDatumBis.Focus()
                Return 0
            End If
        End If
        ' Either the UUID, or both the reference and the verification number, must be present, as
        ' checked by CheckRequired.
        If Not CheckRequired(uctReferenznummer.Value, uctVerifikationsnummer.Value, uctUUID.Value) Then
            LanviVo.C_MssgBox.ucMssgBox("Entweder muss UUID ausgefüllt sein, oder sowohl REFERENZNUMMER als auch VERIFIZIERUNGSNUMMER müssen ausgefüllt sein$", ucMssgBoxTyp.Exclamation, "", "")
            uctReferenznummer.Focus()
            Return 0
        End If
        If Not CheckUniq(uctReferenznummer.Value, uctVerifikationsnummer.Value, uctUUID.Value) Then
            LanviVo.C_MssgBox.ucMssgBox("Die Kombination aus REFERENZNUMMER und VERIFIZIERUNGSNUMMER bzw. UUID muss eindeutig sein.$", ucMssgBoxTyp.Exclamation, "", "")
            uctReferenznummer.Focus()
            Return 0
        End If
        ' Each product row is validated, and then the producers of that product are validated.
        For idx = 0 To gvProdukt.RowCount - 1
            Dim rowHandleProdukt = gvProdukt.GetRowHandle(idx)
            If Not gvProdukt.GetDataRow(rowHandleProdukt) Is Nothing Then
                Dim validDataRowProdukt As Boolean = Me.ValidDataRowProdukt(rowHandleProdukt)
                Dim idProdukt As Decimal = CalbeTra.c_format.to_decimal(gvProdukt.GetDataRow(rowHandleProdukt)("ID").ToString)
                ' Focusing the product fires gvProdukt_FocusedRowChanged. That syncs the producers
                ' shown so far and binds this product's producers, so the inner loop checks the
                ' right ones.
                gvProdukt.FocusedRowHandle = rowHandleProdukt
                If Not validDataRowProdukt Then
                    ucMssgBox("FE-GL-35{Produkte}", ucMssgBoxTyp.Exclamation, "", "")
                    Return 0
                End If
                For idxP = 0 To gvProduktProducent.RowCount - 1
                    Dim rowHandleProduktProducer = gvProduktProducent.GetRowHandle(idxP)
                    If Not gvProduktProducent.GetDataRow(rowHandleProduktProducer) Is Nothing Then
                        If Not ValidDataRowProduktProducent(rowHandleProduktProducer) Then
                            ucMssgBox("FE-GL-35{Producent}", ucMssgBoxTyp.Exclamation, "", "")
                            Return 0
                        End If
                    End If
                Next
            End If
        Next

        Dim ids As List(Of Integer)

        ' For an existing header (IdKopf not 0) the creator, creation date and ACL pairs get an
        ' empty column name. Only for a new header are these columns named. The change user and
        ' change date are named in both cases.
        LanviVo.C_Layout.ExecuteFormatSQL(
            "EUDR_KOPF", "ID", IdKopf,
            New Object(,) {
                          {If(IdKopf <> 0, "", "ID_USERS"), LanviVo.C_SharedData.ID_User},
                          {If(IdKopf <> 0, "", "DATUM"), "GETDATE()"},
                          {If(IdKopf <> 0, "", "ID_ACL"), LanviVo.C_SharedData.ID_ACL},
                          {"ID_USERS_ANDERUNG", LanviVo.C_SharedData.ID_User},
                          {"DATUM_ANDERUNG", "GETDATE()"},
                          {"ID_ACL_ORG", uchAclOrg},
                          {"REFERENZNUMMER", uctReferenznummer},
                          {"VERIFIZIERUNGSNUMMER", uctVerifikationsnummer},
                          {"UUID", uctUUID},
                          {"DATUM_VON", ucdDatumVon},
                          {"DATUM_BIS", ucdDatumBis},
                          {"NAME", uctName},
                          {"ID_T_ACTIVITY_TYPE", uchAktivitat},
                          {"ID_T_NATIONEN_ACTIVITY", uchNationenAktiv},
                          {"ID_T_NATIONEN_ENTRY", uchNationenEintrit},
                          {"BEMERKUNG", ucrBemerkung}
                           })

        ids = New List(Of Integer)
        For idx = 0 To dtProdukt.Rows.Count - 1
            ids.Add(CInt(dtProdukt.Rows(idx)("ID")))
        Next

        ' The grids show copies, so their rows are brought into the master tables first. A new row
        ' (negative ID) is inserted as 0, and ExecuteFormatSQL hands its new ID back, which its
        ' producers then take. A deleted product takes its producers with it.
        SyncGridRows(TryCast(gcProdukt.DataSource, DataTable), dtProdukt)
        SyncGridRows(TryCast(gcProduktProducent.DataSource, DataTable), dtProduktProducent)
        ' Loops over the master table, not the grid copy, so rows flagged deleted are reached too.
        For Each drProdukt As DataRow In dtProdukt.Rows
            ' A temporary ID is turned into 0, so the product is inserted (e.g. -2 becomes 0 while
            ' 17 stays 17).
            Dim idProdukt As Integer = Math.Max(CInt(drProdukt("ID")), 0)
            If CBool(drProdukt("IS_DELETED")) Then
                ' A deleted row with a temporary ID was never stored, so there is nothing to
                ' remove.
                If idProdukt > 0 Then C_EUDR.Delete_Produkt(idProdukt)
                Continue For
            End If
            LanviVo.C_Layout.ExecuteFormatSQL("EUDR_PRODUKT", "ID", idProdukt,
                New Object(,) {{"ID_EUDR_KOPF", IdKopf}, {"NHM_NUMMER", drProdukt("NHM_NUMMER")}, {"BESCHREIBUNG", drProdukt("BESCHREIBUNG")},
                               {"MASSE_KG", drProdukt("MASSE_KG")}, {"MASSE_FM", drProdukt("MASSE_FM")}, {"MENGE", drProdukt("MENGE")},
                               {"MENGE_EINHEIT_NUMMER", drProdukt("MENGE_EINHEIT_NUMMER")}, {"GEO_OBJEKTE_SICHTBAR", drProdukt("GEO_OBJEKTE_SICHTBAR")}})
            ' Producers are matched on the product's original ID, temporary ones included (e.g.
            ' "ID_EUDR_PRODUKT = -2"), because InitNewRow stamped that ID on new producers.
            For Each drProducent As DataRow In dtProduktProducent.Select("ID_EUDR_PRODUKT = " & CInt(drProdukt("ID")))
                Dim idProducent As Integer = Math.Max(CInt(drProducent("ID")), 0)
                If CBool(drProducent("IS_DELETED")) Then
                    If idProducent > 0 Then C_EUDR.Delete_ProduktProducent(idProducent)
                    Continue For
                End If
                LanviVo.C_Layout.ExecuteFormatSQL("EUDR_PRODUKT_PRODUZENT", "ID", idProducent,
                    New Object(,) {{"ID_EUDR_PRODUKT", idProdukt}, {"NAME", drProducent("NAME")}, {"ID_T_NATIONEN", drProducent("ID_T_NATIONEN")},
                                   {"BESCHREIBUNG", drProducent("BESCHREIBUNG")}})
            Next
        Next
        ' The reload gives the new rows their stored IDs, so a further save updates them.
        RefreshData()

        ' Returns the control to view mode once everything is written and reloaded.
        Me.EnableButtons(True)
        Return IdKopf

    End Function

    ''' <summary>
    ''' Switches to edit mode and always returns True.
    ''' </summary>
    Function ActionEdit(ByVal isNew As Boolean) As Boolean

        EnableButtons(False)
        uctReferenznummer.Focus()

        Return True

    End Function

    ''' <summary>
    ''' The reload throws away all edits, including rows flagged deleted or added with temporary
    ''' IDs.
    ''' </summary>
    Sub ActionEditCancel()

        Me.EnableButtons(True)
        Me.RefreshData()

    End Sub

    ''' <summary>
    ''' Stores the control layout and always returns True.
    ''' </summary>
    Function Closing() As Boolean

        LanviVo.C_Position.SaveUctDX(Me, New DevExpress.XtraGrid.GridControl() {})

        Return True

    End Function

#Region " Utils "

    ''' <summary>
    ''' Fills the lookup editors: both nation lookups use the same list of allowed nations ordered
    ''' by LDNR, and the activity query also returns STANDART as _STANDART.
    ''' </summary>
    Private Sub ValueData()
        LanviVo.C_Comm.uchSQL(uchNationenAktiv, "SELECT T_NATIONEN.ID,T_NATIONEN.KURZ_NATIO,T_NATIONEN.LANG FROM T_NATIONEN WHERE T_NATIONEN.UNZULASSIG=0 ORDER BY T_NATIONEN.LDNR")
        LanviVo.C_Comm.uchSQL(uchNationenEintrit, "SELECT T_NATIONEN.ID,T_NATIONEN.KURZ_NATIO,T_NATIONEN.LANG FROM T_NATIONEN WHERE T_NATIONEN.UNZULASSIG=0 ORDER BY T_NATIONEN.LDNR")
        LanviVo.C_Comm.uchSQL(uchAktivitat, "SELECT T_ACTIVITY_TYPE.ID,T_ACTIVITY_TYPE.KURZ,T_ACTIVITY_TYPE.LANG , ISNULL(T_ACTIVITY_TYPE.STANDART,0) _STANDART FROM T_ACTIVITY_TYPE WHERE T_ACTIVITY_TYPE.UNZULASSIG=0 ORDER BY T_ACTIVITY_TYPE.LDNR")

        LanviVo.C_Comm.uchSQL(uchAclOrg, C_Uni.SQL_ACL_USER_ALL)

    End Sub


    ''' <summary>
    ''' The UUID takes precedence: when it is filled, only the UUID must be unique. Otherwise the
    ''' pair of reference and verification number must be. The header's own ID is excluded, so
    ''' saving an unchanged header again does not clash with itself.
    ''' </summary>
    Private Function CheckUniq(referenznummer As String, verifizierungsnummer As String, uuid As String) As Boolean
        If Not String.IsNullOrEmpty(uuid) Then
            If DorlaVex.C_Data.Table("SELECT COUNT(UUID) CNT FROM EUDR_KOPF WHERE UUID =" & CalbeTra.CommExtensions.ExtensionsSQL.ToSQL(uuid) & " and ID <>" & IdKopf).Rows(0)(0) > 0 Then
                Return False
            End If
        Else
            If DorlaVex.C_Data.Table("SELECT COUNT(ID) CNT FROM EUDR_KOPF WHERE REFERENZNUMMER =" & CalbeTra.CommExtensions.ExtensionsSQL.ToSQL(referenznummer) & " and VERIFIZIERUNGSNUMMER =" & CalbeTra.CommExtensions.ExtensionsSQL.ToSQL(verifizierungsnummer) & " and ID <>" & IdKopf).Rows(0)(0) > 0 Then
                Return False
            End If
        End If

        Return True
    End Function

    ''' <summary>
    ''' Returns True when the UUID is filled, or when both numbers are filled. For example ("R1",
    ''' "", "") gives False and ("", "", "U1") gives True.
    ''' </summary>
    Public Function CheckRequired(referenznummer As String, verifizierungsnummer As String, uuid As String) As Boolean
        If Not String.IsNullOrEmpty(uuid) Then
            Return True
        Else
            If Not String.IsNullOrEmpty(referenznummer) AndAlso Not String.IsNullOrEmpty(verifizierungsnummer) Then
                Return True
            Else
                Return False
            End If
        End If
    End Function

    ''' <summary>
    ''' Sets editors per field and then a fixed layout. The ID column shows the delete button and
    ''' cannot take focus, so tabbing skips it, and GEO_OBJEKTE_SICHTBAR keeps the grid's default
    ''' editor.
    ''' </summary>
    Private Sub SetColumn_Produkt()

        With gvProdukt

            For i = 0 To .Columns.Count - 1
                Select Case .Columns(i).FieldName
                    Case "ID"
                        .Columns(i).Caption = colString("11")
                        .Columns(i).ColumnEdit = JalviVia.C_GridDX.FormatButtonEdit("DELETE", Function() ButtonDeleteProduktClick())
                        .Columns(i).OptionsColumn.AllowFocus = False
                        .Columns(i).OptionsColumn.TabStop = False
                    Case "NHM_NUMMER"
                        .Columns(i).ColumnEdit = JalviVia.C_GridDX.FormatColText(8)
                    Case "BESCHREIBUNG"
                        .Columns(i).ColumnEdit = JalviVia.C_GridDX.FormatColText(75)
                    Case "MASSE_KG"
                        .Columns(i).ColumnEdit = JalviVia.C_GridDX.FormatColNum("###,###,##0")
                    Case "MASSE_FM"
                        .Columns(i).ColumnEdit = JalviVia.C_GridDX.FormatColNum("###,###,##0.000")
                    Case "MENGE"
                        .Columns(i).ColumnEdit = JalviVia.C_GridDX.FormatColNum("###,###,##0.000")
                    Case "MENGE_EINHEIT_NUMMER"
                        .Columns(i).ColumnEdit = JalviVia.C_GridDX.FormatColNum("###,###,##0")
                    Case "GEO_OBJEKTE_SICHTBAR"
                    Case "ID_EUDR_KOPF", "IS_DELETED"
                        .Columns(i).Visible = False
                        .Columns(i).OptionsColumn.ShowInCustomizationForm = False
                End Select

            Next

        End With

        'Set GridView Columns Layout per Code
        Dim gvColFix As New List(Of String)({
                                            "ID",
                                            "NHM_NUMMER",
                                            "BESCHREIBUNG",
                                            "MASSE_KG",
                                            "MASSE_FM",
                                            "MENGE",
                                            "MENGE_EINHEIT_NUMMER",
                                            "GEO_OBJEKTE_SICHTBAR"
                                            })

        'Set visible false to all columns
        For idx = 0 To gvProdukt.Columns.Count - 1
            ' Everything is hidden first, so only the fields in the list appear, in list order.
            ' ID_EUDR_KOPF and IS_DELETED stay hidden.
            gvProdukt.Columns(idx).Visible = False
        Next
        'Set Visible to specific columns
        For idx = 0 To gvColFix.Count - 1
            ' A listed field that the bound table lacks is skipped instead of failing.
            If gvProdukt.Columns(gvColFix(idx)) IsNot Nothing Then
                gvProdukt.Columns(gvColFix(idx)).VisibleIndex = idx
                gvProdukt.Columns(gvColFix(idx)).Visible = True
            End If
        Next

    End Sub

    ''' <summary>
    ''' Same scheme as the product grid: delete button on ID, nation lookup, and every other ID_
    ''' column hidden.
    ''' </summary>
    Private Sub SetColumn_Producent()

        With gvProduktProducent
            For i = 0 To .Columns.Count - 1
                Select Case .Columns(i).FieldName
                    Case "ID"
                        .Columns(i).Caption = colString("11")
                        .Columns(i).ColumnEdit = JalviVia.C_GridDX.FormatButtonEdit("DELETE", Function() ButtonDeleteProducentClick())
                        .Columns(i).OptionsColumn.AllowFocus = False
                        .Columns(i).OptionsColumn.TabStop = False
                    Case "NAME"
                        .Columns(i).ColumnEdit = JalviVia.C_GridDX.FormatColText(8)
                    Case "ID_T_NATIONEN"
                        ' KURZ_NATIO is aliased to KURZ because the lookup displays the KURZ
                        ' field.
                        Dim cSQL As String = "SELECT T_NATIONEN.ID,T_NATIONEN.KURZ_NATIO KURZ,T_NATIONEN.LANG FROM T_NATIONEN WHERE T_NATIONEN.UNZULASSIG=0 ORDER BY T_NATIONEN.LDNR"
                        .Columns(i).ColumnEdit = JalviVia.C_GridDX.FormatLookUpEdit(DorlaVex.C_Data.Table(cSQL), "KURZ")
                    Case "BESCHREIBUNG"
                        .Columns(i).ColumnEdit = JalviVia.C_GridDX.FormatColText(150)
                    Case "IS_DELETED"
                        .Columns(i).Visible = False
                        .Columns(i).OptionsColumn.ShowInCustomizationForm = False
                    Case Else
                        If .Columns(i).FieldName.StartsWith("ID_") Then
                            .Columns(i).Visible = False
                            .Columns(i).OptionsColumn.ShowInCustomizationForm = False
                        End If
                End Select
            Next
        End With

        'Set GridView Columns Layout per Code
        Dim gvColFix As New List(Of String)({
                                            "ID",
                                            "NAME",
                                            "ID_T_NATIONEN",
                                            "BESCHREIBUNG"
                                            })

        'Set visible false to all columns
        For idx = 0 To gvProduktProducent.Columns.Count - 1
            gvProduktProducent.Columns(idx).Visible = False
        Next
        'Set Visible to specific columns
        For idx = 0 To gvColFix.Count - 1
            If gvProduktProducent.Columns(gvColFix(idx)) IsNot Nothing Then
                gvProduktProducent.Columns(gvColFix(idx)).VisibleIndex = idx
                gvProduktProducent.Columns(gvColFix(idx)).Visible = True
            End If
        Next
    End Sub

#End Region

#Region " Produkt: Helper "

    ''' <summary>
    ''' Only works while the grid is editable, and returns False otherwise. A negative handle means
    ''' the new-item row, so the unfinished entry is just cancelled. For a real row, both grids are
    ''' synced first so pending edits survive the rebind, then the product and its producers are
    ''' flagged deleted in the master tables.
    ''' </summary>
    Private Function ButtonDeleteProduktClick()
        If gvProdukt.OptionsBehavior.Editable Then
            If gvProdukt.FocusedRowHandle < 0 Then
                gvProdukt.CloseEditor()
                gvProdukt.CancelUpdateCurrentRow()
                Return True
            Else
                SyncGridRows(TryCast(gcProdukt.DataSource, DataTable), dtProdukt)
                SyncGridRows(TryCast(gcProduktProducent.DataSource, DataTable), dtProduktProducent)
                SetProduktDeleted(getGridFocusedRowId(gvProdukt))
                gvProdukt.DeleteRow(gvProdukt.FocusedRowHandle)
                RefreshGrid_Produkt()
                Return True
            End If
        End If
        Return False
    End Function

    'Utility to get FocusedRowId in the current gridview
    Private Function getGridFocusedRowId(ByVal view As GridView) As Integer
        ' Returns the ID of the focused data row, which is negative for an unsaved row (e.g. -3),
        ' or 0 when no data row is focused, including the new-item row.
        If view.FocusedRowHandle >= 0 Then
            Return Convert.ToInt32(CalbeTra.c_format.to_decimal(view.GetDataRow(view.FocusedRowHandle)("ID").ToString()))
        End If
        Return 0
    End Function

    'Copies the rows shown in a grid copy back into its master table, matched by ID
    Private Sub SyncGridRows(ByVal dtGrid As DataTable, ByVal dtTarget As DataTable)
        If dtGrid Is Nothing OrElse dtTarget Is Nothing Then Return
        For Each gridRow As DataRow In dtGrid.Rows
            ' Rows removed from a grid copy are skipped, because deletion is recorded through
            ' IS_DELETED in the master table rather than by removing rows.
            If gridRow.RowState = DataRowState.Deleted OrElse gridRow.RowState = DataRowState.Detached OrElse IsDBNull(gridRow("ID")) Then Continue For
            Dim id As Integer = CInt(gridRow("ID"))
            ' Matched by ID, and a row not found is one typed into the grid with a temporary ID,
            ' so it is appended. Copying ItemArray works because the grid tables are copies of the
            ' master tables with the same columns.
            Dim target As DataRow = dtTarget.AsEnumerable().FirstOrDefault(Function(w) Not IsDBNull(w("ID")) AndAlso w.Field(Of Integer)("ID") = id)
            If target Is Nothing Then
                target = dtTarget.NewRow()
                target.ItemArray = gridRow.ItemArray
                ' New grid rows start with DBNull here, and the grid filters read this column as
                ' Boolean.
                If IsDBNull(target("IS_DELETED")) Then target("IS_DELETED") = False
                dtTarget.Rows.Add(target)
            Else
                target.ItemArray = gridRow.ItemArray
                If IsDBNull(target("IS_DELETED")) Then target("IS_DELETED") = False
            End If
        Next
    End Sub


#End Region

#Region " EUDR Produkt: Helper "

    ''' <summary>
    ''' Only the in-memory flag is set. The database changes at save.
    ''' </summary>
    Private Sub SetProduktDeleted(ByVal pIdItem As Integer)
        ' IDs other than 0 are marked, temporary negative IDs included.
        If Not dtProdukt Is Nothing AndAlso dtProdukt.Rows.Count <> 0 AndAlso pIdItem <> 0 Then
            Dim rows As List(Of DataRow) = dtProdukt.AsEnumerable().Where(Function(w) w.Field(Of Integer)("ID") = pIdItem).ToList()
            For Each r As DataRow In rows
                r("IS_DELETED") = True
                'Set Producer deleted
                If Not IsDBNull(r("ID")) Then
                    SetProducentDeletedByProdukt(r("ID"))
                End If
            Next
            ' Leaves the flagged rows unchanged in state. The save goes by the flag and the ID,
            ' not by the row state.
            dtProdukt.AcceptChanges()
        End If
    End Sub

#End Region

#Region " EUDR Produkt Producer: Helper "

    ''' <summary>
    ''' An ID of 0 (no focused row) marks nothing.
    ''' </summary>
    Private Sub SetProducentDeleted(ByVal pIdItem As Integer)
        If Not dtProduktProducent Is Nothing AndAlso dtProduktProducent.Rows.Count <> 0 AndAlso pIdItem <> 0 Then
            Dim row As List(Of DataRow) = dtProduktProducent.AsEnumerable().Where(Function(w) w.Field(Of Integer)("ID") = pIdItem).ToList()
            For Each r As DataRow In row
                r("IS_DELETED") = True
            Next
            dtProduktProducent.AcceptChanges()
        End If
    End Sub

    ''' <summary>
    ''' Works with temporary IDs too, so the unsaved producers of an unsaved product (e.g. product
    ''' -1) are flagged as well.
    ''' </summary>
    Private Sub SetProducentDeletedByProdukt(ByVal pIdProdukt As Integer)
        If Not dtProduktProducent Is Nothing AndAlso dtProduktProducent.Rows.Count <> 0 AndAlso pIdProdukt <> 0 Then
            Dim rows As List(Of DataRow) = dtProduktProducent.AsEnumerable().Where(Function(w) w.Field(Of Integer)("ID_EUDR_PRODUKT") = pIdProdukt).ToList()
            For Each r As DataRow In rows
                'Set Producer deleted
                If Not IsDBNull(r("ID")) Then
                    SetProducentDeleted(r("ID"))
                End If
            Next
        End If
    End Sub

#End Region

#Region " EUDR Produkt Producer: Helper "

    ''' <summary>
    ''' Like the product delete, but without a sync. A producer that never reached the master table
    ''' finds nothing to flag, so it simply disappears with its grid row.
    ''' </summary>
    Private Function ButtonDeleteProducentClick()
        If gvProduktProducent.OptionsBehavior.Editable Then
            If gvProduktProducent.FocusedRowHandle < 0 Then
                gvProduktProducent.CloseEditor()
                gvProduktProducent.CancelUpdateCurrentRow()
                Return True
            Else
                SetProducentDeleted(getGridFocusedRowId(gvProduktProducent))
                gvProduktProducent.DeleteRow(gvProduktProducent.FocusedRowHandle)
                Return True
            End If
        End If
        Return False
    End Function

#End Region

#Region " Produkte "

    ''' <summary>
    ''' Binds a copy that holds only the rows not flagged deleted. CopyToDataTable is only called on
    ''' a non-empty list, and otherwise the empty Clone keeps the columns. Tag True during the bind
    ''' makes the focus-change handler skip, and the producers are then bound explicitly for the new
    ''' focus.
    ''' </summary>
    Private Sub RefreshGrid_Produkt()
        Dim dtSource As DataTable = dtProdukt.Clone()
        If dtProdukt.Rows.Count > 0 Then
            Dim rows As List(Of DataRow) = dtProdukt.AsEnumerable().Where(Function(w) w.Field(Of Boolean)("IS_DELETED") = False).ToList()
            If rows.Count > 0 Then
                dtSource = rows.CopyToDataTable()
            End If
        End If

        gvProdukt.Tag = True
        gcProdukt.DataSource = dtSource
        gvProdukt.Tag = False
        gvProdukt.ClearGrouping()
        gcProdukt.ForceInitialize()
        RefreshGrid_Producent(getGridFocusedRowId(gvProdukt))
    End Sub

#End Region

#Region " EUDR Produkt Producer "

    ''' <summary>
    ''' Yields -1, -2, ... shared by both grids, so product and producer temporary IDs never repeat
    ''' before the next RefreshData (e.g. product -1, then its producer -2).
    ''' </summary>
    Private Function getNewId() As Integer
        tmpNewID -= 1
        Return tmpNewID
    End Function

    'Utility to get Datasource for the EUDR Producer Grid
    Private Function getDatasourceProducent(ByVal pIdProdukt As Integer) As DataTable
        ' Returns a copy with only the non-deleted producers of the given product, keeping the
        ' columns even when none match.
        Dim dtSource As DataTable = dtProduktProducent.Clone()

        If dtProduktProducent.Rows.Count > 0 Then
            Dim rows As List(Of DataRow) = dtProduktProducent.AsEnumerable().Where(Function(w) w.Field(Of Boolean)("IS_DELETED") = False AndAlso w.Field(Of Integer)("ID_EUDR_PRODUKT") = pIdProdukt).ToList()
            If rows.Count > 0 Then
                dtSource = rows.CopyToDataTable()
            End If
        End If

        Return dtSource
    End Function

#End Region

#Region " Refresh Grid: Produkt Producer "

    Private Sub RefreshGrid_Producent(ByVal pIdProdukt As Integer)
        ' Tag True also makes producer row validation pass, so the rebind is not blocked by an
        ' incomplete row.
        gvProduktProducent.Tag = True
        gcProduktProducent.DataSource = getDatasourceProducent(pIdProdukt)
        gvProduktProducent.Tag = False
        gvProduktProducent.ClearGrouping()
        gcProduktProducent.ForceInitialize()
    End Sub

#End Region

#Region " Events "

    Private Sub gvProdukt_FocusedRowChanged(sender As Object, e As Views.Base.FocusedRowChangedEventArgs) Handles gvProdukt.FocusedRowChanged
        ' Skips while RefreshGrid_Produkt is rebinding, since it binds the producers itself.
        If Not gvProdukt.Tag Is Nothing AndAlso CBool(gvProdukt.Tag) Then
            Return
        End If
        ' Commits the edited product row before the producer grid is replaced.
        gvProdukt.UpdateCurrentRow()
        ' Keeps the producer rows of the product being left in the master table before the rebind.
        SyncGridRows(TryCast(gcProduktProducent.DataSource, DataTable), dtProduktProducent)
        RefreshGrid_Producent(getGridFocusedRowId(gvProdukt))
    End Sub

#Region " Validation "

    ''' <summary>
    ''' Returns False on the first blank field among NHM_NUMMER, BESCHREIBUNG and MASSE_KG, marking
    ''' that column with the error text.
    ''' </summary>
    Private Function ValidDataRowProdukt(rowIndex As Integer) As Boolean
        For idx = 0 To gvProdukt.Columns.Count - 1
            Select Case gvProdukt.Columns(idx).FieldName
                Case "NHM_NUMMER", "BESCHREIBUNG", "MASSE_KG"
                    If gvProdukt.GetRowCellValue(rowIndex, gvProdukt.Columns(idx).FieldName) Is Nothing OrElse gvProdukt.GetRowCellValue(rowIndex, gvProdukt.Columns(idx).FieldName).ToString = "" Then
                        gvProdukt.SetColumnError(gvProdukt.Columns(idx), colString("2698"))  ' Bitte Wert eingeben
                        Return False
                    End If
            End Select
        Next
        Return True
    End Function

    Private Function ValidDataRowProduktProducent(rowIndex As Integer) As Boolean

        ' Validation is skipped while the grid is being rebound.
        If gvProduktProducent.Tag = True Then
            Return True
        End If

        ' NAME and the nation are required for each producer.
        For idx = 0 To gvProduktProducent.Columns.Count - 1
            Select Case gvProduktProducent.Columns(idx).FieldName
                Case "NAME", "ID_T_NATIONEN"
                    If gvProduktProducent.GetRowCellValue(rowIndex, gvProduktProducent.Columns(idx).FieldName) Is Nothing OrElse gvProduktProducent.GetRowCellValue(rowIndex, gvProduktProducent.Columns(idx).FieldName).ToString = "" Then
                        gvProduktProducent.SetColumnError(gvProduktProducent.Columns(idx), colString("2698"))  ' Bitte Wert eingeben
                        Return False
                    End If
            End Select
        Next
        Return True
    End Function

    Private Sub gvProdukt_InvalidRowException(sender As Object, e As DevExpress.XtraGrid.Views.Base.InvalidRowExceptionEventArgs) Handles gvProdukt.InvalidRowException, gvProduktProducent.InvalidRowException
        ' Suppresses the grid's own error dialog for both grids, so the column error stays visible
        ' and the row keeps focus.
        e.ExceptionMode = DevExpress.XtraEditors.Controls.ExceptionMode.NoAction
    End Sub

    Private Sub gvProdukt_ValidateRow(sender As Object, e As Views.Base.ValidateRowEventArgs) Handles gvProdukt.ValidateRow
        ' An invalid row cannot be left, and a valid one is committed at once.
        e.Valid = ValidDataRowProdukt(e.RowHandle)
        If e.Valid Then
            gvProdukt.UpdateCurrentRow()
        End If
    End Sub

    Private Sub gvProduktProducent_ValidateRow(sender As Object, e As Views.Base.ValidateRowEventArgs) Handles gvProduktProducent.ValidateRow
        e.Valid = ValidDataRowProduktProducent(e.RowHandle)
        If e.Valid Then
            gvProduktProducent.UpdateCurrentRow()
        End If
    End Sub

#End Region

    Private Sub gvProdukt_InitNewRow(sender As Object, e As Views.Grid.InitNewRowEventArgs) Handles gvProdukt.InitNewRow
        ' Gives each new product a temporary negative ID, used to link producers until the save
        ' stores it.
        gvProdukt.SetRowCellValue(e.RowHandle, "ID", getNewId())
    End Sub

    Private Sub gvProduktProducent_InitNewRow(sender As Object, e As Views.Grid.InitNewRowEventArgs) Handles gvProduktProducent.InitNewRow
        gvProduktProducent.SetRowCellValue(e.RowHandle, "ID", getNewId())
        ' Links the new producer to the focused product, whose ID may be temporary. With no
        ' product focused the link is 0.
        gvProduktProducent.SetRowCellValue(e.RowHandle, "ID_EUDR_PRODUKT", getGridFocusedRowId(gvProdukt))
    End Sub

    Private Sub gvProdukt_RowUpdated(sender As Object, e As Views.Base.RowObjectEventArgs) Handles gvProdukt.RowUpdated

    End Sub

#End Region

End Class
