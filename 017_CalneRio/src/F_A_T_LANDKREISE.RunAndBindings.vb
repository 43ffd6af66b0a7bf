' Edits the T_LANDKREIS table through a DevExpress MVVM view model. Run stores the read-only flag
' and table name and, outside design mode, binds the view model and then sizes editors from table
' metadata. It then loads strings, the grid menu, layout and grid columns, and shows the form
' modally. InitializeBindings must come before InitializeControls because it assigns viewModel.
' The IsEditMode trigger feeds EnableButtons.
Imports ObraBex
Imports DevExpress.Utils.MVVM
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports JalviVia

Partial Public Class F_A_T_LANDKREISE
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private Sub InitializeBindings()

        With mvvmContext.OfType(Of T_LANDKREIS_ViewModel)()

            ' TBL_Name and IsReadOnly are assigned before viewModel.Run, so both are already set
            ' when Run executes.
            viewModel = mvvmContext.GetViewModel(Of T_LANDKREIS_ViewModel)()

            viewModel.TBL_Name = tbl_Name
            viewModel.IsReadOnly = bolReadOnly

            viewModel.Run()

            AddHandler mvvmContext.BindingConvert, AddressOf BindingConvert
            AddHandler mvvmContext.BindingError, AddressOf BindingError

            ' Each change of IsEditMode calls EnableButtons with the new value.
            .SetTrigger(Of Boolean)(Function(x) x.IsEditMode,
                                    Sub(v)
                                        EnableButtons(v)
                                    End Sub)

            'Numeric
            .SetDxBindingInt(ucnTabelleID, Function(x) x.SelectedItem.ID)

            'Text
            .SetDxBindingText(uctTabelleNummer, Function(x) x.SelectedItem.NUMMER)
            .SetDxBindingText(uctTabelleKurz, Function(x) x.SelectedItem.KURZ)
            .SetDxBindingText(uctTabelleLang, Function(x) x.SelectedItem.LANG)


            'Numerc
            .SetDxBindingInt(ucnTabelleLDNR, Function(x) x.SelectedItem.LDNR)


            'Checkbox
            .SetDxBindingCheck(uccTabelleStandart, Function(x) x.SelectedItem.STANDART)
            .SetDxBindingCheck(uccTabelleUnzulassig, Function(x) x.SelectedItem.UNZULASSIG)

            'Hilfedateien (extecren KEY)
            .SetDxBindingHelp(uchBUNDESLAND, Function(x) x.Bundesland, Function(x) x.Bundesland_SQL)
            .SetDxBindingHelp(uchNATIONEN, Function(x) x.Nationen, Function(x) x.Nationen_SQL)

            .SetBinding(ucnTabelleID, Function(e) e.ValueLock, Function(x) x.ReadOnly_ID)

            ' Any value change in the Nationen help editor runs OnNationenChanged on the view
            ' model.
            .WithEvent(Of EventArgs)(uchNATIONEN, "ValueChanged").
                EventToCommand(Sub(x) x.OnNationenChanged)


            .BindCommand(bbiNeu, Sub(x) x.CreateData())
            ' After CreateData, EditFristCellAfterCreateDataID runs.
            .WithCommand(Sub(x) x.CreateData()).
                After(AddressOf EditFristCellAfterCreateDataID)

            .BindCommand(bbiBearbeiten, Sub(x) x.EditData())
            .WithCommand(Sub(x) x.EditData()).
                After(AddressOf EditFirstCellAfterAllTEdits)

            .BindCommand(bbiSpeichern, Sub(x) x.SaveData())
            ' SaveData is wrapped: CheckDataBeforeSave runs before it and EndSaveDataAfterSave
            ' after it.
            .WithCommand(Sub(x) x.SaveData()).
                Before(AddressOf CheckDataBeforeSave)
            .WithCommand(Sub(x) x.SaveData()).
                After(AddressOf EndSaveDataAfterSave)

            .BindCommand(bbiLoschen, Sub(x) x.DeleteData())

            .BindCommand(bbiAbbrechen, Sub(x) x.CancelEdit)

            .BindCommand(bbiClose, Sub(x) x.CloseForm)

            .SetBinding(gcData, Function(gc) gc.DataSource, Function(vm) vm.DataItems)

            ' The focused grid row becomes SelectedItem. TryCast yields Nothing for a row that is
            ' not a T_LandkreisItem. In the other direction, a change from the view model selects
            ' the focused row.
            .WithEvent(Of Views.Grid.GridView, Views.Base.FocusedRowObjectChangedEventArgs)(gvData, "FocusedRowObjectChanged").
                SetBinding(Of T_LandkreisItem)(Function(x) x.SelectedItem,
                                               Function(args) TryCast(args.Row, T_LandkreisItem),
                                               Sub(view, selected) view.SelectRow(view.FocusedRowHandle))

            ' A row click starts EditData only when IsValidRow accepts the click.
            .WithEvent(Of RowClickEventArgs)(gvData, "RowClick").
                EventToCommand(Sub(x) x.EditData(),
                               Function(e As RowClickEventArgs) BeszelGridController.IsValidRow(e))

        End With

        AddHandler gvData.BeforeLeaveRow, AddressOf BeforeLeaveRowHandler
    End Sub

    Private Sub InitializeControls()
        Dim tmd = viewModel.GetTableMetaData()

        ' ID and LDNR get fixed sizes of 8 and 4. NUMMER, KURZ and LANG take MaxLength from the
        ' metadata, and other column names are ignored.
        For i = 0 To tmd.TblColumns.Count - 1
            Dim attribName = tmd.TblColumns(i).Name
            Select Case attribName
                Case "ID"
                    ucnTabelleID.ValueSize = 8
                Case "NUMMER"
                    uctTabelleNummer.ValueMaxLenght = tmd.TblColumns(i).MaxLength
                Case "KURZ"
                    uctTabelleKurz.ValueMaxLenght = tmd.TblColumns(i).MaxLength
                Case "LANG"
                    uctTabelleLang.ValueMaxLenght = tmd.TblColumns(i).MaxLength
                Case "LDNR"
                    ucnTabelleLDNR.ValueSize = 4
            End Select
        Next
    End Sub

    Public Function Run(pReadOnly As Boolean) As Boolean
        bolReadOnly = pReadOnly
        tbl_Name = "T_LANDKREIS"

        ' Design mode skips both calls, so viewModel is never needed there.
        If Not mvvmContext.IsDesignMode Then
            InitializeBindings()
            InitializeControls()
        End If

        MidetorLocCore.C_Loc.LoadFormStrings(Me, True)

        ' gvMem must exist before EnableButtons, which calls gvMem.SetValue.
        gvMem = New C_GridView_Menu(gvData)

        EnableButtons(True)

        LanviVo.C_Position.LoadFormDX(Me, {gcData})

        SetGridColumns()

        ' ShowDialog blocks until the form closes.
        MyBase.ShowDialog()

        ' Returns True when bolReadOnly is False after the dialog closes; with pReadOnly False and
        ' no later change, that is True.
        Return Not bolReadOnly
    End Function
    ''' <summary>
    ''' Passes the negated value to EnabledGroupBoxDX for gcControls and the unchanged value to the
    ''' grid menu.
    ''' </summary>
    Private Sub EnableButtons(ByVal pValue As Boolean)
        JalviVia.C_Layout.EnabledGroupBoxDX(Not pValue, gcControls)
        gvMem.SetValue(pValue)

    End Sub
End Class
