' Runs a modal dialog that lists table rows in a grid and switches between a browse mode and an
' edit mode. Run stores the read-only flag, loads localized captions, binds the grid with no row
' preselected, enables controls for browsing and then blocks on ShowDialog. EnableButtons flips
' the buttons and the three checked lists between the two modes, and RefreshGrid rebinds and
' captions the grid.
Imports System.Data.SqlClient
Imports DevExpress.LookAndFeel
Imports DevExpress.Skins
Imports DevExpress.Utils
Imports DevExpress.Utils.Drawing
Imports DevExpress.XtraBars
Imports DevExpress.XtraBars.Ribbon
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports LanviVo
Imports LanviVo.C_Position
Imports PelviRio
Imports CalbeTra
Imports JalviVia.C_GridView_Menu
Imports WfpDAL
Imports DorlaVex
Imports WfpDocu
Imports WfpLocCore
Imports WfpLocCore.C_Loc


Partial Public Class F_A_TSP_HS_TABELEN
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private WithEvents badcSorteGKLDx As DevExpress.XtraBars.BarAndDockingController
    Private WithEvents pmExport As DevExpress.XtraBars.PopupMenu
    Private WithEvents listSTKL As DevExpress.XtraEditors.CheckedListBoxControl
    Private WithEvents listGKL As DevExpress.XtraEditors.CheckedListBoxControl
    Private WithEvents listHA As DevExpress.XtraEditors.CheckedListBoxControl

   Public Function Run(pReadOnly As Boolean) As Boolean
      bolReadOnly = pReadOnly
      ' This must run before EnableButtons, which calls gvMem.SetValue.
      gvMem = New JalviVia.C_GridView_Menu(gvSorte)

      LoadFormStrings(Me, True) ' WfpLocCore Update Form Strings
      ' The captions are keyed by these IDs, and RefreshGrid looks them up when naming its five
      ' columns.
      colString = LoadColString(0, "1070,487,491,495,499", "")

      Dim actionForm As New C_FormAction(Me)
      actionForm.InitCustomActionMenu()
      ValueData()
      RefreshGrid(0)

      ' Called after RefreshGrid so the Edit button sees a focused row only when the grid has
      ' data.
      EnableButtons(True)

      LoadFormDX(Me, New DevExpress.XtraGrid.GridControl() {gcSorte}) ' Positionierung Load CORE
      ShowDialog()

      ' Runs only after the dialog closes and returns the negation of the read-only flag.
      Run = Not bolReadOnly
   End Function

   ''' <summary>
   ''' True means browse mode and False means edit mode. Save, Cancel and the checked lists are
   ''' enabled only in edit mode. Edit also needs write access and a focused data row, which means a
   ''' handle of 0 or more.
   ''' </summary>
   Private Sub EnableButtons(pValue As Boolean)
      bbiBearbeiten.Enabled = (Not bolReadOnly And pValue And gvSorte.FocusedRowHandle >= 0)
      bbiSpeichern.Enabled = Not pValue
      bbiAbbrechen.Enabled = Not pValue
      bbiClose.Enabled = pValue
      bbiExport.Enabled = pValue
      bbiPrintPreview.Enabled = pValue

      listSTKL.Enabled = bbiSpeichern.Enabled
      listHA.Enabled = bbiSpeichern.Enabled
      listGKL.Enabled = bbiSpeichern.Enabled


      gvMem.SetValue(pValue)
      If pValue Then
         Me.gvSorte.Focus()
      End If
   End Sub

   Private Sub RefreshGrid(pSelID As Integer)

      Dim selRowHandle As Integer

      gcSorte.DataSource = C_Data.Table("wfp_TSP_HS_TABELLE_SEL")
      With gvSorte
         For i = 0 To .Columns.Count - 1
            Dim colName As String = .Columns.Item(i).FieldName

            Select Case colName
               Case "KURZ"
                  .Columns(i).Caption = colString("1070")
               Case "LANG"
                  .Columns(i).Caption = colString("491")
               Case "HA"
                  .Columns(i).Caption = colString("487")
               Case "GKL"
                  .Columns(i).Caption = colString("495")
               Case "STKL"
                  .Columns(i).Caption = colString("499")
               ' Only the five named columns stay visible.
               Case Else
                  .Columns(i).Visible = False
            End Select
         Next
      End With

      gvSorte.ClearGrouping()
      gcSorte.ForceInitialize()
      gvSorte.OptionsSelection.EnableAppearanceFocusedCell = False


      ' An ID of 0 means no row is preselected.
      If pSelID = 0 Then Exit Sub

      ' The search starts at handle 0. If no match is found, Integer.MinValue comes back and the
      ' focus is left unchanged.
      selRowHandle = gvSorte.LocateByDisplayText(selRowHandle, gvSorte.Columns("ID"), pSelID)
      If selRowHandle <> Integer.MinValue Then
         gvSorte.FocusedRowHandle = selRowHandle
      End If
   End Sub

End Class
