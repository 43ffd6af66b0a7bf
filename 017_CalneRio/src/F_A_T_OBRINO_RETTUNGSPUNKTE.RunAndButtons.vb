' Run prepares the form and then shows it as a modal dialog: it stores the read-only flag,
' attaches a grid menu, loads form strings and custom actions, fills the grid and sets the buttons
' before calling LoadFormDX. EnableButtons switches between browse mode (True) and edit mode
' (False), deciding which ribbon buttons are usable.
Imports System.Security.Cryptography
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraReports.UI
Imports Newtonsoft.Json
Imports LanviVo
Imports LanviVo.C_Position
Imports LanviVo.C_Externals
Imports LanviVo.FileOpen_Save.C_ExplorerInfoPopup
Imports CalbeTra.C_DebugInfo
Imports JalviVia
Imports JalviVia.C_Controls
Imports JalviVia.C_DateControl
Imports JalviVia.C_Grid
Imports JalviVia.C_Message
Imports JalviVia.C_MessageType
Imports ValvaLia
Imports ObraBex
Imports MidetorLocCore.C_Loc
Imports SoltaRo.JALVEVIA_CommonEnums
Imports MidetorNGerr
Imports JaldeRio
Imports MidetorNGlog
Imports MidetorNGrep.MidetorFormulare
Imports ObneZoServices.WebService
Imports JalviVia.C_Layout
Imports WfpLocCore.C_Loc

Partial Public Class F_A_T_OBRINO_RETTUNGSPUNKTE
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private WithEvents badcAbfuhrStatusDx As DevExpress.XtraBars.BarAndDockingController
    Private WithEvents pmExport As DevExpress.XtraBars.PopupMenu

    Public Function Run(pReadOnly As Boolean) As Boolean

        isReadOnly = pReadOnly

        gvMem = New C_GridView_Menu(gvData)
        LoadFormStrings(Me, True)
        Dim formAction As New C_FormAction(Me)
        formAction.InitCustomActionMenu()

        ValueData()
        RefreshGrid(0)
        ' Starting in browse mode leaves Save and Cancel disabled.
        EnableButtons(True)

        LoadFormDX(Me, {gcData})

        MyBase.ShowDialog()

        ' The result depends only on the flag passed in, not on how the dialog was closed.
        Return Not isReadOnly

    End Function

    Private Sub ValueData()

    End Sub

    Private Sub EnableButtons(pValue As Boolean)

        ' gcMain is given the inverse of pValue, so it receives True only in edit mode.
        EnabledGroupBoxDX(Not pValue, gcMain)

        bbiNeu.Enabled = Not isReadOnly And pValue
        ' A negative FocusedRowHandle means no data row is focused, so Edit and Delete stay off on
        ' an empty grid.
        bbiBearbeiten.Enabled = Not isReadOnly And pValue And gvData.FocusedRowHandle >= 0
        bbiSpeichern.Enabled = Not pValue
        bbiAbbrechen.Enabled = Not pValue
        bbiLoschen.Enabled = Not isReadOnly And pValue And gvData.FocusedRowHandle >= 0
        bbiClose.Enabled = pValue

        bbiExport.Enabled = pValue
        bbiPrintPreview.Enabled = pValue
        gvMem.SetValue(pValue)
        If pValue Then gvData.Focus()

    End Sub

End Class
