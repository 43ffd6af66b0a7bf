' Runs a modal form that switches between a browse mode and an edit mode. Run prepares the grid
' menu, strings, actions, data and layout, then shows the dialog, and EnableButtons sets which
' controls each mode allows.
Partial Public Class F_A_T_NEWS_KAT
  Inherits DevExpress.XtraBars.Ribbon.RibbonForm

  Private WithEvents badcAbfuhrStatusDx As DevExpress.XtraBars.BarAndDockingController
  Private WithEvents pmExport As DevExpress.XtraBars.PopupMenu

  ''' <summary>
  ''' Returns the negation of bolReadOnly as it stands after the dialog closes.
  ''' </summary>
  Public Function Run(pReadOnly As Boolean) As Boolean
    bolReadOnly = pReadOnly
    ' The menu must exist before EnableButtons calls gvMem.SetValue.
    gvMem = New JalviVia.C_GridView_Menu(gvData)

    MidetorLocCore.C_Loc.LoadFormStrings(Me, True)

    Dim FormActions As New C_FormAction(Me)
    FormActions.InitCustomActionMenu()

    ValueData()

    RefreshGrid(0)

    EnableButtons(True)

    LanviVo.C_Position.LoadFormDX(Me, {gcData})

    ShowDialog()

    Run = Not bolReadOnly
  End Function

  Private Sub ValueData()
  End Sub

  ''' <summary>
  ''' True means browse mode: the group box is locked and new, edit, delete, close and export are
  ''' offered. False means editing, where only save and cancel are offered. Edit and delete also
  ''' need a focused row, whose handle must be at least 0.
  ''' </summary>
  Private Sub EnableButtons(pValue As Boolean)
    JalviVia.C_Layout.EnabledGroupBoxDX(Not pValue, gcMain)

    bbiNeu.Enabled = Not bolReadOnly And pValue
    bbiBearbeiten.Enabled = Not bolReadOnly And pValue And gvData.FocusedRowHandle >= 0
    bbiSpeichern.Enabled = Not pValue
    bbiAbbrechen.Enabled = Not pValue
    bbiLoschen.Enabled = Not bolReadOnly And pValue And gvData.FocusedRowHandle >= 0

    bbiClose.Enabled = pValue
    bbiExport.Enabled = pValue
    bbiPrintPreview.Enabled = pValue
    gvMem.SetValue(pValue)

    If pValue Then gvData.Focus()
  End Sub
End Class
