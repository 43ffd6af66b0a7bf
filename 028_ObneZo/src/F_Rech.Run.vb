' Opens the form either modally or as an MDI child; both entry points pass their arguments to Run,
' differing only in its last flag, and report changes through the shared bolChange field.
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraBars
Imports DevExpress.XtraBars.Ribbon
Imports DevExpress.XtraBars.Docking2010.Views.Widget
Imports DevExpress.XtraGrid.Columns
Imports CalbeTra
Imports WfpLocCore

Partial Public Class F_Rech
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private WithEvents pmReportLiefer As DevExpress.XtraBars.PopupMenu

    Public Sub New()

        ' The column strings are loaded before InitializeComponent runs.
        ColString = C_Loc.LoadColString(0, "157,214,390,697,708,722,728,729,814,831,836,837,838,839,840,1282,1419,1867,1977,3211,294,4869", "")
        ' This call is required by the designer.
        InitializeComponent()
    End Sub

    Public Function RunModal(pIdRechKopf As Integer, pReadOnly As Boolean, pTypKat As String) As Boolean

        Run(pIdRechKopf, pReadOnly, pTypKat, True)
        ' Returns bolChange as it stands once Run returns.
        Return bolChange
    End Function

    Public Sub RunMDI(pIdRechKopf As Integer, pReadOnly As Boolean, pTypKat As String, pIsNew As Boolean)
        Run(pIdRechKopf, pReadOnly, pTypKat, False)
        ' Set after Run returns, so this replaces any value Run left in bolChange.
        bolChange = pIsNew
    End Sub
End Class
