' Opens a modal material editor for a plan: Run stores the read-only flag and ids, prepares
' strings, menu, article lookup and grid, then returns bolChange once the dialog closes.
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.Utils
Imports DevExpress.LookAndFeel

Imports WfpLocCore.C_Loc
Imports LanviVo.C_Comm
Imports LanviVo.C_Position
Imports CalbeTra.C_Layout
Imports WfpGlobCore.C_Glob
Imports JalviVia.C_Layout


Partial Public Class F_WPV_Material
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private WithEvents badcWPV As DevExpress.XtraBars.BarAndDockingController
    Private WithEvents pmExport As DevExpress.XtraBars.PopupMenu

    ''' <summary>
    ''' A pIdMaterial of 0 starts a new entry right away.
    ''' </summary>
    Public Function Run(pReadOnly As Boolean, pIdPlan As Integer, Optional pIdMaterial As Integer = 0) As Boolean
        bolReadOnly = pReadOnly
        IdPlan = pIdPlan
        IdMaterial = pIdMaterial

        LoadFormStrings(Me, True)
        Dim Action As New C_FormAction(Me)
        Action.InitCustomActionMenu()

        ValueData()

        RefreshGrid(IdMaterial)
        EnableButtons(True)

        LoadFormDX(Me, gcMaterial)

        If IdMaterial = 0 Then
            bbiNeu.PerformClick()
        End If

        Me.ShowDialog()
        Return bolChange
    End Function

#Region "Buttons"

    ''' <summary>
    ''' Value True is browse mode, with the edit group disabled; False is edit mode, where only Save
    ''' and Cancel work.
    ''' </summary>
    Private Sub EnableButtons(Value As Boolean)
        EnabledGroupBoxDX(Not Value, gcControls)

        bbiNeu.Enabled = Not bolReadOnly And Value
        ' A focused row handle below zero, as on an empty grid, disables Edit and Delete.
        bbiBearbeiten.Enabled = Not bolReadOnly And Value And gvMaterial.FocusedRowHandle >= 0
        bbiSpeichern.Enabled = Not Value
        bbiAbbrechen.Enabled = Not Value
        bbiLoschen.Enabled = Not bolReadOnly And Value And gvMaterial.FocusedRowHandle >= 0
        bbiClose.Enabled = Value
        bbiExport.Enabled = Value
        bbiPrintPreview.Enabled = Value

        If Value Then
            gvMaterial.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Lists catalog items whose UNZULASSIG is NULL or 0, ordered by LDNR.
    ''' </summary>
    Private Sub ValueData()
        uchSQL(uchArtikel, " SELECT WARENKATALOG.ID, WARENKATALOG.NUMMER, WARENKATALOG.LANG  " &
               "FROM WARENKATALOG " &
               "WHERE ISNULL(WARENKATALOG.UNZULASSIG,0) = 0 " &
               "ORDER BY WARENKATALOG.LDNR  ")
    End Sub

#End Region

End Class
