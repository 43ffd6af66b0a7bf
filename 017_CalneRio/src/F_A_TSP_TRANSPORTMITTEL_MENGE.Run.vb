' Opens a dialog over the gvTSP grid that lists entries and switches between a browse mode and an
' edit mode. Run sets the read-only flag, loads localized strings and the grid menu helper, fills
' four lookup tables of permitted entries, refreshes the grid, starts in browse mode, restores the
' saved form position and then blocks in ShowDialog. EnableButtons is the single switch between
' the two modes: it sets the ribbon buttons, the grid's editing and filtering options and the menu
' helper together.
Imports LanviVo
Imports DorlaVex
Imports MidetorLocCore
Imports JalviVia
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid

Partial Public Class F_A_TSP_TRANSPORTMITTEL_MENGE
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private WithEvents badcTSPDx As DevExpress.XtraBars.BarAndDockingController
    Private WithEvents pmExport As DevExpress.XtraBars.PopupMenu

    ''' <summary>
    ''' Returns the negation of bolReadOnly as it stands when the dialog closes.
    ''' </summary>
    Public Function Run(_bolReadOnly As Boolean) As Boolean
        bolReadOnly = _bolReadOnly

        colString = C_Loc.LoadColString(0, _
                                        "11," +
                                        "2545,2769,2770,2771,2772,2698,511,487," +
                                        "2211,2209,489,490,493,494,513,2213,36,39,80", "")
        ' gvMem must exist before EnableButtons runs, because EnableButtons calls gvMem.SetValue.
        gvMem = New C_GridView_Menu(gvTSP)
        C_Loc.LoadFormStrings(Me, True)
        Dim a As New C_FormAction(Me)

        a.InitCustomActionMenu()
        ' Lookup data is loaded before the grid is refreshed, and the form then opens in browse
        ' mode with EnableButtons(True).
        Call ValueData()
        Call RefreshGrid()
        Call EnableButtons(True)

        C_Position.LoadFormDX(Me, {gcTSP})

        ShowDialog()

        Return Not bolReadOnly
    End Function

    Private Sub ValueData()
        ' Each lookup query keeps rows whose UNZULASSIG is 0 or NULL and sorts them by LDNR.
        dtHA = C_Data.Table(" SELECT T_HOLZART.ID, T_HOLZART.KURZ,T_HOLZART.LANG " &
                            "  FROM T_HOLZART " &
                            " WHERE ISNULL(T_HOLZART.UNZULASSIG, 0) = 0 " &
                            " ORDER BY T_HOLZART.LDNR ")
        dtHS = C_Data.Table(" SELECT T_HOLZSORTE.ID, T_HOLZSORTE.KURZ, T_HOLZSORTE.LANG " &
                            "  FROM T_HOLZSORTE " &
                            " WHERE ISNULL(T_HOLZSORTE.UNZULASSIG, 0) = 0 " &
                            " ORDER BY T_HOLZSORTE.LDNR ")

        ' Like the other lookups, this filter uses ISNULL, so transport means whose UNZULASSIG
        ' is NULL count as permitted.
        dtTransportmittel = C_Data.Table("SELECT T_TRANSPORTMITTEL.ID,T_TRANSPORTMITTEL.KURZ,T_TRANSPORTMITTEL.LANG " &
                               "FROM T_TRANSPORTMITTEL " &
                               "WHERE ISNULL(T_TRANSPORTMITTEL.UNZULASSIG, 0) = 0 " &
                               "ORDER BY T_TRANSPORTMITTEL.LDNR")

        dtMe = C_Data.Table(" Select T_ME.ID, T_ME.KURZ,T_ME.LANG " &
                            "  FROM T_ME " &
                            " WHERE ISNULL(T_ME.UNZULASSIG, 0) = 0 " &
                            " ORDER BY T_ME.LDNR ")

    End Sub


    ''' <summary>
    ''' Value True means browse mode and False means edit mode. For example, with bolReadOnly True
    ''' and Value True, Bearbeiten stays disabled, and Speichern and Abbrechen are disabled too.
    ''' </summary>
    Private Sub EnableButtons(Value As Boolean)
        bbiBearbeiten.Enabled = (Not bolReadOnly) And Value
        bbiSpeichern.Enabled = Not Value
        bbiAbbrechen.Enabled = Not Value
        bbiClose.Enabled = Value
        bbiExport.Enabled = Value
        bbiPrintPreview.Enabled = Value

        For Each gridView As GridView In New List(Of GridView) From {gvTSP}
            gridView.OptionsBehavior.Editable = Not Value

            ' The check skips the ID settings when the grid has no column named ID.
            If gridView.Columns("ID") IsNot Nothing Then
                With gridView.Columns("ID")
                    .OptionsColumn.AllowEdit = Not Value
                    .OptionsColumn.AllowFocus = Not Value
                    .OptionsColumn.ReadOnly = Not Value
                End With
            End If

            gridView.OptionsMenu.EnableColumnMenu = Value
            gridView.OptionsCustomization.AllowFilter = Value
            gridView.OptionsCustomization.AllowSort = Value
            gridView.OptionsFind.AllowFindPanel = Value
            gridView.OptionsFind.AlwaysVisible = Value
            gridView.OptionsMenu.EnableGroupPanelMenu = Value
            ' In browse mode the filter panel is always shown, and in edit mode it is hidden.
            gridView.OptionsView.ShowFilterPanelMode = If(Value, DevExpress.XtraGrid.Views.Base.ShowFilterPanelMode.ShowAlways, DevExpress.XtraGrid.Views.Base.ShowFilterPanelMode.Never)
            gridView.OptionsView.ShowAutoFilterRow = Value
        Next gridView
        gvMem.SetValue(Value)

        ' The grid takes focus only when the form returns to browse mode.
        If Value Then gvTSP.Focus()
    End Sub


End Class
