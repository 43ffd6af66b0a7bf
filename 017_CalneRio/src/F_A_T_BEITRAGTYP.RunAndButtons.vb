' Opens this maintenance form as a modal dialog and switches its ribbon buttons between a browse
' mode and an edit mode. Run sets the read-only flag and prepares the grid, menus and layout
' before blocking in ShowDialog.
Imports LanviVo.C_Position
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraBars
Imports DevExpress.XtraGrid.Views.Grid
Imports CalbeTra
Imports JalviVia
Imports LanviVo
Imports ObraBex
Imports MidetorLocCore.C_Loc
Imports JalviVia.C_Layout
Imports WfpLocCore.C_Loc

Partial Public Class F_A_T_BEITRAGTYP
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private WithEvents badcAdrDx As DevExpress.XtraBars.BarAndDockingController
    Private WithEvents pmExport As DevExpress.XtraBars.PopupMenu

    'Private Variablen


    Public Function Run(ByVal pReadOnly As Boolean) As Boolean

        isReadOnly = pReadOnly
        ' Must exist before EnableButtons runs, since EnableButtons calls gvMem.SetValue.
        gvMem = New C_GridView_Menu(gvBeitragtyp)

        LoadFormStrings(Me, True)

        Dim lcTmpAdrDx As New C_FormAction(Me)
        lcTmpAdrDx.InitCustomActionMenu()

        RefreshGrid(0)

        EnableButtons()

        LoadFormDX(Me, gcBeitragtyp)

        ShowDialog()
        ' Returns True whenever the form was opened editable, whatever happened in the dialog.
        Run = Not (isReadOnly)

    End Function

    ''' <summary>
    ''' pValue True is browse mode and False is edit mode, where only the group box, save and cancel
    ''' are enabled.
    ''' </summary>
    Private Sub EnableButtons(Optional ByVal pValue As Boolean = True)

        EnabledGroupBoxDX(Not (pValue), gcBeitragsTyp)

        bbiNeu.Enabled = Not (isReadOnly) And pValue
        ' Edit and delete also need a focused row; a negative FocusedRowHandle, as on an empty
        ' grid, disables them.
        bbiBearbeiten.Enabled = Not (isReadOnly) And pValue And gvBeitragtyp.FocusedRowHandle >= 0

        bbiSpeichern.Enabled = Not (pValue)
        bbiAbbrechen.Enabled = Not (pValue)
        bbiLoschen.Enabled = Not (isReadOnly) And pValue And gvBeitragtyp.FocusedRowHandle >= 0

        bbiClose.Enabled = pValue
        bbiExport.Enabled = pValue
        bbiPrintPreview.Enabled = pValue


        gvMem.SetValue(pValue)

        If pValue Then gvBeitragtyp.Focus()
    End Sub


End Class
