' Shows and edits the ordered list of fields configured for one app configuration header in a
' DevExpress grid. Each row carries a field id, a display name, a position (the display row the
' field lands on) and a line-break flag. Run must come first: it builds the query filter from
' Jalvevia, FieldType and IsFilter, loads the rows into _dtFields and binds that table to the
' grid. AddField, RemoveField, the line-break checkbox and the UP/DOWN header buttons then change
' _dtFields in place, and OnFieldAdd and OnFieldChenged keep the positions in line with the
' line-break flags. GetRownumber and GetLinebreak read the current state back by field id.
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraBars
Imports DevExpress.XtraBars.Docking2010
Imports DevExpress.XtraBars.Navigation
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraPrinting.Native
Imports MidetorLocCore
Imports DorlaVex
Imports JalviVia

Public Class ucBRIRIVO_AppConfigFields
    ''' <summary>
    ''' Type prefix matched against T_JALVEVIA_FELDER.TYP; Run appends suffixes such as _ADR or
    ''' _PROJ to it.
    ''' </summary>
    Private _jalvevia As String = ""
    Private _FieldType As String = ""
    ''' <summary>
    ''' The one table bound to gcField; every method reads or edits it, and Run replaces it on each
    ''' load.
    ''' </summary>
    Private _dtFields As New DataTable
    Private _caption As String = ""
    ''' <summary>
    ''' Makes Run select rows with IST_FILTER = 1 instead of 0 and lock the line-break column.
    ''' </summary>
    Private _isFilter As Boolean = False

#Region "Properties"
    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> Public Property GridCaption As String
        Get
            Return _caption
        End Get
        Set(ByVal value As String)
            _caption = value
        End Set
    End Property
    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> Public Property Jalvevia As String
        Get
            Return _jalvevia
        End Get
        Set(ByVal value As String)
            _jalvevia = value
        End Set
    End Property
    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> Public Property FieldType As String
        Get
            Return _FieldType
        End Get
        Set(ByVal value As String)
            _FieldType = value
        End Set
    End Property
    ''' <summary>
    ''' Has no getter; it is read only through _isFilter and takes effect on the next Run.
    ''' </summary>
    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> Public WriteOnly Property IsFilter As Boolean
        Set(ByVal value As Boolean)
            _isFilter = value
        End Set
    End Property
