' Opens the office-document form as a modal dialog or an MDI child, and keeps its ribbon buttons
' in line with read-only mode and grid focus. Run sets up state in a fixed order: read-only flag,
' form strings, action menu, categories, grid, document types, button states, then saved grid
' layout. RunModal returns whether bolChange was set while the dialog was open.
Imports Microsoft.Data.SqlClient
Imports DevExpress.Office.Utils
Imports DevExpress.Pdf
Imports DevExpress.Utils.Menu
Imports DevExpress.Utils.Printing
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Columns
Imports LanviVo.C_Position
Imports CalbeTra.C_CommGl
Imports MidetorLocCore.C_Loc
Imports CalneRio.C_FormAction
Imports JaldeRio.C_GenGlDev
Imports JaldeRio.C_GenGlWinDX
Imports CalneRio

Partial Public Class F_DokumenteOffice
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private WithEvents badcDocDx As DevExpress.XtraBars.BarAndDockingController
    Private WithEvents pmExport As DevExpress.XtraBars.PopupMenu
    Private WithEvents tlDocType As DevExpress.XtraTreeList.TreeList

    Public Function RunModal(ByVal pReadOnly As Boolean) As Boolean
        Return Run(pReadOnly, True)
    End Function

    Public Sub RunMDI(ByVal pReadOnly As Boolean)
        Run(pReadOnly, False)
    End Sub

    Private Function Run(ByVal pReadOnly As Boolean, ByVal pModal As Boolean) As Boolean
        ' This is set first because EnableButtons, later in this sequence, reads it.
        bolReadOnly = pReadOnly
        LoadFormStrings(Me, True)
        Dim objFct As New C_FormAction(Me)
        objFct.InitCustomActionMenu()
        InitDocKategorie()
        RefreshGrid(0)
        RefreshDocTyp("LAST")
        EnableButtons()
        ' If no saved layout is loaded, only the DOKUMENT, DOKUMENT_LENGTH and DATUM_ANDERUNG
        ' columns stay visible, sized to fit.
        If Not LoadFormDX(Me, New DevExpress.XtraGrid.GridControl() {gcMain}) Then
            For i As Int32 = 0 To gvMain.Columns.Count - 1
                Select Case gvMain.Columns(i).FieldName
                    Case "DOKUMENT", "DOKUMENT_LENGTH", "DATUM_ANDERUNG"
                    Case Else
                        gvMain.Columns(i).Visible = False
                End Select
            Next
            gvMain.BestFitColumns()
        End If
        ' This is reset after setup so only changes made while the form is shown count. ShowDialog
        ' blocks until the form closes, but after Show the flag is returned at once.
        bolChange = False
        If pModal Then
            ShowDialog()
        Else
            Show()
        End If
        Return bolChange
    End Function

    ''' <summary>
    ''' Actions that change data need write access and a focused data row (handle 0 or above).
    ''' Download needs only the row, and close, export and preview are always on.
    ''' </summary>
    Private Sub EnableButtons()
        bbiNeu.Enabled = Not bolReadOnly
        bbiBearbeiten.Enabled = Not bolReadOnly AndAlso gvMain.FocusedRowHandle >= 0
        bbiLoschen.Enabled = Not bolReadOnly And gvMain.FocusedRowHandle >= 0
        bbiDocUpload.Enabled = Not bolReadOnly
        bbiDocDownload.Enabled = gvMain.FocusedRowHandle >= 0
        bbiDocRename.Enabled = Not bolReadOnly And gvMain.FocusedRowHandle >= 0
        bbiAddBemerkung.Enabled = Not bolReadOnly And gvMain.FocusedRowHandle >= 0
        bsiDocKategorie.Enabled = Not bolReadOnly And gvMain.FocusedRowHandle >= 0
        bbiClose.Enabled = True
        bbiExport.Enabled = True
        bbiPrintPreview.Enabled = True
    End Sub

End Class
