' Runs a modal dialog that lists the entries of one lookup table, chosen by name at run time, and
' switches it between viewing and editing. Run stores the read-only flag and table names, picks
' the caption, loads the rows through ValueData, shows them, and puts the form into view mode
' through EnableButtons before blocking in ShowDialog. EnableButtons(True) means viewing and
' EnableButtons(False) means editing.
Imports DevExpress.XtraBars.Ribbon
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraGrid.Views.Grid
Imports DorlaVex.C_Data
Imports JalviVia
Imports WfpLocCore.C_Loc
Imports LanviVo.C_Position


Partial Public Class F_A_T_ELDAT_SMART_EXP
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private WithEvents badcTSPDx As DevExpress.XtraBars.BarAndDockingController
    Private WithEvents pmExport As DevExpress.XtraBars.PopupMenu

    Public Function Run(pReadOnly As Boolean, _
                        pStrTable As String, _
                        _strTableFK As String) As Boolean

        Me.bolReadOnly = pReadOnly
        Me.strTable = pStrTable
        Me.strTableFK = _strTableFK
        ' The key column name is built from the table name, so "T_ME_ELD" gives "ID_T_ME_ELD".
        Me.strColumn_FK = "ID_" & strTableFK
        ' The Select Case below reads the texts loaded here under the keys "2903" to "2917".
        Me.colString = LoadColString(0, " 11, 73, 262, 263, 264, 2903, 2904, 2905, 2906, 2907, 2908, 2909, 2910, 2911, 2912, 2913, 2914, 2915, 2916, 2917, 2920, 36, 39, 80,", "")

        Dim strText = ""
        ' Each known lookup table gets its own caption text, and any other table name leaves the
        ' caption blank.
        Select Case strTableFK
            Case "T_RINDENKENNZ_ELD" : strText = Me.colString("2903")
            Case "T_EIGENTUMSART_ELD" : strText = Me.colString("2904")
            Case "T_ZERT_ART_ELD" : strText = Me.colString("2905")
            Case "T_KALAMITAET_ELD" : strText = Me.colString("2906")
            Case "T_LIEFERART_ELD" : strText = Me.colString("2907")
            Case "T_ME_ELD" : strText = Me.colString("2908")
            Case "T_RINDENKENNZ_DMM_ELD" : strText = Me.colString("2909")
            Case "T_HOLZSORTE_ELD" : strText = Me.colString("2910")
            Case "T_ERFASSUNGSART_ELD" : strText = Me.colString("2911")
            Case "T_GKL_ELD" : strText = Me.colString("2912")
            Case "T_KAT_ADRESS_ELD" : strText = Me.colString("2913")
            Case "T_HOLZART_ELD" : strText = Me.colString("2914")
            Case "T_STKL_ELD" : strText = Me.colString("2915")
            Case "T_ME_VOLUME_ELD" : strText = Me.colString("2916")
            Case "T_ZERT_ART_HOLZ_ELD" : strText = Me.colString("2917")
        End Select

        Me.Text = strText

        gvMem = New C_GridView_Menu(gvData)

        LoadFormStrings(Me, True)

        Dim a As C_FormAction
        a = New C_FormAction(Me)
        a.InitCustomActionMenu()

        'Daten laden

        ValueData()

        RefreshGrid()

        'Buttons aktiv
        EnableButtons(True)

        With Me
            ' When LoadFormDX returns False, the columns are sized to their content instead.
            If Not LoadFormDX(Me, {gcData}) Then gvData.BestFitColumns()
        End With

        MyBase.ShowDialog()

        ' The result is read only after the modal dialog has closed, so it reflects whatever
        ' bolChange holds at that point.
        Run = bolChange

    End Function

    Private Sub ValueData()

        ' Any "]" in the table name is doubled so that the bracketed name stays one identifier. A
        ' NULL UNZULASSIG counts as 0 and is kept, while rows with any nonzero value are dropped.
        dtEldat = Table(" SELECT TBL_ELDAT.ID, TBL_ELDAT.KURZ, TBL_ELDAT.LANG  " & _
                        " FROM [" & strTableFK.Replace("]", "]]") & "] TBL_ELDAT " & _
                        " WHERE ISNULL(TBL_ELDAT.UNZULASSIG, 0) = 0 " & _
                        " ORDER BY TBL_ELDAT.LDNR ")

    End Sub

    Private Sub EnableButtons(ByVal Value As Boolean)
        ' Je nach ReadOnly alle Controls freigeben oder sperren

        ' Buttons
        bbiBearbeiten.Enabled = Not bolReadOnly And Value
        ' Save and cancel are active only while editing, and close, export and preview only while
        ' viewing.
        bbiSpeichern.Enabled = Not Value
        bbiAbbrechen.Enabled = Not Value
        bbiClose.Enabled = Value
        bbiExport.Enabled = Value
        bbiPrintPreview.Enabled = Value

        ' Grids
        Dim colGrids As New List(Of GridView) From {gvData}
        For i = 0 To colGrids.Count - 1

            With colGrids.Item(i)
                ' Cells can be edited only in edit mode. Filtering, sorting, the find panel, the
                ' menus and the auto-filter row are available only while viewing.
                .OptionsBehavior.Editable = Not Value

                .OptionsMenu.EnableColumnMenu = Value
                .OptionsCustomization.AllowFilter = Value
                .OptionsCustomization.AllowSort = Value

                .OptionsFind.AllowFindPanel = Value
                .OptionsFind.AlwaysVisible = Value

                .OptionsMenu.EnableGroupPanelMenu = Value
                .OptionsView.ShowFilterPanelMode = IIf(Value, DevExpress.XtraGrid.Views.Base.ShowFilterPanelMode.ShowAlways, DevExpress.XtraGrid.Views.Base.ShowFilterPanelMode.Never)
                .OptionsView.ShowAutoFilterRow = Value

            End With

        Next i

        ' The grid menu helper receives the same mode flag as the buttons and the grid.
        gvMem.SetValue(Value)

        If Value Then rcTabelle.Focus()

    End Sub

End Class
