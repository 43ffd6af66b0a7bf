' A user control whose grid lists every address type with the signature record, if one exists, for
' the header Id_Kopf. The table and key column used by its queries are chosen from the module
' name. Init must run first: it sets the table and key column, loads the captions, fills the grid
' and restores the saved layout, and Close saves that layout again. ActionEdit, which a
' double-click on a row also starts, creates a missing signature row and opens F_Unterschrift on
' it. If the dialog fails it deletes that new row again, and on success it reloads the grid with
' the edited row focused.
Imports System

Imports System.Windows.Forms
Imports LanreTo
Imports LanviVo
Imports DorlaVex
Imports WfpLocCore
Imports CalbeTra
Imports JalviVia
Imports CalneRio
Imports SoltaRo

Public Class ucBRIRIVO_Signature
    Dim _IdKopf As Integer = 0
    ''' <summary>
    ''' tableName and fieldName stay empty until Init matches a known module, and every query is
    ''' built from them.
    ''' </summary>
    Dim tableName As String = ""
    Dim fieldName As String = ""
    Dim ColString As Microsoft.VisualBasic.Collection = Nothing
    Dim gvMem As C_GridView_Menu

    ''' <summary>
    ''' Gives 0 when no data row is focused.
    ''' </summary>
    Public ReadOnly Property IdItem() As Integer
        Get
            Return getGridFocusedRowId()
        End Get
    End Property

    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> Public Property Id_Kopf() As Integer
        Get
            Return _IdKopf
        End Get
        Set(ByVal Value As Integer)
            _IdKopf = Value
        End Set
    End Property

    Public ReadOnly Property Grid() As DevExpress.XtraGrid.GridControl
        Get
            Return gcData
        End Get
    End Property

    Public Sub Init(ByVal pID_Kopf As Integer, ByVal pModuleName As String)
        _IdKopf = pID_Kopf

        ' Loads the captions that SetColumn looks up by these same codes.
        ColString = C_Loc.LoadColString(2, "5092,192,1761,5093,45", "")
        gvMem = New C_GridView_Menu(gvData)

        Select Case pModuleName
            Case JalveviaType.Bereitstellungsmeldung.Table
                fieldName = "ID_BEREITSMELDUNG"
                tableName = "BEREITSMELDUNG_UNTERSCHRIFT"
            Case JalveviaType.Lieferschein.Table
                fieldName = "ID_LIEFERSCHEIN"
                tableName = "LIEFERSCHEIN_UNTERSCHRIFT"
            Case JalveviaType.Transport.Table
                fieldName = "ID_TRANSPORTAUFTRAG"
                tableName = "TRANSPORTAUFTRAG_UNTERSCHRIFT"
            ' For an unknown module Init returns here, so the buttons, data, columns and layout
            ' are left untouched.
            Case Else
                Exit Sub
        End Select

        EnableButtons(True)

        ' Passing 0 means no row is searched for focus.
        RefreshData(0)

        SetColumn()

        C_Position.LoadUctDX(Me, New DevExpress.XtraGrid.GridControl() {gcData})
    End Sub

    Public Function Close() As Boolean
        C_Position.SaveUctDX(Me, New DevExpress.XtraGrid.GridControl() {gcData})
        Return True
    End Function

    Public Sub EnableButtons(ByVal pValue As Boolean)
        gvMem.SetValue(pValue)
    End Sub

    Public Sub RefreshData(ByVal selID As Integer)
        ' Starting from T_JALVEVIA_ADRESS_TYP with a left join lists every address type, also those
        ' without a signature record, whose ID then comes back null.
        Dim sSql As String = String.Format("select U.ID, U.{0} ID_KOPF, T_JALVEVIA_ADRESS_TYP.ID ID_T_JALVEVIA_ADRESS_TYP
            ,T_JALVEVIA_ADRESS_TYP.LANG T_JALVEVIA_ADRESS_LANG
            ,ISNULL(USERS.LANG,USERS.KURZ) USERS_KURZ
            ,U.QUELLE
            ,cast( CASE WHEN U.UNTERSCHRIFT IS NOT NULL THEN 1 ELSE 0 END as bit) HAS_UNTERSCHRIFT
            ,U.BEMERKUNG
            from T_JALVEVIA_ADRESS_TYP
            left join {1} U ON U.{2} = {3} AND U.ID_T_JALVEVIA_ADRESS_TYP =T_JALVEVIA_ADRESS_TYP.ID
            LEFT JOIN USERS ON USERS.ID = U.ID_USERS
            ORDER BY T_JALVEVIA_ADRESS_TYP.LDNR, T_JALVEVIA_ADRESS_TYP.LANG ", fieldName, tableName, fieldName, Id_Kopf)
        ' Id_Kopf is part of the join condition, so only signatures of this header fill the rows.
        ' The other address types still appear, with empty signature columns.
        gcData.DataSource = C_Data.Table(sSql)
        gvData.ClearGrouping()
        gcData.ForceInitialize()
        gvData.OptionsSelection.EnableAppearanceFocusedCell = False

        ' For an Integer, Nothing compares as 0, so a selID of 0 skips the search.
        If selID <> Nothing Then
            Dim idx As Integer
            ' The search starts at row 0. It returns Integer.MinValue when no row shows that ID,
            ' and the current focus is then kept.
            idx = gvData.LocateByDisplayText(idx, gvData.Columns("ID"), CStr(selID))
            If idx <> Integer.MinValue Then
                gvData.FocusedRowHandle = idx
            End If
        End If
    End Sub

    Public Function ActionEdit() As Boolean
        ' A negative handle means no data row is focused.
        If gvData.FocusedRowHandle < 0 Then
            C_MssgBox.Meldung("FE-GL-01")
            Return False
        End If

        Dim id As Integer = getGridFocusedRowId()
        ' The address type of the row is needed to insert a signature record that does not exist
        ' yet.
        Dim ID_T_JALVEVIA_ADRESS_TYP As Decimal = c_format.to_decimal(gvData.GetDataRow(gvData.FocusedRowHandle)("ID_T_JALVEVIA_ADRESS_TYP").ToString())
        ' An id of 0 marks a row with no signature record yet.
        Dim isNewID = (id = Nothing)
        If isNewID Then
            ' OUTPUT INSERTED.ID gives back the new key in the first cell. The row is stored with
            ' the current user and the source 'OBNEZO'.
            id = C_Data.Table(String.Format("INSERT INTO {0} ({1},ID_USERS ,ID_T_JALVEVIA_ADRESS_TYP, QUELLE) OUTPUT INSERTED.ID VALUES  ({2},{3},{4},'OBNEZO') ", tableName, fieldName, Id_Kopf, C_SharedData.ID_User, ID_T_JALVEVIA_ADRESS_TYP)).Rows(0)(0)
        End If

        Dim ok As Boolean
        Dim frmUnterschrift As New F_Unterschrift
        ok = frmUnterschrift.Run(id, False, tableName)
        frmUnterschrift.Dispose()

        ' The inserted row existed only for this dialog, so when the dialog fails it is removed
        ' and the address type stays without a record.
        If isNewID AndAlso Not ok Then
            'revert insert
            C_Data.ExecuteSQL(String.Format("DELETE FROM {0} WHERE ID= {1}", tableName, id))
        End If

        ' The grid reloads only on success and focuses the edited record by its ID.
        If ok Then
            RefreshData(id)
        End If
        Return ok
    End Function

    Private Function getGridFocusedRowId() As Integer
        If (gvData.FocusedRowHandle >= 0) Then
            Return Convert.ToInt32(c_format.to_decimal(gvData.GetDataRow(gvData.FocusedRowHandle)("ID").ToString()))
        Else
            ' Nothing converts to 0 here, which callers treat as "no record".
            Return Nothing
        End If
    End Function

    Private Sub gvEUDR_DoubleClick(sender As Object, e As EventArgs) Handles gvData.DoubleClick
        ' Double-clicks that land on no data row are ignored.
        If gvData.FocusedRowHandle >= 0 Then Me.ActionEdit()
    End Sub

    Private Sub SetColumn()
        With Me.gvData
            Dim i As Integer
            For i = 0 To CInt(.Columns.Count) - 1
                ' Columns not listed here keep their default captions.
                Select Case .Columns(i).FieldName
                    Case "T_JALVEVIA_ADRESS_LANG"
                        .Columns(i).Caption = ColString("5092")
                    Case "USERS_KURZ"
                        .Columns(i).Caption = ColString("192")
                    Case "QUELLE"
                        .Columns(i).Caption = ColString("1761")
                    Case "HAS_UNTERSCHRIFT"
                        .Columns(i).Caption = ColString("5093")
                    Case "BEMERKUNG"
                        .Columns(i).Caption = ColString("45")
                End Select
                ' Hides ID, ID_KOPF and ID_T_JALVEVIA_ADRESS_TYP, which only serve lookups.
                If .Columns(i).FieldName.StartsWith("ID") Then
                    .Columns(i).Visible = False
                    .Columns(i).OptionsColumn.ShowInCustomizationForm = False
                End If
            Next
        End With

        ' The widths are fitted after the captions are set, so they fit the new captions.
        gvData.BestFitColumns()
    End Sub

End Class
