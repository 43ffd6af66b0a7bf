' Shows and edits, in a DevExpress grid, which T_HABART type is assigned to each address category
' of one header, as one tab behind IHabTabControls. Run loads the column captions, puts the grid
' in view mode and loads the rows. RefreshData binds the grid to a stored-procedure result and
' shapes its columns. EnableButtons switches between view and edit mode. ActionSave writes the
' grid back by updating rows in place, reusing or inserting IDs and deleting leftover ones, then
' reloads.
Imports LanreTo
Imports ObneZo.WfpNGconstants
Imports LanviVo
Imports LanviVo.C_Layout
Imports CalbeTra
Imports JalviVia
Imports JalviVia.C_GridDX
Imports DorlaVex.C_Data
Imports Microsoft.Data.SqlClient
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views
Imports DevExpress.XtraGrid.Views.Grid
Imports WfpLocCore
Imports WfpLocCore.C_Loc
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports ObneZo.ObneZo.C_HabFormula
Imports DorlaVex

Public Class ucHabVermZuordnung
    Inherits DevExpress.XtraEditors.XtraUserControl
    Implements IHabTabControls
    ''' <summary>
    ''' Header key used as the procedure parameter in RefreshData and written as ID_HAB_KOPF into
    ''' every row ActionSave stores.
    ''' </summary>
    Private _Id_HabKopf As Integer = 0
    Private _IsReadOnly As Boolean = False
    Private _IsChanged As Boolean = False
    Private _TabName As String = ""
    Private bolEditMode As Boolean = False
    ''' <summary>
    ''' Supplies the form-wide read-only flag used by IsReadOnly and the item ID that Run tries to
    ''' focus.
    ''' </summary>
    Private frmParameter As C_HabFormParameter
    ''' <summary>
    ''' Caption texts keyed "727", "431" and "442". It stays Nothing until Run fills it, so
    ''' RefreshData must not be called before Run.
    ''' </summary>
    Private ColString As Collection = Nothing

    Public Sub New(ByVal pfrmParameter As C_HabFormParameter)

        ' Dieser Aufruf ist für den Designer.
        InitializeComponent()

        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.
        frmParameter = pfrmParameter

    End Sub
#Region "Eigenschaften"

    '========================================================================================================
    <System.ComponentModel.DesignerSerializationVisibility(ComponentModel.DesignerSerializationVisibility.Hidden)>
    Public Property IdHabKopf As Integer Implements IHabTabControls.IdHabKopf
        Get
            Return _Id_HabKopf
        End Get
        Set(value As Integer)
            _Id_HabKopf = value
        End Set
    End Property

    '========================================================================================================
    <System.ComponentModel.DesignerSerializationVisibility(ComponentModel.DesignerSerializationVisibility.Hidden)>
    Public Property IsReadOnly As Boolean Implements IHabTabControls.IsReadOnly
        Get
            ' Read-only if either the form-wide flag or this tab's own flag is set; the setter
            ' changes only the local flag.
            Return frmParameter.IsReadOnlyMain Or _IsReadOnly
        End Get
        Set(value As Boolean)
            _IsReadOnly = value
        End Set
    End Property

    '========================================================================================================
    <System.ComponentModel.DesignerSerializationVisibility(ComponentModel.DesignerSerializationVisibility.Hidden)>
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
            Return IdHabKopf
        End Get
    End Property
#End Region
#Region "Ereignisse"

    Public Event OnButtonCloseClick() Implements IHabTabControls.OnButtonCloseClick

    Public Event OnButtonCancelEditClick() Implements IHabTabControls.OnButtonCancelEditClick

    Public Event OnButtonSaveClick(pIdItem As Integer) Implements IHabTabControls.OnButtonSaveClick

    Public Event OnCustomAction As LanreTo.DataAction Implements IHabTabControls.OnCustomAction

