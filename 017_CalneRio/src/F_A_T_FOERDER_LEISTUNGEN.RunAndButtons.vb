' Shows a modal dialog with records in a grid and switches between browsing and editing. Run
' prepares the form, fills the lookup editor and grid, sets browse mode, then blocks in ShowDialog
' and returns bolChange. EnableButtons is the switch between the two modes and depends on
' bolReadOnly, gvMem and the focused grid row.
Imports DevExpress.XtraBars
Imports DevExpress.XtraBars.Ribbon
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors
Imports DevExpress.XtraScheduler
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraScheduler.Reporting
Imports DevExpress.XtraReports.UI

Imports WfpLocCore.C_Loc
Imports CalbeTra.C_Message
Imports LanviVo.C_Position
Imports CalbeTra.C_Str
Imports LanviVo.C_Comm
Imports CalbeTra.C_Config
Imports CalbeTra.C_File

Imports JalviVia
Imports JalviVia.C_GridView
Imports CalbeTra.C_General
Imports JalviVia.C_Layout
Imports GalleZa.C_GeoCoord

Imports WfpNGservices.C_Configuration
Imports WfpNGservices.C_DateTime

Imports LanreTo.C_LdStamm
Imports CalneRio.C_ExportFunc
Imports LanreTo.C_User
Imports LanreTo.C_misc

Imports LanreToRegeln.C_Foerderung

Imports WfpServicesClientLibrary.C_Rest
Imports System.Text.Json
Imports System.Data.Common

Partial Public Class F_A_T_FOERDER_LEISTUNGEN
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private WithEvents badcAbfuhrStatusDx As DevExpress.XtraBars.BarAndDockingController
    Private WithEvents pmExport As DevExpress.XtraBars.PopupMenu

    ''' <summary>
    ''' bolReadOnly and gvMem must be set before EnableButtons runs, because it reads both.
    ''' </summary>
    Public Function Run(plReadOnly As Boolean) As Boolean
        bolReadOnly = plReadOnly

        gvMem = New C_GridView_Menu(gvData)
        LoadFormStrings(Me, True)

        Dim lFormActionT As New C_FormAction(Me)
        lFormActionT.InitCustomActionMenu()

        Call ValueData()

        Call RefreshGrid(0)

        Call EnableButtons(True)

        LoadFormDX(Me, {gcData})

        ' Execution waits here until the form closes, so bolChange is returned only after editing
        ' is done.
        Call ShowDialog()

        Return bolChange
    End Function

    Private Sub ValueData()

        ' ISNULL turns a missing UNZULASSIG into 0, so rows with no value are listed along with
        ' rows set to 0.
        Call uchSQL(uchFoerLeistungbereich,
                    " SELECT T_FOERDER_LEISTUNGSBEREICH.ID, " &
                           "T_FOERDER_LEISTUNGSBEREICH.NUMMER," &
                           "T_FOERDER_LEISTUNGSBEREICH.LANG" &
                    " FROM T_FOERDER_LEISTUNGSBEREICH" &
                    " WHERE ISNULL(T_FOERDER_LEISTUNGSBEREICH.UNZULASSIG,0) =0 ")

    End Sub

    ''' <summary>
    ''' True means browse mode, where the gcMain group box is disabled. False means edit mode, where
    ''' the group box is enabled and only Speichern and Abbrechen stay active.
    ''' </summary>
    Private Sub EnableButtons(pValue As Boolean)
        EnabledGroupBoxDX(Not pValue, gcMain)

        bbiNeu.Enabled = Not bolReadOnly And pValue
        ' FocusedRowHandle is negative when no data row has focus, for example in an empty grid,
        ' so Bearbeiten and Loschen stay disabled.
        bbiBearbeiten.Enabled = Not bolReadOnly And pValue And gvData.FocusedRowHandle >= 0
        bbiSpeichern.Enabled = Not pValue
        bbiAbbrechen.Enabled = Not pValue
        bbiLoschen.Enabled = Not bolReadOnly And pValue And gvData.FocusedRowHandle >= 0
        bbiClose.Enabled = pValue
        bbiExport.Enabled = pValue
        bbiPrintPreview.Enabled = pValue

        gvMem.SetValue(pValue)

        If pValue Then
            gvData.Focus()
        End If
    End Sub
End Class
