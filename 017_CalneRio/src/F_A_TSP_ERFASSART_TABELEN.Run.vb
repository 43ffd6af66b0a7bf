' Shows a modal dialog with a grid of records loaded from "wfp_TSP_ERFASSUNGSART_TABELLE_SEL" and
' returns whether it was not opened read-only. Run stores the read-only flag and loads the
' localized strings in colString before calling RefreshGrid, because the column captions are read
' from colString. It then calls EnableButtons, which reads the flag and gvMem, both set earlier in
' Run.
Imports LanviVo.C_Default
Imports LanviVo.C_Message
Imports LanviVo.C_Position

Imports JalviVia
Imports DorlaVex
Imports WfpLocCore

Imports WfpConst
Imports WfpControls.C_CommandItems

Partial Public Class F_A_TSP_ERFASSART_TABELEN
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

	Private WithEvents badcSorteGKLDx As DevExpress.XtraBars.BarAndDockingController
    Private WithEvents pmExport As DevExpress.XtraBars.PopupMenu
    Private WithEvents listRinde As DevExpress.XtraEditors.CheckedListBoxControl
    Private WithEvents listME As DevExpress.XtraEditors.CheckedListBoxControl
    Private WithEvents listHS As DevExpress.XtraEditors.CheckedListBoxControl

#Region "Declaration"

	'Ansicht
#End Region

    Public Function Run(ByVal pReadOnly As Boolean) As Boolean
        bolReadOnly = pReadOnly

        'Ansicht
        gvMem = New C_GridView_Menu(Me.gvErfassart)

        'Sprachen laden
        Call C_Loc.LoadFormStrings(Me, True)

        'Texte laden
        colString = C_Loc.LoadColString(0, "1070,491,483,511,515", "")

        'Standardeinstellungen
        Call New C_FormAction(Me).InitCustomActionMenu()

        Call ValueData()

        ' Passing 0 skips row positioning, so no record is preselected.
        Call RefreshGrid(0)

        Call EnableButtons(True)

        Call LoadFormDX(Me, New DevExpress.XtraGrid.GridControl() {Me.gcErfassart})

        ' Blocks until the dialog closes, so the return below reflects bolReadOnly at that point.
        Me.ShowDialog()

        Return Not bolReadOnly

    End Function

    Private Sub EnableButtons(ByVal pValue As Boolean)
        ' Edit needs write access, view mode and a focused row; an empty grid has a negative row
        ' handle, which keeps Edit off.
        Me.bbiBearbeiten.Enabled = Not bolReadOnly And pValue And Me.gvErfassart.FocusedRowHandle >= 0
        Me.bbiSpeichern.Enabled = Not pValue
        Me.bbiAbbrechen.Enabled = Not pValue
        Me.bbiClose.Enabled = pValue
        Me.bbiExport.Enabled = pValue
        Me.bbiPrintPreview.Enabled = pValue

        ' The three lists follow Save, so they are editable only in edit mode, when pValue is
        ' False.
        Me.listRinde.Enabled = Me.bbiSpeichern.Enabled
        Me.listHS.Enabled = Me.bbiSpeichern.Enabled
        Me.listME.Enabled = Me.bbiSpeichern.Enabled
		gvMem.SetValue(pValue)


		If pValue Then Me.gvErfassart.Focus()

    End Sub

    Private Sub RefreshGrid(pSelID As Integer)

        Dim intRow As Integer
        Dim i As Integer

        Me.gcErfassart.DataSource = C_Data.Table("wfp_TSP_ERFASSUNGSART_TABELLE_SEL")
        With Me.gvErfassart
            For i = 0 To .Columns.Count - 1
                ' Only the five named fields stay visible, each captioned by its key loaded in
                ' Run; every other column is hidden.
                Select Case .Columns(i).FieldName
                    Case "KURZ" : .Columns(i).Caption = CStr(colString("1070"))
                    Case "LANG" : .Columns(i).Caption = CStr(colString("483"))
                    Case "HS" : .Columns(i).Caption = CStr(colString("491"))
                    Case "ME" : .Columns(i).Caption = CStr(colString("511"))
                    Case "RINDENKENNZ" : .Columns(i).Caption = CStr(colString("515"))
                    Case Else
                        .Columns(i).Visible = False
                End Select
            Next

            .ClearGrouping()

        End With

        Me.gcErfassart.ForceInitialize()

        Me.gvErfassart.OptionsSelection.EnableAppearanceFocusedCell = False

        ' Any nonzero ID triggers the search by display text in the ID column, starting at row 0.
        If pSelID Then
            intRow = Me.gvErfassart.LocateByDisplayText(intRow, Me.gvErfassart.Columns("ID"), CStr(pSelID))
            ' Integer.MinValue is treated as not found, leaving focus unchanged.
            If intRow <> Integer.MinValue Then Me.gvErfassart.FocusedRowHandle = intRow
        End If

    End Sub

End Class
