' Opens the bark-marking grid as a modal dialog and switches its buttons between a browse mode and
' an edit mode. Run stores the read-only flag, translates the form, sets up function keys, loads
' the grid and its layout, puts the buttons into browse mode, then blocks in ShowDialog.
' EnableButtons reads the read-only flag and the grid's focused row, so it must run after both are
' set.
Imports DevExpress.XtraBars.Ribbon
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports LanviVo.C_String
Imports LanviVo.C_Position
Imports CalbeTra.C_Arr
Imports CalbeTra.C_DateTime
Imports CalbeTra.C_Keys
Imports CalbeTra.C_MsgBox
Imports CalbeTra.C_Num
Imports CalbeTra.C_Path
Imports JalviVia
Imports JalviVia.C_Grid
Imports JalviVia.C_Layout
Imports JalviVia.C_Msg
Imports ObraBex.C_ControlData
Imports GalleZa.C_Translator
Imports MidetorLocCore.C_Loc
Imports LanreTo.C_Messages
Imports LanreTo.C_OracleClient
Imports JaldeRio.C_Enum
Imports WfpLocCore.C_Loc

Partial Public Class F_A_T_RINDENKENNZ
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private WithEvents badcRindenkennzDx As DevExpress.XtraBars.BarAndDockingController
    Private WithEvents pmExport As DevExpress.XtraBars.PopupMenu


#Region " Init "
  Public Function Run(ByVal pReadOnly As Boolean) As Boolean
    bolReadOnly = pReadOnly

    ' Must exist before EnableButtons runs, because EnableButtons calls gvMem.SetValue.
    Me.gvMem = New C_GridView_Menu(gvRindenkennz)
    'Den Übersetzer aufrufen
    LoadFormStrings(Me, True)
    'Funktionstasten initialisieren
    Call (New C_FormAction(Me)).InitCustomActionMenu()

    RefreshGrid(0)
    EnableButtons(True)
    LoadFormDX(Me, gcRindenkennz)

    ShowDialog()
    ' True means the dialog allowed editing, judged by the flag as it stands after the dialog
    ' closes.
    Return Not bolReadOnly
  End Function
#End Region

#Region " Eregnisse "
#End Region

#Region " Aktionen "
#End Region

#Region " Methoden "
  Private Sub EnableButtons(ByVal pValue As Boolean)
    ' The edit area is enabled only in edit mode, when pValue is False.
    EnabledGroupBoxDX(Not pValue, gcMain)

    bbiNeu.Enabled = Not bolReadOnly And pValue
    ' A negative FocusedRowHandle means no data row is focused, so edit and delete stay disabled.
    bbiBearbeiten.Enabled = Not bolReadOnly And pValue And gvRindenkennz.FocusedRowHandle >= 0
    bbiSpeichern.Enabled = Not pValue
    bbiAbbrechen.Enabled = Not pValue
    bbiLoschen.Enabled = Not bolReadOnly And pValue And gvRindenkennz.FocusedRowHandle >= 0

    bbiClose.Enabled = pValue
    bbiExport.Enabled = pValue
    bbiPrintPreview.Enabled = pValue

    gvMem.SetValue(pValue)
    If pValue Then gvRindenkennz.Focus()
  End Sub

#End Region

End Class
