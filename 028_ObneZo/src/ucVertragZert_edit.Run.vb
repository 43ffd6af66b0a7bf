' A user control that lists the certificates stored for one contract in a grid and mirrors the
' focused row into separate editor fields. Run is the entry point: it stores the contract id,
' prepares strings and menus, fills the grid through RefreshGrid and sets the bar buttons.
' RefreshGrid ends by calling the focused-row handler directly, so the editors reflect the grid
' even when focus did not change. The enabled state of bbiClose serves as the shared edit-mode
' flag: while it is disabled, the user cannot leave the current row.
Imports System.Data.SqlClient
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports DevExpress.Office.Utils
Imports DevExpress.Utils.Extensions
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.DXErrorProvider
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Menu
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports CalbeTra.C_Comm_GL
Imports JalviVia.C_GridDX
Imports ObraBex.ucText
Imports ObraBex.UcHelpCFG
Imports DorlaVex.C_Data
Imports MidetorLocCore.C_Loc
Imports ObneZoCom.C_Text
Imports CalneRio

Partial Public Class ucVertragZert_edit
    Inherits DevExpress.XtraEditors.XtraUserControl

    Private WithEvents badcZert As DevExpress.XtraBars.BarAndDockingController

    ''' <summary>
    ''' Returns bolChange, which Run resets to False each time it is called.
    ''' </summary>
    Public ReadOnly Property IsChanged() As Boolean
        Get
            Return bolChange
        End Get
    End Property

    ''' <summary>
    ''' Edit mode is inferred from the button state and is not kept in a separate flag, so any code
    ''' that enables or disables bbiClose also switches the mode.
    ''' </summary>
    Public ReadOnly Property IsEditing() As Boolean
        Get
            Return Not bbiClose.Enabled
        End Get
    End Property


    ''' <summary>
    ''' Call this before showing the control. IdVertrag must be set first, because RefreshGrid uses
    ''' it as the query parameter.
    ''' </summary>
    Public Sub Run(ByRef pIdVertrag As Integer, pReadOnly As Boolean, pIsNew As Boolean)
        IdVertrag = pIdVertrag
        bolReadOnly = pReadOnly

        Call LoadFormStrings(Me, True)
        With New C_FormAction(Me)
            .InitCustomActionMenu()
        End With

        bolChange = False

        uchZert.valueDataTableSQL = ""

        ' While an edit is in progress the grid is not reloaded, so the row being edited is not
        ' replaced underneath the editors.
        If Not IsEditing Then
            Call RefreshGrid(0)
        End If

        ' A new contract shows bbiWeiter in place of bbiClose. Exactly one of the two is visible.
        If pIsNew Then
            bbiWeiter.Visibility = BarItemVisibility.Always
            bbiClose.Visibility = BarItemVisibility.Never
        Else
            bbiWeiter.Visibility = BarItemVisibility.Never
            bbiClose.Visibility = BarItemVisibility.Always
        End If
        EnableButtons(Not IsEditing)
    End Sub


    ''' <summary>
    ''' pSelID is the ID value of the row to focus after reloading. Zero means no row is focused.
    ''' </summary>
    Private Sub RefreshGrid(ByVal pSelID As Integer)

        ' The grid columns are built from the result set of the stored procedure, so the loop
        ' below sees whatever columns it returns.
        gcZert.DataSource = Table("midetor_VERTRAG_ZERT_SEL", ParBindInt32("ID_VERTRAG_KOPF", IdVertrag))

        ' Moving, sorting and filtering are switched off for every column. Only the listed fields
        ' get a caption, taken from the matching editor so the header and the editor label agree.
        With gvZert
            For idx As Integer = 0 To .Columns.Count - 1
                .Columns(idx).OptionsColumn.AllowMove = False
                .Columns(idx).OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.False
                .Columns(idx).OptionsFilter.AllowFilter = False

                'Feldüberschriften bestücken

                Select Case .Columns(idx).FieldName
                    Case "T_ZERT_ARTKURZ" : .Columns(idx).Caption = uchZert.ValueCaption
                    Case "NUMMER" : .Columns(idx).Caption = uctZertNr.ValueCaption
                    Case "DAT_VON"
                        .Columns(idx).Caption = ucdZertDatumVon.ValueCaption
                        .Columns(idx).ColumnEdit = FormatColDate()
                    Case "DAT_BIS"
                        .Columns(idx).Caption = ucdZertDatumBis.ValueCaption
                        .Columns(idx).ColumnEdit = FormatColDate()
                    Case "PROZENT"
                        .Columns(idx).Caption = ucnProzent.ValueCaption
                        .Columns(idx).ColumnEdit = FormatColNum("##0")
                    Case "BEMERKUNG" : .Columns(idx).Caption = Me.ucrZertBemerkung.ValueCaption
                    Case "UNZULASSIG" : .Columns(idx).Caption = Me.uccZertUnzulassig.ValueCaption

                    ' Every other column, including ID, stays in the data but is hidden.
                    ' RefreshGrid still uses ID to locate the row.
                    Case Else
                        .Columns(idx).Visible = False
                End Select

            Next
        End With

        gvZert.ClearGrouping()

        gcZert.ForceInitialize()

        gvZert.OptionsSelection.EnableAppearanceFocusedCell = False

        If pSelID <> 0 Then
            Dim rowhandle As Integer

            ' rowhandle is still 0, so the search starts at the first row. The ID is matched by
            ' its display text.
            rowhandle = gvZert.LocateByDisplayText(rowhandle, gvZert.Columns("ID"), pSelID)

            ' Integer.MinValue is the grid's invalid row handle, returned when no row has that ID.
            If rowhandle <> Integer.MinValue Then
                gvZert.FocusedRowHandle = rowhandle    ' choose this row   

                ' Rows are unselected from the end of the list so the indexes still to be visited
                ' stay valid. Afterwards only the found row is selected.
                For idx As Integer = gvZert.SelectedRowsCount - 1 To 0 Step -1
                    gvZert.UnselectRow(gvZert.GetSelectedRows()(idx))
                Next

                gvZert.SelectRow(rowhandle)
            End If
        End If
        ' Called directly because setting FocusedRowHandle raises no event when focus does not
        ' change, for example after a reload onto the same handle.
        gvZert_FocusedRowChanged(Nothing, Nothing)
    End Sub

    Private Sub gvZert_FocusedRowChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles gvZert.FocusedRowChanged
        Dim mh_dt As DataRow

        ' A negative handle means no data row is focused, as with an empty grid. An unattached
        ' NewRow then supplies empty values, and ToString turns DBNull into "", which clears the
        ' editors.
        If gvZert.FocusedRowHandle < 0 Then
            mh_dt = DirectCast(gcZert.DataSource, DataTable).NewRow
        Else
            mh_dt = gvZert.GetDataRow(gvZert.FocusedRowHandle)
        End If

        uchZert.ValueID = mh_dt("ID_ADR_ZERT").ToString()
        uchZert.Value = mh_dt("T_ZERT_ARTKURZ").ToString()
        uchZert.ValueLong = mh_dt("T_ZERT_ARTLANG").ToString()
        uctZertNr.Value = mh_dt("NUMMER").ToString()
        ucdZertDatumVon.Value = mh_dt("DAT_VON")
        ucdZertDatumBis.Value = mh_dt("DAT_BIS")
        ucnProzent.Value = mh_dt("PROZENT").ToString()
        ucrZertBemerkung.Value = mh_dt("BEMERKUNG").ToString
        ' A DBNull flag is shown as unchecked. For example, a new empty row gives False.
        uccZertUnzulassig.ValueChecked = CBool(IIf(IsDBNull(mh_dt("UNZULASSIG")), False, mh_dt("UNZULASSIG")))

        EnableButtons(True)
    End Sub

    ''' <summary>
    ''' Focus can only move to another row while bbiClose is enabled, that is, outside edit mode.
    ''' </summary>
    Private Sub gvZert_BeforeLeaveRow(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowAllowEventArgs) Handles gvZert.BeforeLeaveRow
        e.Allow = bbiClose.Enabled
    End Sub

    ''' <summary>
    ''' Every item of the column header menu is hidden, whatever its tag. Sorting is therefore not
    ''' available from the menu either.
    ''' </summary>
    Private Sub gvZert_PopupMenuShowing(sender As Object, e As DevExpress.XtraGrid.Views.Grid.PopupMenuShowingEventArgs) Handles gvZert.PopupMenuShowing
        Select Case e.MenuType
            Case DevExpress.XtraGrid.Views.Grid.GridMenuType.Column 'Feldname Kontextmenü
                Dim mh_CKM As DevExpress.XtraGrid.Menu.GridViewColumnMenu = CType(e.Menu, DevExpress.XtraGrid.Menu.GridViewColumnMenu)

                For idx As Integer = 0 To mh_CKM.Items.Count - 1
                    Select Case mh_CKM.Items(idx).Tag

                        Case DevExpress.XtraGrid.Localization.GridStringId.MenuColumnSortAscending
                            mh_CKM.Items(idx).Visible = False

                        Case DevExpress.XtraGrid.Localization.GridStringId.MenuColumnSortDescending
                            mh_CKM.Items(idx).Visible = False

                        Case Else
                            mh_CKM.Items(idx).Visible = False
                    End Select
                Next

            ' The footer summary menu is emptied the same way.
            Case DevExpress.XtraGrid.Views.Grid.GridMenuType.Summary
                Dim mh_GVM As DevExpress.XtraGrid.Menu.GridViewFooterMenu = CType(e.Menu, DevExpress.XtraGrid.Menu.GridViewFooterMenu)

                For idx As Integer = 0 To mh_GVM.Items.Count - 1
                    mh_GVM.Items(idx).Visible = False
                Next
        End Select
    End Sub

End Class
