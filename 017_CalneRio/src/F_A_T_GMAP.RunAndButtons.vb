' Configures and opens a modal dialog for maintaining a grid of map entries of one map type,
' returning bolChange once the dialog closes. Run stores the read-only flag and map type, sets
' maxMapCnt and the window title per type, loads the grid, then shows the form. EnableButtons
' switches the form between browse mode (True) and edit mode (False).
Imports DevExpress.Utils
Imports DevExpress.XtraGrid.Views.Base
Imports ObraBex.ucControls

Imports LanviVo, CalbeTra
Imports JalviVia
Imports MidetorLocCore

Partial Public Class F_A_T_GMAP
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private WithEvents badcSorteHADx As DevExpress.XtraBars.BarAndDockingController
    Private WithEvents pmExport As DevExpress.XtraBars.PopupMenu

    '****************************************************************************
    '*                      Eigenenschaften                                     *
    '****************************************************************************

    '****************************************************************************
    '*                      Öffentliche Methode                                 *
    '****************************************************************************
    Public Function Run(ByVal pReadOnly As Boolean, ByVal pMapTYP As String) As Boolean

        ' Set these first, because EnableButtons reads bolReadOnly and the Select and the server
        ' lock read mapTYP.
        bolReadOnly = pReadOnly
        mapTYP = pMapTYP

        ' gvMem must exist before EnableButtons calls gvMem.SetValue.
        gvMem = New C_GridView_Menu(gvMap)

        C_Loc.LoadFormStrings(Me, True)

        Dim formAction As New C_FormAction(Me)
        formAction.InitCustomActionMenu()

        'Anzahl Übersetzung laden
        Dim objLANG As Collection = C_Loc.LoadColString(1, "2692,2693,2694,3272", "")

        ' Each known type sets maxMapCnt (5, 5, 30 or 10) and appends its translated name to the
        ' title; an unmatched type changes neither.
        Select Case mapTYP
            Case "WMS"
                'Anzahl der Karten laden
                maxMapCnt = 5
                Text = Text & " -  " & objLANG("2693")
            Case "WMTS"
                'Anzahl der Karten laden
                maxMapCnt = 5
                Text = Text & " -  " & objLANG("2692")
            Case "LAYER"
                'Anzahl der Karten laden
                maxMapCnt = 30
                Text = Text & " -  " & objLANG("2694")

                'Prüfen um Standardvorgabe setzen
                uccStandard.ValueLock = False

            Case "LAYER_WMTS"

                'Anzahl der Karten laden
                maxMapCnt = 10

                Text = Text & " -  " & objLANG("3272")

                'Prüfen um Standardvorgabe setzen
                uccStandard.ValueLock = False

        End Select

        'Servereingabe sperren!
        uctServerLetter.ValueLock = Not (mapTYP = "WMTS" Or mapTYP = "LAYER_WMTS")

        'Grid laden
        RefreshGrid(0)

        ' Start in browse mode with the edit controls locked.
        EnableButtons(True)

        LanviVo.C_Position.LoadFormDX(Me, New DevExpress.XtraGrid.GridControl() {gcMap})

        ' ShowDialog returns only after the form closes, so bolChange covers everything done while
        ' it was open.
        ShowDialog()

        Run = bolChange
    End Function

    Private Sub EnableButtons(ByVal pValue As Boolean)
        ' The group box is enabled only when pValue is False, that is, in edit mode.
        JalviVia.C_Layout.EnabledGroupBoxDX(Not pValue, gcMain)

        bbiNeu.Enabled = Not bolReadOnly And pValue
        ' FocusedRowHandle below 0 means no focused row, for example in an empty grid, which
        ' disables edit and delete.
        bbiBearbeiten.Enabled = Not bolReadOnly And pValue And gvMap.FocusedRowHandle >= 0
        bbiSpeichern.Enabled = Not pValue
        bbiAbbrechen.Enabled = Not pValue
        bbiLoschen.Enabled = Not bolReadOnly And pValue And gvMap.FocusedRowHandle >= 0

        bbiClose.Enabled = pValue
        bbiExport.Enabled = pValue
        bbiPrintPreview.Enabled = pValue

        gvMem.SetValue(pValue)

        If pValue Then
            gvMap.Focus()
        End If
    End Sub

End Class
