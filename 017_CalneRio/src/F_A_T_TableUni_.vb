' Edit dialog for one lookup table, whose rows have ID, number, short and long text, a sequence
' number and two flags, chosen by name at run time. Run stores the table name and read-only flag,
' then wires the grid and editors to a T_TableItemUni_ViewModel and sizes the editors from the
' table's metadata. It then restores the saved layout and shows the form modally. The view model's
' IsEditMode drives which controls are enabled and blocks leaving the focused row until the edit
' ends.
Imports DevExpress.Utils.MVVM
Imports DevExpress.XtraEditors
Imports DevExpress.XtraBars
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraBars.Ribbon
Imports LanviVo
Imports JalviVia
Imports MidetorLocCore
Imports ObraBex

Partial Public Class F_A_T_TableUni
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

#Region "Controls"

    ''' <summary>
    ''' Popup holding the export items, opened from the export group's caption button.
    ''' </summary>
    Private WithEvents pmExport As DevExpress.XtraBars.PopupMenu

#End Region

#Region "Fields"

    ' Copy action support

#End Region

#Region "Initialize"

    ''' <summary>
    ''' Needs tbl_Name and bolReadOnly already set, because they are handed to the view model before
    ''' its Run call.
    ''' </summary>
    Private Sub InitializeBindings()
        Dim fluent As MVVMContextFluentAPI(Of T_TableItemUni_ViewModel) =
        Me.mvvmContext.OfType(Of T_TableItemUni_ViewModel)()

        viewModel = mvvmContext.GetViewModel(Of T_TableItemUni_ViewModel)()

        viewModel.TBL_Name = tbl_Name
        viewModel.IsReadOnly = bolReadOnly
        viewModel.Run()

        AddHandler mvvmContext.BindingConvert, Sub(s As Object, e As BindingConvertEventArgs)
                                               End Sub
        AddHandler mvvmContext.BindingError, Sub(s As Object, e As BindingErrorEventArgs)
                                             End Sub
        ' Edit mode gives EnableButtons False, which hands True to the group box toggle and False
        ' to the grid menu; leaving edit mode reverses both.
        fluent.SetTrigger(Of Boolean)(Function(x As T_TableItemUni_ViewModel) x.IsEditMode, Sub(isEdit As Boolean) EnableButtons(Not isEdit))

        fluent.SetDxBindingInt(Me.ucnTabelleID, Function(x As T_TableItemUni_ViewModel) x.SelectedItem.ID)
        fluent.SetDxBindingText(Me.uctTabelleNummer, Function(x As T_TableItemUni_ViewModel) x.SelectedItem.NUMMER)
        fluent.SetDxBindingText(Me.uctTabelleKurz, Function(x As T_TableItemUni_ViewModel) x.SelectedItem.KURZ)
        fluent.SetDxBindingText(Me.uctTabelleLang, Function(x As T_TableItemUni_ViewModel) x.SelectedItem.LANG)
        fluent.SetDxBindingInt(Me.ucnTabelleLDNR, Function(x As T_TableItemUni_ViewModel) x.SelectedItem.LDNR)
        fluent.SetDxBindingCheck(Me.uccTabelleStandart, Function(x As T_TableItemUni_ViewModel) x.SelectedItem.STANDART)
        fluent.SetDxBindingCheck(Me.uccTabelleUnzulassig, Function(x As T_TableItemUni_ViewModel) x.SelectedItem.UNZULASSIG)

        ' Lets the view model decide when the ID editor is locked.
        fluent.SetBinding(Me.ucnTabelleID, Function(e As ucNumber) e.ValueLock, Function(x As T_TableItemUni_ViewModel) x.ReadOnly_ID)

        fluent.BindCommand(Me.bbiNeu, Sub(x As T_TableItemUni_ViewModel) x.CreateData())
        ' After a new record is created, focus moves to the ID editor so it can be filled in
        ' first.
        fluent.WithCommand(Sub(x As T_TableItemUni_ViewModel) x.CreateData()).After(Sub() Me.ucnTabelleID.Focus())

        fluent.BindCommand(Me.bbiBearbeiten, Sub(x As T_TableItemUni_ViewModel) x.EditData())
        fluent.WithCommand(Sub(x As T_TableItemUni_ViewModel) x.EditData()).After(Sub() Me.uctTabelleNummer.Focus())
        fluent.BindCommand(Me.bbiSpeichern, Sub(x As T_TableItemUni_ViewModel) x.SaveData())
        ' AfterSave always returns True, so nothing changes on screen after a save.
        fluent.WithCommand(Sub(x As T_TableItemUni_ViewModel) x.SaveData()).After(Sub() AfterSave())
        fluent.BindCommand(Me.bbiLoschen, Sub(x As T_TableItemUni_ViewModel) x.DeleteData())
        fluent.BindCommand(Me.bbiAbbrechen, Sub(x As T_TableItemUni_ViewModel) x.CancelEdit())
        fluent.BindCommand(Me.bbiClose, Sub(x As T_TableItemUni_ViewModel) x.CloseForm())

        fluent.SetBinding(
        gcData,
        Function(gc As GridControl) gc.DataSource,
        Function(vm As T_TableItemUni_ViewModel) vm.DataItems,
        Nothing,
        Nothing)

        ' Two-way link: a focused grid row becomes SelectedItem, or Nothing when the row is not a
        ' T_TableItemUni. When the view model changes SelectedItem, FindRow locates that entity
        ' and the grid focuses it.
        fluent.WithEvent(Of GridView, FocusedRowObjectChangedEventArgs)(gvData, "FocusedRowObjectChanged").SetBinding(
        Function(x As T_TableItemUni_ViewModel) x.SelectedItem,
        Function(args As FocusedRowObjectChangedEventArgs) TryCast(args.Row, T_TableItemUni),
        Sub(gView As GridView, entity As T_TableItemUni)
            gView.FocusedRowHandle = gView.FindRow(entity)
        End Sub)

        ' Only a left double click starts editing; single clicks and other buttons just move
        ' focus.
        fluent.WithEvent(Of RowClickEventArgs)(gvData, "RowClick").EventToCommand(
        Sub(x As T_TableItemUni_ViewModel) x.EditData(),
        Function(args As RowClickEventArgs) args.Clicks = 2 AndAlso args.Button = Windows.Forms.MouseButtons.Left)

        ' Keeps the grid on the current row while edit mode is on, so the record being edited
        ' stays selected.
        AddHandler gvData.BeforeLeaveRow, AddressOf BeforeLeaveRowHandler

    End Sub

    Private Sub InitializeControls()
        ' Metadata columns with other names are skipped, and editors for missing columns keep
        ' their designer settings.
        Dim tableMetaData As T_TableMetadata = Me.viewModel.GetTableMetaData()
        For i As Integer = 0 To tableMetaData.TblColumns.Count - 1
            Select Case tableMetaData.TblColumns(i).Name
                Case "ID"
                    ucnTabelleID.ValueSize = 8
                Case "NUMMER"
                    uctTabelleNummer.ValueMaxLenght = tableMetaData.TblColumns(i).MaxLength
                    uctTabelleNummer.ValueRequired = tableMetaData.TblColumns(i).Required
                Case "KURZ"
                    uctTabelleKurz.ValueMaxLenght = tableMetaData.TblColumns(i).MaxLength
                    uctTabelleKurz.ValueRequired = tableMetaData.TblColumns(i).Required
                Case "LANG"
                    uctTabelleLang.ValueMaxLenght = tableMetaData.TblColumns(i).MaxLength
                    uctTabelleLang.ValueRequired = tableMetaData.TblColumns(i).Required
                Case "LDNR"
                    ucnTabelleLDNR.ValueSize = 4
            End Select
        Next
    End Sub

    ''' <summary>
    ''' Blocks until the dialog closes. The result is simply the inverse of pReadOnly and does not
    ''' depend on whether anything was saved.
    ''' </summary>
    Public Function Run(ByVal pReadOnly As Boolean, ByVal pTblName As String, ByVal pTblCaption As String) As Boolean
        bolReadOnly = pReadOnly
        tbl_Name = pTblName

        ' InitializeControls uses the view model created in InitializeBindings, so the two must
        ' stay in this order. In design mode neither runs.
        If Not Me.mvvmContext.IsDesignMode Then
            InitializeBindings()
            InitializeControls()
        End If

        C_Loc.LoadFormStrings(Me, True)
        Me.Text = pTblCaption

        ' Copy action support
        gvMem = New C_GridView_Menu(gvData)

        ' Starts out of edit mode.
        EnableButtons(True)

        C_Position.LoadFormDX(Me, tbl_Name, New DevExpress.XtraGrid.GridControl() {gcData})
        MyBase.ShowDialog()

        Return Not bolReadOnly
    End Function

#End Region

#Region "Methods"

    ''' <summary>
    ''' pValue True means not editing. The group box toggle gets the inverse, while the grid menu
    ''' gets pValue as is.
    ''' </summary>
    Private Sub EnableButtons(ByVal pValue As Boolean)
        Call JalviVia.C_Layout.EnabledGroupBoxDX(Not pValue, Me.gcControls)

        Call gvMem.SetValue(pValue)
    End Sub

    Private Function AfterSave() As Boolean
        Return True
    End Function

    Private Sub BeforeLeaveRowHandler(sender As Object, e As RowAllowEventArgs)
        ' Blocks leaving the row while IsEditMode is True.
        e.Allow = Not viewModel.IsEditMode
    End Sub

#End Region

#Region "Form Events"

    Private Sub F_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Clears column filters and the search text before SaveFormDX, so the grid it saves has no
        ' filter.
        gvData.ClearColumnsFilter()
        gvData.FindFilterText = ""

        C_Position.SaveFormDX(Me, tbl_Name, New DevExpress.XtraGrid.GridControl() {gcData})
    End Sub

    ''' <summary>
    ''' One handler serves all seven export items. The clicked item goes to c_grid.Export so it can
    ''' tell which export was chosen.
    ''' </summary>
    Private Sub Export_Click(sender As Object, e As ItemClickEventArgs) Handles bbiExportToHTML.ItemClick, bbiExportToXLSX.ItemClick, bbiExportToPDF.ItemClick, bbiExportToText.ItemClick, bbiExportToXLS.ItemClick, bbiExportToRTF.ItemClick, bbiExportToMHT.ItemClick
        c_grid.Export(Me.gcData, Me.gvData, e.Item)
    End Sub

    Private Sub bbiPrintPreview_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiPrintPreview.ItemClick
        ' Prints the grid with the form caption, which Run set to the table caption.
        C_PrintXtra.DruckPreview(gcData, Text, 1)
    End Sub

    Private Sub rpgExport_CaptionButtonClick(sender As Object, e As RibbonPageGroupEventArgs) Handles rpgExport.CaptionButtonClick
        ' Opens the export menu where the mouse is.
        Me.pmExport.ShowPopup(MousePosition)
    End Sub

#End Region

End Class
