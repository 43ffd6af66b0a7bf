' Opens the form as a modal dialog for one worker and booking date: it stores the parameters, puts
' the date and the worker's short name in the caption, fills the grid and returns whether anything
' was changed.
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports LanviVo
Imports JaldeRio
Imports CalneRio
Imports DorlaVex
Imports MidetorLocCore
Imports WfpLocCore.C_Loc
Imports DorlaVex.C_Data
Imports LanviVo.C_Position

Partial Public Class F_Zeit_Komm_Gehen
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private WithEvents badcZeitKommGehenDx As DevExpress.XtraBars.BarAndDockingController
    Private WithEvents pmExport As DevExpress.XtraBars.PopupMenu

    Public Function Run(
                        pReadOnly As Boolean,
                        pIdAdrArbeiter As Integer,
                        pBuchungsdatum As Date
                        ) As Boolean

        bolReadOnly = pReadOnly
        IdAdrArbeiter = pIdAdrArbeiter
        Buchungsdatum = pBuchungsdatum

        Call LoadFormStrings(Me, True)
        Call New C_FormAction(Me).InitCustomActionMenu()

        ' The id is appended after a literal 0, so id 42 gives the clause ID=042, which still
        ' compares numerically as 42.
        Dim dt As DataTable = Table("SELECT KURZBEZEICHNUNG FROM ADR WHERE ID=0" & IdAdrArbeiter)
        ' Right("0" & n, 2) pads to two digits: day 7 becomes "07", while day 12 gives "012",
        ' which is cut back to "12".
        Text = Strings.Right("0" & Buchungsdatum.Day, 2) & "." & Strings.Right("0" & Buchungsdatum.Month, 2) & "." & Buchungsdatum.Year & " " & dt.Rows(0)("KURZBEZEICHNUNG") & " " & Text
        dt = Nothing

        RefreshGrid(0)
        Call EnableButtons(True)

        Call LoadFormDX(Me, {gcZeitKommGehen})

        ' ShowDialog blocks until the form closes, so bolChange is read only after the user has
        ' finished working in the dialog.
        ShowDialog()

        Return bolChange

    End Function

End Class
