' Sets up the form from the caller's read-only flag, table name and main id, fills and lays out
' the grid, then shows it modally and reports whether anything changed.
Imports DevExpress.XtraPrinting
Imports MidetorLocCore
Imports LanviVo

Partial Public Class F_Lager_Zert
	Inherits DevExpress.XtraBars.Ribbon.RibbonForm

	Private WithEvents badc As DevExpress.XtraBars.BarAndDockingController
	Private WithEvents pmExport As DevExpress.XtraBars.PopupMenu

#Region " CLASS CONTROL "

	Public Function Run(ByVal pReadOnly As Boolean, ByVal ptbl As String, ByVal pId_Main As Integer) As Boolean
		bolReadOnly = pReadOnly
		tbl = ptbl

		Call C_Loc.LoadFormStrings(Me, True)
		Call New CalneRio.C_FormAction(Me).InitCustomActionMenu()

		ID_Main = pId_Main

		'Grid
		Call RefreshGrid(0)

		Call C_Position.LoadFormDX(Me, New DevExpress.XtraGrid.GridControl() {gcMain})

		' Cleared after all loading so the returned flag reflects only changes made while the
		' dialog is open.
		bolChange = False

		' Blocks until the form closes, so the following line reads the flag's final value.
		MyBase.ShowDialog()

		Run = bolChange
	End Function

#End Region
End Class