#End Region


    Public Sub Run() Implements IHabTabControls.Run

        ' Must come before RefreshData, which reads column captions and lookup headers from this
        ' collection.
        ColString = LoadColString(0, "727,431,442", "")

        'Bindungen laden
        ValueData()
        ' Starts in view mode, so the grid is not editable until ActionEdit is called.
        EnableButtons(True)
        RefreshData(frmParameter.ID_Item)

    End Sub

    Public Function RefreshData(ByVal pIdItem As Integer) As DataTable Implements IHabTabControls.RefreshData
        Dim dtTable As DataTable
        Dim SQLStatement As String = "wfp_HAB_KOPF_KAT_ADRESS_HABART_SEL"

        ' The pIdItem argument is not part of the query; the rows always belong to IdHabKopf, and
        ' pIdItem only chooses the focused row.
        Dim arPar() As SqlParameter = {ParBindInt32("pIdHabKopf", IdHabKopf)}

        dtTable = Table(SQLStatement, arPar)
        gcVermZuord.DataSource = dtTable

        With gvVermZuord
            For i As Integer = 0 To .Columns.Count - 1
                ' Only the category text and type columns stay visible. Every other column,
                ' including ID, is hidden and kept out of the customization form, yet ActionSave
                ' can still read it.
                Select Case .Columns(i).FieldName
                    Case "T_KAT_ADRESS_LANG"
                        .Columns(i).Caption = ColString("727")
                        .Columns(i).OptionsColumn.AllowEdit = False
                    Case "ID_T_HABART"
                        ' The lookup lists every T_HABART row not flagged UNZULASSIG, plus a
                        ' leading ID 0 entry with empty texts whose NULL sort key places it first.
                        ' ID 0 means no type, and ActionSave does not store such rows.
                        .Columns(i).Caption = ColString("431")
                        'ComboBox füllen
                        .Columns(i).ColumnEdit = FormatLookUpEdit(Table("SELECT A.ID,A.KURZ AS '" & ColString("431") & "',A.LANG AS '" & ColString("442") & "' FROM (SELECT 0 AS ID, NULL AS KURZ, NULL AS LANG ,NULL AS LDNR UNION ALL SELECT ID,KURZ,LANG,LDNR FROM T_HABART WHERE ISNULL(UNZULASSIG,0) = 0) A ORDER BY LDNR"))
                        .Columns(i).OptionsColumn.AllowEdit = True
                    Case Else
                        .Columns(i).Visible = False
                        .Columns(i).OptionsColumn.ShowInCustomizationForm = False
                End Select
            Next
            'Störende Eigenschaften anpassen
            .GridControl.ForceInitialize()
            .OptionsSelection.EnableAppearanceFocusedCell = False
            If pIdItem <> 0 Then
                Dim iListindex As Integer
                ' The search starts at row handle 0, the default of iListindex, and matches the ID
                ' column's display text against pIdItem. It returns Integer.MinValue when nothing
                ' matches, which leaves the focus unchanged.
                iListindex = .LocateByDisplayText(iListindex, .Columns("ID"), pIdItem)
                If iListindex <> Integer.MinValue Then
                    .FocusedRowHandle = iListindex
                End If
            End If
        End With
        Return dtTable
    End Function

    ''' <summary>
    ''' Kopft die Daten aus Lookuptables in Controls
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub ValueData() Implements IHabTabControls.ValueData

    End Sub

    ''' <summary>
    ''' Schaltet die Controls je nach Modus disabled/enabled
    ''' </summary>
    ''' <param name="Value">
    ''' TRUE   - Controls können nicht bearbeitet werden, Bindngsquellen unlocked, In Multible Schaltung ist die zugehörende 
    '''           Checkbox disabled
    ''' FALSE  - Controls können bearbeitet werden, Check status wird berücksichtigt falls enable nötig
    ''' </param>
    ''' <remarks></remarks>
    Public Sub EnableButtons(ByVal Value As Boolean) Implements IHabTabControls.EnableButtons
        ' Value True means view mode, so edit mode is its inverse; IsEditMode reports this flag.
        bolEditMode = Not (Value)

        gvVermZuord.OptionsBehavior.Editable = Not Value
        gvVermZuord.OptionsSelection.EnableAppearanceFocusedCell = Not Value

    End Sub

    Public Sub ActionEditCancel() Implements IHabTabControls.ActionEditCancel
        'Werte zurücksetzen
        EnableButtons(True)
        ' Reloading from the database discards grid edits that were never saved.
        RefreshData(IdHabKopf)
    End Sub

    Public Function Closing() As Boolean Implements IHabTabControls.Closing
        ' This tab never blocks closing, even with unsaved grid edits.
        Return True
    End Function

    Public Function ActionSave() As Integer Implements IHabTabControls.ActionSave
        ' Collects every existing row ID. IDs still in it after both passes have no row with a
        ' type and are deleted at the end.
        Dim arList As New ArrayList   'enthält alle IDs
        Dim arListUpd As New ArrayList  'Enthält alle Updatierten IDs

        ' Commits the value of an open cell editor to the row so the loops below read it.
        gvVermZuord.CloseEditor()

        For i As Integer = 0 To gvVermZuord.RowCount - 1
            If Not IsDBNull(gvVermZuord.GetRowCellValue(i, "ID")) Then
                arList.Add(gvVermZuord.GetRowCellValue(i, "ID"))
            End If
        Next
        ' With no existing IDs there is nothing to update in place, and the second pass inserts
        ' every row that has a type.
        If arList.Count = 0 Then

        Else
            For i As Integer = 0 To gvVermZuord.RowCount - 1
                If Not IsDBNull(gvVermZuord.GetRowCellValue(i, "ID")) Then
                    ' First pass: a row that already has an ID and a nonzero type keeps its ID and
                    ' is rewritten with its current values.
                    If Not IsDBNull(gvVermZuord.GetRowCellValue(i, "ID_T_HABART")) AndAlso gvVermZuord.GetRowCellValue(i, "ID_T_HABART") <> 0 Then
                        ' UPDATE
                        Dim iID As Integer

                        iID = Me.gvVermZuord.GetRowCellValue(i, "ID")
                        ExecuteFormatSQL("HAB_KOPF_KAT_ADRESS_HABART", "ID", iID, {{"ID_HAB_KOPF", IdHabKopf}, {"ID_T_KAT_ADRESS", gvVermZuord.GetRowCellValue(i, "ID_T_KAT_ADRESS")}, {"ID_T_HABART", gvVermZuord.GetRowCellValue(i, "ID_T_HABART")}})

                        ' Moving the ID from arList to arListUpd keeps it from being reused or
                        ' deleted later.
                        arList.Remove(iID)
                        arListUpd.Add(iID)
                    End If
                End If
            Next

        End If

        ' Second pass: it handles rows with a type that the first pass skipped, which are rows
        ' without an ID. Example: rows A (ID 5, type 2), B (ID 6, type 0) and C (no ID, type 3)
        ' give arList {5,6}. The first pass updates 5, leaving {6}. Here C is written into row 6
        ' and arList ends empty, so nothing is deleted.
        For i As Integer = 0 To gvVermZuord.RowCount - 1
            If Not IsDBNull(gvVermZuord.GetRowCellValue(i, "ID")) AndAlso arListUpd.Contains(gvVermZuord.GetRowCellValue(i, "ID")) Then
                ' Bereits upgedatet in der Liste
            ElseIf Not IsDBNull(gvVermZuord.GetRowCellValue(i, "ID_T_HABART")) AndAlso gvVermZuord.GetRowCellValue(i, "ID_T_HABART") <> 0 Then
                ' A new row is inserted only when no spare ID remains. Otherwise the first spare
                ' ID is overwritten with this row's values and taken out of the list.
                If arList.Count = 0 Then
                    'Insert
                    ExecuteSQL("wfp_HAB_KOPF_KAT_ADRESS_HABART_INS", New SqlParameter() {
                          ParBindInt32("ID_HAB_KOPF", Me.IdHabKopf),
                          ParBindInt32("ID_T_KAT_ADRESS", gvVermZuord.GetRowCellValue(i, "ID_T_KAT_ADRESS")),
                          ParBindInt32("ID_T_HABART", If(IsDBNull(gvVermZuord.GetRowCellValue(i, "ID_T_HABART")), Nothing, gvVermZuord.GetRowCellValue(i, "ID_T_HABART")))
                        })

                    'Update
                Else
                    ExecuteFormatSQL("HAB_KOPF_KAT_ADRESS_HABART", "ID", arList(0), {{"ID_HAB_KOPF", IdHabKopf}, {"ID_T_KAT_ADRESS", gvVermZuord.GetRowCellValue(i, "ID_T_KAT_ADRESS")}, {"ID_T_HABART", gvVermZuord.GetRowCellValue(i, "ID_T_HABART")}})
                    arList.Remove(arList(0))
                End If
            End If
        Next
        'Alle Listeneinträge löschen die über sind
        For i As Integer = 0 To arList.Count - 1
            ' Each leftover ID is deleted in its own transaction. A failure rolls back only that
            ' delete, shows the error and lets the loop continue.
            BeginTransaction()
            Try
                ExecuteSQL("wfp_HAB_KOPF_KAT_ADRESS_HABART_DEL", New SqlParameter() {
                                ParBindInt32("ID", arList(i))
                                 })
                Commit()

            Catch ex As Exception
                C_MssgBox.Meldung("FE-GL-34{" & vbNewLine & ex.Message & "}", ucMssgBoxTyp.Fehler, "", "")
                Rollback()
            End Try
        Next
        ' The tab is marked changed and returned to view mode even if some deletes failed, and the
        ' reload shows what is actually stored.
        _IsChanged = True
        EnableButtons(True)
        RefreshData(IdHabKopf)

        Return IdHabKopf
    End Function

    Public Function ActionEdit(isNew As Boolean) As Boolean Implements IHabTabControls.ActionEdit
        ' isNew is not used; editing only unlocks the grid and its focused-cell highlight.
        EnableButtons(False)

        Return True
    End Function

    Public Function ActionDelete() As Boolean Implements IHabTabControls.ActionDelete

        Return True
    End Function

End Class
