' Sets up and modally shows the strings dialog, then switches its controls between browse mode and
' edit mode. Run stores the read-only flag, loads the grid, radio group and layout, and opens in
' browse mode. EnableButtons(True) gives browse mode and EnableButtons(False) gives edit mode.
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.Utils
Imports JalviVia
Imports JalviVia.C_Layout
Imports CalbeTra
Imports JaldeRio
Imports LanviVo
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraEditors.Controls
Imports JalviVia.C_Cmd
Imports MidetorNGgen

Partial Public Class F_A_STRINGS
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private WithEvents badcStringsDx As DevExpress.XtraBars.BarAndDockingController
    Private WithEvents pmExport As DevExpress.XtraBars.PopupMenu

    Public Sub Run(ByVal _bolReadOnly As Boolean)

        ' This must be set before EnableButtons runs, because that method reads it to decide
        ' whether editing may start.
        bolReadOnly = _bolReadOnly

        gvMem = New C_GridView_Menu(gvString)

        MidetorLocCore.C_Loc.LoadFormStrings(Me, True)

        Dim f As New C_FormAction(Me)
        f.InitCustomActionMenu()

        Call RefreshGrid(0)

        Call FillRadioGrup()

        Call EnableButtons(True)

        C_Position.LoadFormDX(Me)

        ' ShowDialog blocks until the form closes, so all setup has to come before this call.
        MyBase.ShowDialog()

    End Sub

    Private Sub EnableButtons(ByVal Value As Boolean)
        Call EnabledGroupBoxDX(Not Value, gcStrings)

        ' With read-only True, editing stays off even in browse mode. In edit mode only save and
        ' cancel are enabled.
        bbiBearbeiten.Enabled = Not bolReadOnly And Value
        bbiSpeichern.Enabled = Not Value
        bbiAbbrechen.Enabled = Not Value
        bbiClose.Enabled = Value
        bbiExport.Enabled = Value
        bbiPrintPreview.Enabled = Value
        gvString.OptionsBehavior.Editable = Not Value

        rgCountry.Enabled = Value

        gvMem.SetValue(Value)

        If Value Then
            gvString.Focus()
        End If
    End Sub

End Class
