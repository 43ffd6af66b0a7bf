' Lists EUDR header records for one module item and type in a DevExpress grid, loaded through the
' stored procedure midetor_EUDR_KOPF_SEL. Init must run first: it stores the item id and type,
' builds the grid menu, loads data, arranges columns and restores the saved layout, while Close
' saves the layout again. Creating, adding, removing and editing rows all reload through
' RefreshData, which can refocus a given row. Focus changes reach the host through OnCustomAction,
' and gvEUDR.Tag holds them back while a reload runs.
Imports DevExpress.XtraGrid.Views.Grid
Imports Microsoft.Data.SqlClient
Imports LanviVo
Imports MidetorLocCore
Imports CalbeTra
Imports JalviVia
Imports LanreTo
Imports DorlaVex
Imports MidetorNGcustom

Public Class ucEUDRGrid

#Region "variables"
    Private IdModule As Integer
    Private TypEUDR As String
    Private isFirstLoad As Boolean = True
    Private colString As Collection = Nothing
    ''' <summary>
    ''' True while EnableButtons was called with False, and then double-click editing is blocked.
    ''' </summary>
    Private isEditMode As Boolean
    Dim gvMem As C_GridView_Menu

    'Senden von Ereignissen
    Public Event OnCustomAction As DataAction
#End Region

#Region "Usercontrol Properties"
    Public ReadOnly Property IdItem() As Integer
        Get
            Return Me.getGridFocusedRowId()
        End Get
    End Property
    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>
    Public WriteOnly Property ModuleId() As Integer
        Set(ByVal value As Integer)
            IdModule = value
        End Set
    End Property
    Public ReadOnly Property Grid As DevExpress.XtraGrid.GridControl
        Get
            Grid = Me.gcEUDR
        End Get
    End Property

#End Region

#Region "Methods"
    Public Sub Init(ByVal pIdModule As Integer, ByVal pTyp As String)
        IdModule = pIdModule
        TypEUDR = pTyp
        colString = C_Loc.LoadColString(2, "4599,4600,4601,4603,4604,4605,4610,4629,4628,4606,3020,3099,4625,4630", "")
        ' gvMem must exist before EnableButtons, which calls gvMem.SetValue.
        gvMem = New C_GridView_Menu(gvEUDR)
        EnableButtons(True)

        RefreshData(Nothing)
        ' Runs after RefreshData because the grid only has columns once the data source is bound
        ' and initialized.
        SetColumn()
        C_Position.LoadUctDX(Me, New DevExpress.XtraGrid.GridControl() {gcEUDR})
    End Sub

    Public Function Close() As Boolean
        ' Close always returns True.
        C_Position.SaveUctDX(Me, New DevExpress.XtraGrid.GridControl() {gcEUDR})
        Return True
    End Function

    Public Sub EnableButtons(ByVal pValue As Boolean)
        isEditMode = Not pValue
        gvMem.SetValue(pValue)
    End Sub

    Public Function RefreshData(Optional ByVal selID As Integer = Nothing) As DataTable
        ' Tag True makes gvEUDR_FocusedRowChanged return early during the rebind, so the host gets
        ' a single notification at the end.
        gvEUDR.Tag = True
        gcEUDR.DataSource = C_Data.Table("midetor_EUDR_KOPF_SEL", New SqlParameter() {C_Data.ParBindInt32("pID_ITEM", IdModule), C_Data.ParBindNVarCh("pTYP", 50, TypEUDR)})
        gvEUDR.ClearGrouping()
        gcEUDR.ForceInitialize()
        gvEUDR.OptionsSelection.EnableAppearanceFocusedCell = False

        ' The default selID of Nothing is 0, so no row is refocused.
        If selID <> Nothing Then
            Dim index As Integer
            ' Searches the ID column from row 0 (index starts at 0) for the display text of selID;
            ' Integer.MinValue is the grid's invalid handle for no match.
            index = gvEUDR.LocateByDisplayText(index, gvEUDR.Columns("ID"), selID)
            If index <> Integer.MinValue Then gvEUDR.FocusedRowHandle = index
        End If

        gvEUDR.Tag = False

        RaiseEvent OnCustomAction(getGridFocusedRowId(), "FOCUSEDROWCHANGED")
    End Function

    Public Function RelationEUDR_CreateAdd() As Integer
        ' A positive result is taken as the new record's id and becomes the focused row after the
        ' reload.
        Dim returnValue As Integer = C_EUDR.RelationEUDR_New(TypEUDR, IdModule)
        If returnValue > 0 Then
            If returnValue > 0 Then RefreshData(returnValue)
        End If

        Return returnValue
    End Function

    Public Function RelationEUDR_Add() As Integer
        Dim EUDRID As Int32
        ' EUDRID starts at 0, and only a positive value after the call triggers a reload focused
        ' on that row.
        C_EUDR.RelationEUDR_Add(IdModule, TypEUDR, EUDRID)
        If EUDRID > 0 Then RefreshData(EUDRID)
        Return EUDRID
    End Function

    Public Function RelationEUDR_Remove() As Boolean
        Dim pId As Integer = getGridFocusedRowId()

        ' getGridFocusedRowId gives 0 when no row is focused, which lands here.
        If pId <= 0 Then
            C_MssgBox.Meldung("FE-GL-01", ucMssgBoxTyp.Information, "", "")
            Return False
        End If
        Dim returnValue As Boolean = C_EUDR.RelationEUDR_Del(IdModule, pId, TypEUDR)
        ' Reloads without a selection because the removed row no longer exists.
        If returnValue Then RefreshData()
        Return returnValue
    End Function

    Private Function getGridFocusedRowId() As Integer

        If (gvEUDR.FocusedRowHandle < 0) Then
            Return Nothing
        End If

        ' The ID is read as text and passed through c_format.to_decimal before conversion, so a
        ' cell "42" yields 42.
        Return Convert.ToInt32(c_format.to_decimal(gvEUDR.GetDataRow(gvEUDR.FocusedRowHandle)("ID").ToString))

    End Function
#End Region

#Region "Eventhandler"

    Private Sub gvEUDR_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles gvEUDR.DoubleClick
        If Me.gvEUDR.FocusedRowHandle >= 0 And Not isEditMode Then
            Dim pId As Integer = getGridFocusedRowId()
            Dim oForm As New F_EUDREdit
            ' The form is opened read-only when the rights for node "EUDR" say so, and the grid
            ' reloads only if it reports a save.
            Dim isSaved As Boolean = oForm.RunModal(pId, C_Rights.IsNodeReadOnly("EUDR"), False)
            oForm.Dispose()
            If isSaved Then RefreshData(pId)
        End If
    End Sub

    Private Sub gvEUDR_RowCountChanged(sender As Object, e As EventArgs) Handles gvEUDR.RowCountChanged
        ' sender is late-bound, and when the focused handle still has a data row the change is
        ' passed on as a focus change.
        If Not IsNothing(sender.GetDataRow(sender.FocusedRowHandle)) Then gvEUDR_FocusedRowChanged(gvEUDR, Nothing)
    End Sub

    Private Sub gvEUDR_FocusedRowChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles gvEUDR.FocusedRowChanged
        ' Tag is Nothing before the first RefreshData, which IIf maps to False so events go
        ' through.
        If CBool(IIf(gvEUDR.Tag Is Nothing, False, gvEUDR.Tag)) Then Exit Sub
        RaiseEvent OnCustomAction(getGridFocusedRowId(), "FOCUSEDROWCHANGED")
    End Sub

#End Region

#Region "other method"
    ''' <summary>
    ''' Captions come from C_EUDR.GetColumnCaption, and ID_ columns are also removed from the
    ''' customization form. Every column is then hidden, and only those in columnsList are shown, in
    ''' list order, skipping names the data lacks. For example, UUID, third in the list, gets
    ''' VisibleIndex 2.
    ''' </summary>
    Private Sub SetColumn()

        Dim columnsList As List(Of String)

        With gvEUDR
            For i As Integer = 0 To .Columns.Count - 1
                .Columns(i).Caption = C_EUDR.GetColumnCaption(.Columns(i).FieldName)
                If .Columns(i).FieldName.StartsWith("ID_") Then
                    .Columns(i).Visible = False
                    .Columns(i).OptionsColumn.ShowInCustomizationForm = False
                End If
            Next
        End With


        columnsList = New List(Of String) From {
                    "REFERENZNUMMER",
                    "VERIFIZIERUNGSNUMMER",
                    "UUID",
                    "T_EUDR_STATUS_LANG",
                    "DATUM_VON",
                    "DATUM_BIS",
                    "NAME",
                    "T_OPERATOR_TYPE_KURZ",
                    "T_NATIONEN_ACTIVITY_KURZ_NATIO",
                    "T_NATIONEN_ENTRY_KURZ_NATIO",
                    "BEMERKUNG"
                    }

        For idx = 0 To gvEUDR.Columns.Count - 1
            gvEUDR.Columns(idx).Visible = False
        Next

        For id As Integer = 0 To columnsList.Count - 1
            If Not (gvEUDR.Columns(columnsList(id)) Is Nothing) Then
                gvEUDR.Columns(columnsList(id)).VisibleIndex = id
                gvEUDR.Columns(columnsList(id)).Visible = True
            End If
        Next

        gvEUDR.BestFitColumns()

    End Sub
#End Region

End Class
