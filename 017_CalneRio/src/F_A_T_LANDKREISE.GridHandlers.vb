' Labels and filters the data grid's columns, guards row changes and validation, and wires the
' ribbon's export and print preview and the MVVM binding callbacks. Grid headers take their
' captions from the detail editors, so both show the same text. The view model's IsEditMode and
' IsValid flags link grid and editors: the row cannot change while editing, and the pre-save check
' stores its result in IsValid. On closing, grid filters are reset before the form layout is
' saved.
Imports DevExpress.XtraBars
Imports DevExpress.XtraGrid.Views.Base
Imports LanviVo
Imports JalviVia
Imports ObraBex

Partial Public Class F_A_T_LANDKREISE
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' Columns are matched by field name. The short and long names of the nation and federal-state
    ''' fields share one caption, and any column not listed is hidden.
    ''' </summary>
    Private Sub SetGridColumns()
        With gvData
            For index = 0 To .Columns.Count - 1 Step 1
                Select Case .Columns(index).FieldName
                    Case "ID"
                        .Columns(index).Caption = ucnTabelleID.ValueCaption
                    Case "NUMMER"
                        .Columns(index).Caption = uctTabelleNummer.ValueCaption
                    Case "KURZ"
                        .Columns(index).Caption = uctTabelleKurz.ValueCaption
                    Case "LANG"
                        .Columns(index).Caption = uctTabelleLang.ValueCaption
                    Case "KURZ_NATIO", "NATIONEN"
                        .Columns(index).Caption = uchNATIONEN.ValueCaption
                    Case "T_BUNDESLAND_KURZ", "BUNDESLAND"
                        .Columns(index).Caption = uchBUNDESLAND.ValueCaption
                    Case "LDNR"
                        .Columns(index).Caption = ucnTabelleLDNR.ValueCaption
                    Case "STANDART"
                        .Columns(index).Caption = uccTabelleStandart.ValueCaption
                    Case "UNZULASSIG"
                        .Columns(index).Caption = uccTabelleUnzulassig.ValueCaption
                    Case Else
                        .Columns(index).Visible = False
                End Select
            Next
        End With
    End Sub

    ''' <summary>
    ''' RequiredCheckDX runs over the editors in gcControls. Its result is kept in
    ''' viewModel.IsValid, which still holds it after CheckDataBeforeSave discards the return value.
    ''' </summary>
    Private Function OnValid() As Boolean
        viewModel.IsValid = LanviVo.C_Layout.RequiredCheckDX("", gcControls)

        If viewModel.IsValid = False Then Return False

        Return viewModel.IsValid
    End Function

    Private Function AfterSave() As Boolean
        Return True
    End Function

    Private Sub BeforeLeaveRowHandler(ByVal sender As Object, ByVal e As RowAllowEventArgs)
        ' Focus cannot move to another grid row while a record is being edited.
        e.Allow = Not viewModel.IsEditMode
    End Sub

    Private Sub F_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        ' Filters and find text are cleared first, so the layout saved next is taken without them.
        gvData.ClearColumnsFilter
        gvData.FindFilterText = ""

        C_Position.SaveFormDX(Me, tbl_Name, {gcData})
    End Sub

    Private Sub Export_Click(sender As Object, e As ItemClickEventArgs) Handles bbiExportToRTF.ItemClick, bbiExportToXLS.ItemClick, bbiExportToText.ItemClick, bbiExportToHTML.ItemClick, bbiExportToMHT.ItemClick, bbiExportToXLSX.ItemClick, bbiExportToPDF.ItemClick
        ' One handler serves all seven export buttons, and the clicked item is passed on to select
        ' the format.
        c_grid.Export(gcData, gvData, e.Item)
    End Sub

    Private Sub bbiPrintPreview_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiPrintPreview.ItemClick
        C_PrintXtra.DruckPreview(gcData, Me.Text, 1)
    End Sub

    Private Sub rpgExport_CaptionButtonClick(sender As Object, e As DevExpress.XtraBars.Ribbon.RibbonPageGroupEventArgs) Handles rpgExport.CaptionButtonClick
        ' The export menu opens at the cursor position.
        pmExport.ShowPopup(MousePosition)
    End Sub
    ''' <summary>
    ''' Handlers InitializeBindings joins to the context and the commands: an empty database value binds as
    ''' Nothing, a binding error is shown, New focuses the ID and Edit the number, Save is checked before and
    ''' closed after.
    ''' </summary>
    Private Sub BindingConvert(sender As Object, e As DevExpress.Utils.MVVM.BindingConvertEventArgs)
        If IsDBNull(e.Value) Then e.Value = Nothing
    End Sub

    Private Sub BindingError(sender As Object, e As DevExpress.Utils.MVVM.BindingErrorEventArgs)
        C_MssgBox.ucMssgBox(e.Exception.Message, ucMssgBoxTyp.Fehler, "", "")
    End Sub

    Private Sub EditFristCellAfterCreateDataID()
        ucnTabelleID.Focus()
    End Sub

    Private Sub EditFirstCellAfterAllTEdits()
        uctTabelleNummer.Focus()
    End Sub

    Private Sub CheckDataBeforeSave()
        OnValid()
    End Sub

    Private Sub EndSaveDataAfterSave()
        AfterSave()
    End Sub

End Class
