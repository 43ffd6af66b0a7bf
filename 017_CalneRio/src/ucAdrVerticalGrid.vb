' Shows a DataTable in a vertical grid and keeps the caption of the hosting widget document in
' step with the record scrolled into view. RefreshData strips every column without a "Visible"
' extended property, binds the table, applies format and editor settings per column, and hides
' rows that are empty in all records. Setting Caption and scrolling both write the caption to the
' parent's document. getFocusedID reads the ID column of the focused record.
Imports DevExpress.XtraVerticalGrid
Imports DevExpress.XtraVerticalGrid.Events

Public Class ucAdrVerticalGrid
    Inherits DevExpress.XtraEditors.XtraUserControl
    Private _Caption As String
    Private _Visible As Boolean

    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>
    Public Property Caption As String
        Get
            Return Me._Caption
        End Get
        Set(ByVal Value As String)
            Me._Caption = Value
            ' Parent must be a WidgetContainer; with any other parent this cast fails.
            CType(CType(Parent, DevExpress.XtraBars.Docking2010.Views.Widget.WidgetContainer).Document, DevExpress.XtraBars.Docking2010.Views.BaseDocument).Caption = getDocumentCaption(vgc.LeftVisibleRecord + 1)
        End Set
    End Property
    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>
    Public Property VisibleDoc() As Boolean
        Get
            Return Me._Visible
        End Get
        Set(ByVal Value As Boolean)
            Me._Visible = Value
        End Set
    End Property

    ''' <summary>
    ''' The table passed in loses its unmarked columns in RefreshData.
    ''' </summary>
    Public Sub New(ByRef dt As DataTable)
        MyBase.New()
        'Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()
        'Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.
        RefreshData(dt, 0)
    End Sub


    Public Sub RefreshData(ByVal dt As DataTable, ByVal IdItem As Integer)
        ' The loop runs backwards so that removing a column doesn't shift the indexes still to be
        ' visited. ID is kept even without the marker because records are located and read through
        ' it.
        For i = dt.Columns.Count - 1 To 0 Step -1
            If dt.Columns(i).ColumnName <> "ID" AndAlso dt.Columns(i).ExtendedProperties.Contains("Visible") = False Then
                dt.Columns.Remove(dt.Columns(i))
            End If
        Next
        Me.vgc.DataSource = dt
        For RowCnt = 0 To vgc.Rows.Count - 1
            Dim FieldName = vgc.Rows(RowCnt).Properties.FieldName
            Dim Visible As Boolean = False
            With dt.Columns(FieldName).ExtendedProperties()
                If .Contains("FormatString") Then
                    ' Only "G" (general date/time) and "P2" (numeric) are mapped; any other format
                    ' string is ignored.
                    Select Case .Item("FormatString")
                        Case "G"
                            vgc.Rows(FieldName).Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
                            vgc.Rows(FieldName).Properties.DisplayFormat.FormatString = "G"
                        Case "P2"
                            vgc.Rows(FieldName).Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
                            vgc.Rows(FieldName).Properties.DisplayFormat.FormatString = .Item("FormatString")
                    End Select
                End If
                If .Contains("Repository") Then
                    vgc.Rows(FieldName).Properties.RowEdit = .Item("Repository")
                End If
            End With
            ' A Boolean row is shown only if some record holds True. Any other row is shown if
            ' some record has non-empty text. DBNull gives empty text, so a column that is null
            ' everywhere stays hidden.
            If vgc.Rows(FieldName).Properties.RowType.Name = "Boolean" Then
                For i = 0 To dt.Rows.Count - 1
                    If dt.Rows(i)(FieldName).ToString <> "" AndAlso dt.Rows(i)(FieldName) = True Then
                        Visible = True
                        Exit For
                    End If
                Next
            Else
                For i = 0 To dt.Rows.Count - 1
                    If dt.Rows(i)(FieldName).ToString <> "" Then
                        Visible = True
                        Exit For
                    End If
                Next
            End If
            If FieldName = "ID" Then
                vgc.Rows(FieldName).Visible = False
            Else
                vgc.Rows(FieldName).Visible = Visible
            End If
        Next
        Dim Found As Integer
        ' IdItem <> Nothing is the same as IdItem <> 0, so 0 leaves the focus unchanged. The
        ' search starts at record 0 and compares display text: IdItem 57 matches an ID cell
        ' showing "57". Integer.MinValue means no match, and the focus stays where it was.
        If IdItem <> Nothing AndAlso vgc.GetRowByFieldName("ID") IsNot Nothing Then
            Found = vgc.LocateByDisplayText(Found, vgc.GetRowByFieldName("ID"), IdItem)
            If Found <> Integer.MinValue Then vgc.FocusedRecord = Found
        End If

    End Sub

    Public Function getFocusedID() As Integer
        If vgc.FocusedRecord < 0 Then Return 0
        Dim RecordObject = vgc.GetRecordObject(vgc.FocusedRecord)
        If RecordObject Is Nothing Then
            Return 0
        End If
        If TypeOf (RecordObject) Is System.Data.DataRowView Then
            With CType(RecordObject, System.Data.DataRowView).Row
                If .Table.Columns.Contains("ID") Then
                    ' Prefixing "0" turns an empty ID into 0 and leaves digits alone: "42" becomes
                    ' "042", which converts to 42.
                    Return CInt("0" & .Item("ID").ToString)
                End If
            End With
        End If
        Return 0
    End Function

    ''' <summary>
    ''' ActualIndex is 1-based. With Caption "Adr", index 2 and 5 rows, the result is "Adr[2 von
    ''' 5]". With at most one row it is just the caption, and with no Caption it is empty.
    ''' </summary>
    Private Function getDocumentCaption(ActualIndex As Integer)

        If Caption IsNot Nothing Then
            If CType(Me.vgc.DataSource, DataTable).Rows.Count <= 1 Then
                Return Caption
            Else
                Return Caption & "[" & ActualIndex & " von " & CType(Me.vgc.DataSource, DataTable).Rows.Count & "]"
            End If
        End If
        Return ""
    End Function

    Private Sub vgc_LeftVisibleRecordChanged(sender As Object, e As IndexChangedEventArgs) Handles vgc.LeftVisibleRecordChanged
        ' NewIndex is zero-based, so 1 is added to get the displayed position.
        CType(CType(Parent, DevExpress.XtraBars.Docking2010.Views.Widget.WidgetContainer).Document, DevExpress.XtraBars.Docking2010.Views.BaseDocument).Caption = getDocumentCaption(e.NewIndex + 1)
    End Sub

    Private Sub vgc_ShowCustomizationForm(sender As Object, e As EventArgs) Handles vgc.ShowCustomizationForm
        ' Hides the second tab page of the customization form.
        CType(vgc.CustomizationForm.ActiveControl, DevExpress.XtraTab.XtraTabControl).TabPages(1).PageVisible = False
    End Sub

    Private Sub vgc_ProcessDragRow(sender As Object, e As DragRowEventArgs) Handles vgc.ProcessDragRow
        ' Only dropping a row before another row is allowed; every other drag effect is turned
        ' into None.
        If e.Effect <> RowDragEffect.None AndAlso e.Effect <> RowDragEffect.InsertBefore Then e.Effect = RowDragEffect.None
    End Sub
End Class
