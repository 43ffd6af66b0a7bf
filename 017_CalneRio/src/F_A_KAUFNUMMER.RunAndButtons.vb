' Shows a modal grid dialog for viewing and editing records and, when a selection is confirmed,
' hands the chosen row's ID back to the caller. Run stores the incoming ID and read-only flag,
' prepares localisation, menus and data, and switches to browse mode before ShowDialog.
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraBars
Imports JalviVia
Imports MidetorLocCore
Imports LanviVo

Partial Public Class F_A_KAUFNUMMER
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private WithEvents badcKaufNummerDx As DevExpress.XtraBars.BarAndDockingController
    Private WithEvents pmExport As DevExpress.XtraBars.PopupMenu

    ''' <summary>
    ''' Returns True only if bAusWahl became True while the dialog was open, and only then is
    ''' pIdKaufNr overwritten.
    ''' </summary>
    Public Function Run(pReadOnly As Boolean, ByRef pIdKaufNr As String) As Boolean

        ID_KaufNr = pIdKaufNr
        bolReadOnly = pReadOnly

        gvMem = New C_GridView_Menu(gvKaufNummer)

        'Sprache zuweisen
        C_Loc.LoadFormStrings(Me, True) ' Sprache laden

        ' Kundenbezogenes ContextMenu
        Dim ActMenu As New C_FormAction(Me)  ' Work Frame
        ActMenu.InitCustomActionMenu()

        ' Werteliste
        ValueData()

        ' The "0" prefix means an empty ID still passes "0".
        RefreshGrid("0" & pIdKaufNr)

        ' Buttonstatus enablen/schreibschutz
        EnableButtons(True)
        ' Reset before showing, so a selection from an earlier run cannot leak into the result.
        bAusWahl = False

        C_Position.LoadFormDX(Me, gcKaufNummer)

        ShowDialog()
        Run = bAusWahl
        ' Reads the ID column of the first selected row.
        If bAusWahl Then pIdKaufNr = gvKaufNummer.GetDataRow(gvKaufNummer.GetSelectedRows(0))("ID")


    End Function


    ''' <summary>
    ''' Value True means browse mode and False means edit mode, so the group box and Save/Cancel are
    ''' enabled only while editing. For example, read-only in browse mode leaves New, Edit, Delete
    ''' and Select off but Close, Export and Preview on.
    ''' </summary>
    Private Sub EnableButtons(Value As Boolean)


        'GroupBox enabled/schreibschutz
        JalviVia.C_Layout.EnabledGroupBoxDX(Not Value, gcKaufNr)

        bbiNeu.Enabled = Not bolReadOnly And Value
        ' Actions on an existing record also need a focused data row (handle >= 0).
        bbiBearbeiten.Enabled = Not bolReadOnly And Value And gvKaufNummer.FocusedRowHandle >= 0
        bbiSpeichern.Enabled = Not Value
        bbiAbbrechen.Enabled = Not Value
        bbiLoschen.Enabled = Not bolReadOnly And Value And gvKaufNummer.FocusedRowHandle >= 0

        bbiClose.Enabled = Value
        bbiExport.Enabled = Value
        bbiPrintPreview.Enabled = Value

        bbiAuswahl.Enabled = Not bolReadOnly And Value And gvKaufNummer.FocusedRowHandle >= 0

        gvMem.SetValue(Value)

        If Value Then gvKaufNummer.Focus()


    End Sub

End Class
