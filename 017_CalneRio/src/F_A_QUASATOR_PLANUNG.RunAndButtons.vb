' Shows the entry list as a modal dialog and, when the dialog ends with a selection, returns the
' chosen entry's ID to the caller. Run stores its arguments in form fields and prepares the
' localised texts, grid menu, map and grid data before calling ShowDialog. A non-empty geo
' position id makes Run look up the entry linked to that position and load it, or start a new
' entry when none is linked. EnableButtons switches the ribbon and grid between browse mode (True)
' and edit mode (False), combining the read-only, help and focused-row state.
Option Explicit On
Partial Public Class F_A_QUASATOR_PLANUNG
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Public Overloads Function Run(ByVal pReadOnly As Boolean) As Boolean

        ' The result stays False whatever the full overload returns, and the empty ID argument
        ' carries nothing back.
        Run = False

        Run(pReadOnly, "", "", "", False)

    End Function
    Public Overloads Function Run(ByVal pReadOnly As Boolean,
                                  ByRef pIdT_QuasatorByRef As String,
                                  ByVal pIdAdr As String,
                                  ByVal pIdGeoPosition As String,
                                  ByVal pHelp As Boolean) As Boolean

        IdT_Quasator = pIdT_QuasatorByRef
        bolReadOnly = pReadOnly
        bolHelp = pHelp
        IdAdr = pIdAdr
        IdGeoPosition = pIdGeoPosition

        ' gvMem must exist before the first EnableButtons call, which calls gvMem.SetValue.
        gvMem = New JalviVia.C_GridView_Menu(gvQuasator)
        MidetorLocCore.C_Loc.LoadFormStrings(Me, True)
        Dim frmAct As New C_FormAction(Me)
        frmAct.InitCustomActionMenu()

        ' ***** Spaltennamen zuordnen *****
        ColString = MidetorLocCore.C_Loc.LoadColString(0, "317,1111,1160,1240,1296", "")

        alDelMapObj = New System.Collections.ArrayList

        'Initialiseren des Maps
        InitGMap()

        'Daten laden
        RefreshGrid(CInt("0" & pIdT_QuasatorByRef))

        'Start-Einstellungen der Buttons
        EnableButtons(True)
        bAusWahl = False
        If IdGeoPosition <> "" Then
            Dim lngIdGeoPosition As Long
            ' Non-numeric text leaves 0, and the "0" prefix in the query turns 42 into
            ' "GP.ID=042", which still matches 42.
            Long.TryParse(IdGeoPosition, lngIdGeoPosition)
            ' The LEFT JOIN still returns a row for a position with no linked entry, with
            ' ID_T_QUASATOR empty, so the New branch is taken.
            Dim dt As DataTable = DorlaVex.C_Data.Table(" SELECT WO.ID_T_QUASATOR  " &
                                    "FROM GEO_POSITION GP " &
                                    " LEFT JOIN T_QUASATOR_GEO WO ON " &
                                    " WO.ID_GEO_POSITION = GP.ID " &
                                    " WHERE GP.ID=0" & lngIdGeoPosition.ToString())
            If dt.Rows.Count > 0 Then
                If dt.Rows(0).Item("ID_T_QUASATOR").ToString <> "" Then
                    ' The "0" prefix keeps CInt from failing on empty text: "" gives 0 and "17"
                    ' gives 17.
                    RefreshGrid(CInt("0" & dt.Rows(0).Item("ID_T_QUASATOR").ToString))
                    EnableButtons(True)
                Else
                    bbiNeu.PerformClick()
                End If
            End If
        End If

        LanviVo.C_Position.LoadFormDX(Me, New DevExpress.XtraGrid.GridControl() {gcQuasator})

        Me.ShowDialog()

        Run = bAusWahl
        If bAusWahl Then
            ' Only the first selected row is used.
            pIdT_QuasatorByRef = gvQuasator.GetDataRow(gvQuasator.GetSelectedRows()(0))("ID")
        End If
    End Function

    ''' <summary>
    ''' pValue True means browse mode; False means edit mode, where only Save and Cancel stay
    ''' active.
    ''' </summary>
    Private Sub EnableButtons(ByVal pValue As Boolean)
        bbiNeu.Enabled = Not bolReadOnly And pValue
        bbiBearbeiten.Enabled = Not bolReadOnly And pValue And gvQuasator.FocusedRowHandle >= 0
        bbiSpeichern.Enabled = Not pValue
        bbiAbbrechen.Enabled = Not pValue
        bbiLoschen.Enabled = Not bolReadOnly And pValue And gvQuasator.FocusedRowHandle >= 0
        bbiClose.Enabled = pValue
        bbiExport.Enabled = pValue
        bbiPrintPreview.Enabled = pValue
        ' Outside help mode the selection button is hidden and the find panel is not forced
        ' visible.
        If Not bolHelp Then
            bbiAuswahl.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
            gvQuasator.OptionsFind.AlwaysVisible = False
        End If
        bbiAuswahl.Enabled = Not bolReadOnly And pValue And bolHelp And gvQuasator.FocusedRowHandle >= 0
        bbiQGIS.Enabled = Not bolReadOnly And pValue And Not bolHelp And gvQuasator.FocusedRowHandle >= 0
        ' The area button also needs a geo position id passed to Run.
        bbiQGISFlaeche.Enabled = Not bolReadOnly And pValue And Not bolHelp And gvQuasator.FocusedRowHandle >= 0 And IdGeoPosition <> ""
        bbiKMLFlaeche.Enabled = Not bolReadOnly And pValue And Not bolHelp And gvQuasator.FocusedRowHandle >= 0
        ' AndAlso ensures GetDataRow runs only when a row is focused, and GEO_CNT > 0 requires
        ' existing geometry to delete.
        bbiFlaecheDel.Enabled = bbiKMLFlaeche.Enabled AndAlso gvQuasator.FocusedRowHandle >= 0 AndAlso gvQuasator.GetDataRow(gvQuasator.FocusedRowHandle)("GEO_CNT") > 0
        ' The drawing tools follow Save, so they work only while editing.
        bbiAddPOI.Enabled = bbiSpeichern.Enabled
        bbiAddLine.Enabled = bbiSpeichern.Enabled
        bbiShowLine.Enabled = bbiSpeichern.Enabled
        bbiAddPolygon.Enabled = bbiSpeichern.Enabled
        bbiShowPolygon.Enabled = bbiSpeichern.Enabled
        bbiAddText.Enabled = bbiSpeichern.Enabled

        bbiExportMap.Enabled = Not bbiSpeichern.Enabled

        ' bbiShowMap.Tag holds the map toggle; when it is False, only the grid panel (Panel1) is
        ' shown.
        rpgKartenfunktionen.Visible = bbiShowMap.Tag
        rpWeitereFunktionen.Visible = bbiShowMap.Tag
        scc.PanelVisibility = IIf(bbiShowMap.Tag = False,
                                  DevExpress.XtraEditors.SplitPanelVisibility.Panel1,
                                  DevExpress.XtraEditors.SplitPanelVisibility.Both)

        gvQuasator.OptionsBehavior.Editable = Not pValue

        'set focus to grid on start up
        If pValue Then gvQuasator.Focus()

        gvMem.SetValue(pValue)

        gvQuasator.OptionsCustomization.AllowFilter = pValue
    End Sub
End Class
