' Opens a modal dialog with two grids filled from stored queries, and switches the form between a
' browse state and an edit state. Run loads the localized strings, builds the grid menu helper,
' fills both grids, puts the form into browse state and then blocks on ShowDialog. EnableButtons
' is the single switch between the states: True means browse, with the grids locked and filters
' and export on, and False means editing.
Imports DevExpress.XtraBars
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports LanviVo.C_Common
Imports LanviVo.C_Position
Imports CalbeTra.C_CommGlobal
Imports JalviVia.C_GridDX
Imports JalviVia.C_GridView_Menu
Imports DorlaVex.C_Data
Imports WfpLocCore.C_Loc
Imports DevExpress.XtraEditors.Repository
Imports JalviVia
Imports DevExpress.XtraGrid.Columns

Partial Public Class F_A_TSP_JALVEVIA_HA_HS_ME
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private WithEvents badcTSPDx As DevExpress.XtraBars.BarAndDockingController
    Private WithEvents pmExport As DevExpress.XtraBars.PopupMenu

    Public Function Run(ByVal pReadOnly As Boolean) As Boolean
        bolReadOnly = pReadOnly

        ' Later lookups such as colString("11") and colString("2771") only work because those ids
        ' are in this list.
        colString = LoadColString(0, "11,2545,2769,2770,2771,2772,2698,511,487,2211,2209,495,5180", "")
        ' gvMem must exist before EnableButtons runs, because EnableButtons calls gvMem.SetValue.
        gvMem = New C_GridView_Menu(Me.gvHAHSME)
        LoadFormStrings(Me, True)

        Dim FA As New C_FormAction(Me)

        FA.InitCustomActionMenu()


        ' The grids are filled before EnableButtons so that their ID columns exist when it sets
        ' their options.
        RefreshGrid_HAHSME()
        RefreshGrid_Transportmittel()

        EnableButtons(True)
        LoadFormDX(Me)

        Me.ShowDialog()

        ' The result is read from bolReadOnly after the dialog closes, so a read-only call returns
        ' False.
        Run = Not bolReadOnly

    End Function

    Private Sub EnableButtons(ByVal pValue As Boolean)
        ' Editing needs both the browse state and write permission. For example, with pReadOnly
        ' True this stays disabled even when pValue is True. Save and cancel take the opposite
        ' value.
        Me.bbiBearbeiten.Enabled = Not bolReadOnly And pValue
        Me.bbiSpeichern.Enabled = Not pValue
        Me.bbiAbbrechen.Enabled = Not pValue
        Me.bbiClose.Enabled = pValue

        Me.bbiExport.Enabled = pValue
        Me.bbiPrintPreview.Enabled = pValue

        ' While editing, every tab except the selected one is disabled, which keeps the user on
        ' the page being edited.
        For I As Integer = 0 To Me.xtcJALVEVIA.TabPages.Count - 1
            If Me.xtcJALVEVIA.SelectedTabPageIndex <> I Then Me.xtcJALVEVIA.TabPages(I).PageEnabled = pValue
        Next

        Dim listGridViews As New List(Of GridView) From {gvHAHSME, gvTransportmittel}

        For Each item In listGridViews
            ' A grid is editable exactly when the form is not in browse state.
            item.OptionsBehavior.Editable = Not pValue
            If Not item.Columns("ID") Is Nothing Then
                With item.Columns("ID")
                    .OptionsColumn.AllowEdit = Not pValue
                    .OptionsColumn.AllowFocus = Not pValue
                    .OptionsColumn.[ReadOnly] = Not pValue
                End With
            End If

            ' Column menus, filtering, sorting, the find panel and the auto-filter row are offered
            ' only in browse state.
            item.OptionsMenu.EnableColumnMenu = pValue
            item.OptionsCustomization.AllowFilter = pValue
            item.OptionsCustomization.AllowSort = pValue
            item.OptionsFind.AllowFindPanel = pValue
            item.OptionsFind.AlwaysVisible = pValue
            item.OptionsMenu.EnableGroupPanelMenu = pValue
            item.OptionsView.ShowFilterPanelMode = If(pValue, DevExpress.XtraGrid.Views.Base.ShowFilterPanelMode.ShowAlways, DevExpress.XtraGrid.Views.Base.ShowFilterPanelMode.Never)
            item.OptionsView.ShowAutoFilterRow = pValue
        Next

        gvMem.SetValue(pValue)

        If pValue Then
            Me.gvHAHSME.Focus()
        End If
    End Sub

    Private Sub RefreshGrid_Transportmittel()
        gcTransportmittel.DataSource = Table("wfp_TSP_JALVEVIA_TRANSPORTMITTEL_SEL")
        With gvTransportmittel
            ' Columns are configured by field name, and any field not listed is hidden and left
            ' out of the customization form.
            For i As Integer = 0 To .Columns.Count - 1
                Select Case .Columns(i).FieldName
                    Case "ID"
                        .Columns(i).Caption = colString("11")
                        ' The ID column shows a delete button bound to DeleteClick_Transportmitte.
                        ' It cannot take focus, so tabbing skips it.
                        .Columns(i).ColumnEdit = FormatButtonEdit("DELETE", AddressOf DeleteClick_Transportmitte)
                        .Columns(i).OptionsColumn.AllowFocus = False
                        .Columns(i).OptionsColumn.TabStop = False
                    Case "TRANSPORTMITTEL"
                        .Columns(i).Caption = colString("2771")
                        .Columns(i).ColumnEdit = FormatColText(30)
                    Case "ID_T_TRANSPORTMITTEL"
                        .Columns(i).Caption = colString("2209")
                        ' The lookup lists only rows whose UNZULASSIG is 0 or null, ordered by
                        ' LDNR, and it displays KURZ.
                        Dim sql As String = " SELECT T_TRANSPORTMITTEL.ID, T_TRANSPORTMITTEL.KURZ  " &
                                " FROM T_TRANSPORTMITTEL " &
                                " WHERE ISNULL(T_TRANSPORTMITTEL.UNZULASSIG, 0) = 0 " &
                                " ORDER BY T_TRANSPORTMITTEL.LDNR "
                        .Columns(i).ColumnEdit = SetRepositoryLookupEdit(Table(sql), "KURZ", False)
                    Case Else
                        .Columns(i).Visible = False
                        .Columns(i).OptionsColumn.ShowInCustomizationForm = False
                End Select
            Next
            .ClearGrouping()
        End With

        Me.gcTransportmittel.ForceInitialize()
        gvTransportmittel.OptionsSelection.EnableAppearanceFocusedCell = False
    End Sub

End Class
