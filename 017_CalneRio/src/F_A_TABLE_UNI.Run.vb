' Prepares the form for one table, fills its grid, shows it as a modal dialog, and returns whether
' it was opened for editing.
Imports LanviVo
Imports MidetorCommGl
Imports CalbeTra
Imports JalviVia
Imports MidetorLocCore
Imports DevExpress.XtraEditors
Imports MidetorCommGcCore
Imports ObraBex
Imports WfpLocCore.C_Loc


Partial Public Class F_A_TABLE_UNI
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private WithEvents badcAbfuhrStatusDx As DevExpress.XtraBars.BarAndDockingController
    Private WithEvents pmExport As DevExpress.XtraBars.PopupMenu


    Public Function Run(ByVal pReadOnly As Boolean, ByVal pTblname As String, ByVal pTblCaption As String) As Boolean
        bolReadOnly = pReadOnly
        tbl_Name = pTblname
        ' If the field setup fails, Run returns False before the grid menu is built or the form is
        ' shown.
        If InitTableFields() = False Then
            Return (False)
        End If
        gvMem = New C_GridView_Menu(gvData)
        Me.Text = pTblCaption
        LoadFormStrings(Me, True)
        Dim cFormAct As New C_FormAction(Me)

        cFormAct.InitCustomActionMenu()
        RefreshGrid(0)
        EnableButtons(True)
        C_Position.LoadFormDX(Me, tbl_Name, New DevExpress.XtraGrid.GridControl() {gcData})
        ' Blocks until the user closes the dialog.
        MyBase.ShowDialog()
        ' A read-only call returns False, the same result as a failed setup.
        Run = Not bolReadOnly
    End Function

End Class
