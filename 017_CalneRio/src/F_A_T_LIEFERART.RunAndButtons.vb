' Sets up the form and switches its toolbar buttons between a browse state and an edit state. Run
' prepares the grid menu, form strings and actions, loads the grid, enters the browse state and
' then blocks in a modal dialog.
Imports System.Drawing.Printing
Imports System.Windows.Forms
Imports DevExpress.Utils
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports Microsoft.Office.Interop
Imports JaldeRio
Imports MidetorNGgen
Imports LanviVo
Imports JalviVia
Imports MidetorLocCore

Partial Public Class F_A_T_LIEFERART
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private WithEvents badcLieferartDx As DevExpress.XtraBars.BarAndDockingController
    Private WithEvents pmExport As DevExpress.XtraBars.PopupMenu

#Region "Form"

    Public Sub Run(ByVal pReadOnly As Boolean)
        ' The flag is stored before EnableButtons runs, because that method reads it to keep New,
        ' Edit and Delete disabled in read-only mode.
        bolReadOnly = pReadOnly

        gvMenu = New C_GridView_Menu(gvLieferart)

        Call C_Loc.LoadFormStrings(Me)

        Dim tmpActions As New C_FormAction(Me)
        tmpActions.InitCustomActionMenu()

        RefreshGrid(0)

        EnableButtons(True)

        C_Position.LoadFormDX(Me, gcLieferart)


        ' ShowDialog comes last, so Run returns only after the form closes.
        Me.ShowDialog()

    End Sub

    ''' <summary>
    ''' True means browse: Save and Cancel are off and the gcMain group box is disabled; False
    ''' reverses this.
    ''' </summary>
    Private Sub EnableButtons(ByVal pValue As Boolean)

        Call JalviVia.C_Layout.EnabledGroupBoxDX(Not pValue, Me.gcMain)
        bbiNeu.Enabled = Not bolReadOnly And pValue
        ' Edit, like Delete below, needs a focused row handle of 0 or more whose ID cell is not
        ' DBNull.
        bbiBearbeiten.Enabled = Not bolReadOnly And pValue And (gvLieferart.FocusedRowHandle >= 0) And Not IsDBNull(gvLieferart.GetRowCellValue(gvLieferart.FocusedRowHandle, "ID"))
        bbiSpeichern.Enabled = Not pValue
        bbiAbbrechen.Enabled = Not pValue
        bbiLoschen.Enabled = Not bolReadOnly And pValue And (gvLieferart.FocusedRowHandle >= 0) And Not IsDBNull(gvLieferart.GetRowCellValue(gvLieferart.FocusedRowHandle, "ID"))
        bbiClose.Enabled = pValue
        bbiExport.Enabled = pValue
        bbiPrintPreview.Enabled = pValue

        gvMenu.SetValue(pValue)
    End Sub

#End Region


End Class