#End Region
#Region "Public"
    ''' <summary>
    ''' True makes the grid read-only and disables every header button, and False unlocks both, so
    ''' the parameter is the opposite of the editing state.
    ''' </summary>
    Public Sub EnableButtons(ByVal Value As Boolean)
        gvField.OptionsBehavior.Editable = Not Value
        For i As Integer = 0 To gcGrid.CustomHeaderButtons.Count - 1
            gcGrid.CustomHeaderButtons(i).Properties.Enabled = Not Value
        Next
    End Sub
    ''' <summary>
    ''' Jalvevia, FieldType, IsFilter and GridCaption must be set before this call. It reloads every row
    ''' and drops unsaved changes.
    ''' </summary>
    Public Sub Run(ByVal idKopf As Integer)
        ' Localized texts keyed by id: 749 and 750 for the DOWN and UP buttons, and 2741, 2743 and
        ' 2744 for the column captions.
        Dim loc As Collection = C_Loc.LoadColString(1, "749,750,2741,2744,2743", "")
        Dim whereTyp As String
        Dim fpTyp As String
        ' UP DOWN $BTN
        For i As Integer = 0 To gcGrid.CustomHeaderButtons.Count - 1
            ' Buttons are recognised by their Tag, which GcGrid_CustomButtonClick also uses.
            Select Case gcGrid.CustomHeaderButtons(i).Properties.Tag
                Case "UP"
                    gcGrid.CustomHeaderButtons(i).Properties.Caption = loc("750")
                Case "DOWN"
                    gcGrid.CustomHeaderButtons(i).Properties.Caption = loc("749")
            End Select
        Next
        ' Single quotes are doubled because Jalvevia is placed inside SQL string literals.
        Dim jalveviaSql As String = Replace(Jalvevia, "'", "''")
        ' An unknown FieldType keeps 1=0, so the query returns no rows but still yields the
        ' columns the grid setup below expects.
        whereTyp = " 1=0 "
        Select Case FieldType
            Case "DETAIL", "OVERVIEW"
                'Grid Adresse, PROJ und WAREN nur die Felder rausscuhen
                whereTyp = " ( T_JALVEVIA_FELDER.TYP ='" & jalveviaSql & "' OR  T_JALVEVIA_FELDER.TYP='" & jalveviaSql & "_ADR' OR T_JALVEVIA_FELDER.TYP='" & jalveviaSql & "_FREE' ) "
                ' Here Jalvevia is compared unescaped; only the filter overview of TO also
                ' includes the _PROJ fields.
                If _isFilter AndAlso FieldType = "OVERVIEW" AndAlso Jalvevia = "TO" Then
                    whereTyp = " ( T_JALVEVIA_FELDER.TYP ='" & jalveviaSql & "' OR  T_JALVEVIA_FELDER.TYP='" & jalveviaSql & "_ADR' OR T_JALVEVIA_FELDER.TYP='" & jalveviaSql & "_FREE' OR T_JALVEVIA_FELDER.TYP='" & jalveviaSql & "_PROJ' ) "
                End If
            Case "PROJ", "PROJ_OVERVIEW"
                whereTyp = " ( T_JALVEVIA_FELDER.TYP ='" & jalveviaSql & "_PROJ') "
            Case "WAREN", "WAREN_OVERVIEW"
                whereTyp = " ( T_JALVEVIA_FELDER.TYP ='" & jalveviaSql & "_WAREN') "
            Case "EUDR", "EUDR_OVERVIEW"
                whereTyp = " ( T_JALVEVIA_FELDER.TYP ='" & jalveviaSql & "_EUDR') "
            Case "CERT", "CERT_OVERVIEW"
                whereTyp = " ( T_JALVEVIA_FELDER.TYP ='" & jalveviaSql & "_CERT') "
            Case "MENGE", "MENGE_OVERVIEW"
                whereTyp = " ( T_JALVEVIA_FELDER.TYP ='" & jalveviaSql & "_MENGE') "
            Case "PREIS", "PREIS_OVERVIEW"
                whereTyp = " ( T_JALVEVIA_FELDER.TYP ='" & jalveviaSql & "_PREIS') "
            Case "MAP"
                ' MAP matches every type that starts with Jalvevia, so the tooltip can use fields of
                ' all its groups.
                whereTyp = " ( T_JALVEVIA_FELDER.TYP like '" & jalveviaSql & "%') "

        End Select
        ' fpTyp picks which column pair is read: MAP uses the _MAP_TOOLTIP pair, any value
        ' containing OVERVIEW (for example PROJ_OVERVIEW) the _OVERVIEW pair, and every other
        ' value the _DETAIL pair.
        fpTyp = ""
        Select Case FieldType
            Case "MAP"
                fpTyp = "MAP_TOOLTIP"
            Case Else
                If FieldType.Contains("OVERVIEW") Then
                    fpTyp = "OVERVIEW"
                Else
                    fpTyp = "DETAIL"
                End If
        End Select
        ' Rows without a row number for the chosen layout are left out, and the rest arrive in
        ' ROWNUMBER order, which the position logic relies on because it walks table rows in
        ' sequence. The name falls back from the configured BEZEICHNUNG to LANG and then
        ' FELD_NAME. idKopf is appended after a literal 0, so 12 becomes =012, which is still
        ' numerically 12.
        _dtFields = C_Data.Table("SELECT K.ID_T_JALVEVIA_FELDER, " _
                                 & " ZEILENUMBRUCH_" & fpTyp & " ZEILENUMBRUCH, ROWNUMBER_" & fpTyp & " POSITION, ISNULL(K.BEZEICHNUNG , ISNULL(T_JALVEVIA_FELDER.LANG, T_JALVEVIA_FELDER.FELD_NAME) ) " _
                                 & " BEZEICHNUNG " _
                                 & " FROM JALVEVIA_APP_KONFIG K " _
                                 & " LEFT JOIN T_JALVEVIA_FELDER ON T_JALVEVIA_FELDER.ID= K.ID_T_JALVEVIA_FELDER " _
                                 & " WHERE " & whereTyp & " AND K.ID_JALVEVIA_APP_KONFIG_KOPF =0" & idKopf _
                                 & " AND  ISNULL(K.IST_FILTER,0) = " & If(_isFilter, "1", "0") _
                                 & " AND ROWNUMBER_" & fpTyp & " IS NOT NULL " _
                                 & " ORDER BY ROWNUMBER_" & fpTyp)

        gcGrid.Text = GridCaption
        ' Inside an accordion the caption goes to the owning element and the grid header is
        ' cleared, so the caption is not shown twice.
        Dim xAccItem As AccordionControlElement = getAccordionElement()
        If xAccItem IsNot Nothing Then
            xAccItem.Text = GridCaption
            gcGrid.Text = ""
        End If

        gvField.Tag = True
        gcField.DataSource = _dtFields
        gvField.Tag = False
        ' Only ZEILENUMBRUCH stays editable, and only outside filter mode; position and name
        ' cannot be focused.
        With gvField
            For i As Integer = 0 To .Columns.Count - 1
                Select Case .Columns.Item(i).FieldName
                    Case "POSITION"
                        .Columns.Item(i).Caption = loc("2744")
                        .Columns.Item(i).OptionsColumn.AllowFocus = False
                        .Columns.Item(i).OptionsColumn.TabStop = False
                        C_GridDX.ColumnDisabled(.Columns.Item(i))
                    Case "ZEILENUMBRUCH"
                        .Columns.Item(i).Caption = loc("2743") '$linebreak
                        If _isFilter Then
                            C_GridDX.ColumnDisabled(.Columns.Item(i))
                        End If
                    Case "BEZEICHNUNG"
                        .Columns.Item(i).Caption = loc("2741") ' field
                        .Columns.Item(i).OptionsColumn.AllowFocus = False
                        .Columns.Item(i).OptionsColumn.TabStop = False
                        'Bearbeitungsmodus auch grau hinterlegen
                        C_GridDX.ColumnDisabled(.Columns.Item(i))
                    ' ID_T_JALVEVIA_FELDER is hidden but stays a column, because the lookups by field
                    ' id depend on it.
                    Case Else
                        .Columns.Item(i).Visible = False
                        .Columns.Item(i).OptionsColumn.ShowInCustomizationForm = False
                End Select
            Next
        End With

        gvField.BestFitColumns()
    End Sub

    ''' <summary>
    ''' Returns the accordion element whose content container directly hosts this control, or
    ''' Nothing when the parent is anything else or has no owner element.
    ''' </summary>
    Private Function getAccordionElement() As AccordionControlElement
        If Parent IsNot Nothing AndAlso TypeOf Parent Is AccordionContentContainer Then
            Dim parentContent As AccordionContentContainer = CType(Parent, AccordionContentContainer)
            If parentContent.OwnerElement IsNot Nothing Then
                Return parentContent.OwnerElement
            End If
            parentContent = Nothing
        End If
        Return Nothing
    End Function


    ''' <summary>
    ''' drdata must carry ID and JALVEVIA_FIELD columns. The new row is appended at the end and
    ''' positioned by OnFieldAdd from the current last row, and the hosting accordion element is
    ''' expanded so the new field can be seen.
    ''' </summary>
    Public Sub AddField(ByVal drdata As DataRow)
        Dim dr As DataRow = _dtFields.NewRow()

        dr("ID_T_JALVEVIA_FELDER") = drdata("ID")
        dr("BEZEICHNUNG") = drdata("JALVEVIA_FIELD")
        OnFieldAdd(dr)
        _dtFields.Rows.Add(dr)
        gvField.RefreshData()

        Dim xAccItem As AccordionControlElement = getAccordionElement()
        If xAccItem IsNot Nothing Then
            xAccItem.Expanded = True
        End If
    End Sub
    Public Sub RemoveField(ByVal FiedlId As Integer)
        Dim ri As Integer
        ' ri starts at 0, so the search runs from the first row handle; it compares the id as
        ' display text and returns Integer.MinValue, the invalid handle, when nothing matches.
        ri = gvField.LocateByDisplayText(ri, gvField.Columns("ID_T_JALVEVIA_FELDER"), FiedlId)
        If ri <> Integer.MinValue Then
            gvField.DeleteRow(ri)
            ' AcceptChanges drops the deleted row from Rows, so later index loops and Field(Of
            ' Integer) lookups do not meet it.
            _dtFields.AcceptChanges()
        End If
        gvField.RefreshData()
        ' Positions are rebuilt from the first row, which closes any gap the removed field left.
        OnFieldChenged(-1)
    End Sub
    ''' <summary>
    ''' Does nothing when the column or the field id is not in the grid; positions are not
    ''' recomputed here.
    ''' </summary>
    Public Sub ChangeValue(ByVal FiedlId As Integer, ByVal ColName As String, ByVal ColValue As Object)
        Dim ri As Integer
        If gvField.Columns(ColName) Is Nothing Then
            Exit Sub
        End If

        ri = gvField.LocateByDisplayText(ri, gvField.Columns("ID_T_JALVEVIA_FELDER"), FiedlId)
        If ri <> Integer.MinValue Then
            gvField.SetRowCellValue(ri, ColName, ColValue)
            gvField.RefreshData()
        End If
    End Sub
    ''' <summary>
    ''' Writes the checkbox value into the row at once as a Boolean, so the new flag reaches the row
    ''' before the editor closes.
    ''' </summary>
    Private Sub gvField_CellValueChanging(sender As Object, e As CellValueChangedEventArgs) Handles gvField.CellValueChanging
        Select Case e.Column.FieldName
            Case "ZEILENUMBRUCH"
                gvField.SetRowCellValue(e.RowHandle, e.Column, CBool(e.Value))
        End Select
    End Sub
    ''' <summary>
    ''' A line-break change only affects the rows after it, so recomputation starts after the
    ''' changed row's handle.
    ''' </summary>
    Private Sub gvField_CellValueChanged(sender As Object, e As CellValueChangedEventArgs) Handles gvField.CellValueChanged
        Select Case e.Column.FieldName
            Case "ZEILENUMBRUCH"
                OnFieldChenged(e.RowHandle)
        End Select
    End Sub


    ''' <summary>
    ''' A new field follows the last row's flag: after a break it opens the next position and
    ''' carries a break itself; otherwise it shares the last position without one. Example: a last
    ''' row at 3 with a break gives 4 and 1, without a break gives 3 and 0, and an empty list gives
    ''' 1 and 1.
    ''' </summary>
    Private Sub OnFieldAdd(ByRef dr As DataRow)
        If _dtFields.Rows.Count > 0 Then
            With _dtFields.Rows(_dtFields.Rows.Count - 1)
                If CBool(.Item("ZEILENUMBRUCH")) Then
                    dr("POSITION") = .Item("POSITION") + 1
                    dr("ZEILENUMBRUCH") = 1
                Else
                    dr("POSITION") = .Item("POSITION")
                    dr("ZEILENUMBRUCH") = 0
                End If
            End With
        Else
            dr("POSITION") = 1
            dr("ZEILENUMBRUCH") = 1
        End If
    End Sub
    ''' <summary>
    ''' Rows after startIndex get their position from their predecessor: the same position, or one
    ''' more when the predecessor has a line break, while row 0 gets 1. Example with flags A=1, B=0,
    ''' C=1, D=0: A 1, B 2, C 2, D 3. Pass -1 to rebuild every row; rows up to startIndex keep their
    ''' values.
    ''' </summary>
    Private Sub OnFieldChenged(ByVal startIndex As Integer)
        Dim iR As Integer = 0
        For i As Integer = 0 To _dtFields.Rows.Count - 1
            iR += 1
            If i > startIndex Then
                If i > 0 Then
                    If CBool(_dtFields.Rows(i - 1).Item("ZEILENUMBRUCH")) Then
                        iR = CInt(_dtFields.Rows(i - 1).Item("POSITION")) + 1
                        _dtFields.Rows(i).Item("POSITION") = iR
                    Else
                        iR = CInt(_dtFields.Rows(i - 1).Item("POSITION"))
                        _dtFields.Rows(i).Item("POSITION") = iR
                    End If
                Else
                    _dtFields.Rows(0).Item("POSITION") = iR
                End If
            End If
        Next
        gvField.RefreshData()
    End Sub
    ''' <summary>
    ''' Returns -1 when the field is not in the list. Every row needs a non-null ID_T_JALVEVIA_FELDER,
    ''' because Field(Of Integer) throws on DBNull.
    ''' </summary>
    Public Function GetRownumber(ByVal FieldId As Integer) As Integer
        Dim res As Integer = -1
        Dim dr As DataRow
        If _dtFields.Rows.Count <> 0 Then
            ' FirstOrDefault takes the first row with that id, so any duplicates after it are
            ' ignored.
            dr = (From r As DataRow In _dtFields
                  Where r.Field(Of Integer)("ID_T_JALVEVIA_FELDER") = FieldId).FirstOrDefault()
            If dr IsNot Nothing Then
                res = CInt(dr.Item("POSITION"))
            End If
        End If
        Return res
    End Function
    ''' <summary>
    ''' Uses the same lookup as GetRownumber and returns 1 or 0 for the line-break flag, or -1 when
    ''' the field is absent; it has the same need for non-null ids.
    ''' </summary>
    Public Function GetLinebreak(ByVal FieldId As Integer) As Integer
        Dim res As Integer = -1
        Dim dr As DataRow
        If _dtFields.Rows.Count <> 0 Then
            dr = (From r As DataRow In _dtFields
                  Where r.Field(Of Integer)("ID_T_JALVEVIA_FELDER") = FieldId).FirstOrDefault()
            If dr IsNot Nothing Then
                If CBool(dr.Item("ZEILENUMBRUCH")) Then
                    res = 1
                Else
                    res = 0
                End If
            End If
        End If
        Return res
    End Function

    Private Sub GcGrid_CustomButtonClick(sender As Object, e As BaseButtonEventArgs) Handles gcGrid.CustomButtonClick
        ' Negative handles are not data rows, and the first-row and last-row checks keep MoveRow
        ' from inserting outside the table.
        If gvField.FocusedRowHandle < 0 OrElse _dtFields.Rows.Count = 0 Then
            Exit Sub
        End If
        If e.Button.Properties.Tag = "UP" Then
            If gvField.FocusedRowHandle = 0 Then
                Exit Sub
            Else
                MoveRow(-1)
            End If
        ElseIf e.Button.Properties.Tag = "DOWN" Then
            If gvField.FocusedRowHandle = gvField.DataRowCount - 1 Then
                Exit Sub
            Else
                MoveRow(1)
            End If
        End If
    End Sub
    Private Sub MoveRow(ByVal move As Integer)
        ' The 0 prefix turns an empty position into 0 instead of failing the conversion.
        Dim ri As Integer = CInt("0" & gvField.GetDataRow(gvField.FocusedRowHandle)("POSITION").ToString)
        Dim idField As Integer = CInt(gvField.GetDataRow(gvField.FocusedRowHandle)("ID_T_JALVEVIA_FELDER").ToString)
        Dim fi As Integer = -1
        Dim fr As DataRow = Nothing
        ' The loop does not stop early, so with a duplicate id the last match wins.
        For i As Integer = 0 To _dtFields.Rows.Count - 1
            If _dtFields.Rows(i)("ID_T_JALVEVIA_FELDER") = idField Then
                fr = _dtFields.Rows(i)
                fi = i

            End If
        Next
        If fi >= 0 Then
            ' The row is copied, removed and reinserted because a DataRow cannot be moved in
            ' place; the copy carries its line-break flag along. Example: rows A, B, C with B
            ' focused and move -1 become A, C after the removal, then B is inserted at index 0,
            ' giving B, A, C.
            Dim rnw As DataRow = _dtFields.NewRow
            rnw.ItemArray = fr.ItemArray
            rnw("POSITION") = ri + move
            _dtFields.Rows.Remove(fr)
            _dtFields.Rows.InsertAt(rnw, fi + move)
            _dtFields.AcceptChanges()
            ' All positions, the copy's included, are rebuilt from the new row order.
            OnFieldChenged(-1)
            gvField.RefreshData()
            gvField.ClearSelection()
            Dim idR As Integer
            ' The moved row has a new handle, so it is found again by id to restore focus and
            ' selection.
            idR = gvField.LocateByDisplayText(idR, gvField.Columns("ID_T_JALVEVIA_FELDER"), idField)
            If idR <> Integer.MinValue Then
                gvField.FocusedRowHandle = idR
                gvField.SelectRow(idR)
            End If
        End If
    End Sub


#End Region

End Class
