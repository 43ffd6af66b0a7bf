' Handles the series-change button of the price grid and holds a small immutable column-settings
' class. The click handler joins the IDs of the selected price rows into one comma-separated
' string and passes it to the series-change dialog. After a confirmed run it marks the control as
' changed, reloads the grid and reselects rows. When the dialog reports a copy, each row handle is
' looked up again by ID, so the handle array and the ID string must stay in the same order.
Imports DevExpress.XtraBars

Partial Public Class ucVertragPreisBahn_edit
    Inherits ucBaseVertragPreis_Edit


#Region "Events"
    Private Sub bbiSerienAnderung_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiSerienAnderung.ItemClick
        ' With no selected rows an error message is shown and no dialog is opened.
        If gvPreis.SelectedRowsCount = 0 Then
            'Bitte erfassen Sie einen Datensatz!
            LanviVo.C_MssgBox.Meldung("FE-GL-01", LanviVo.ucMssgBoxTyp.Critical, "", "")
            Exit Sub
        End If

        'Hole die ausgewählten Preise
        Dim selectedPreis = gvPreis.GetSelectedRows
        Dim selID = ""
        ' Builds the ID list in selection order, e.g. rows with IDs 12 and 15 give "12, 15"; the
        ' separator is added only once selID is non-empty.
        For i As Integer = selectedPreis.GetLowerBound(0) To selectedPreis.GetUpperBound(0)
            selID &= If(selID = "", "", ", ") & gvPreis.GetRowCellValue(selectedPreis(i), "ID")
        Next

        'SerienAnderung
        Dim ifmPbSAnd = New F_VertragBahn_SerienAnderung
        Dim posID As Integer
        ' Only a True result from Run leads to the refresh and reselection.
        If ifmPbSAnd.Run(selID) = True Then
            bolChange = True
            ' The focused row's ID is read before the refresh and passed to RefreshGrid.
            RefreshGrid(gvPreis.GetRowCellValue(gvPreis.FocusedRowHandle, "ID"))

            'Select selected Rows
            If ifmPbSAnd.bolCopy Then
                For i As Integer = selectedPreis.GetLowerBound(0) To selectedPreis.GetUpperBound(0)
                    ' The i-th entry of selID must belong to selectedPreis(i). The search starts
                    ' at the first row handle. CInt tolerates the leading space left by
                    ' Split.
                    posID = gvPreis.LocateByDisplayText(0, gvPreis.Columns("ID"), CInt(selID.Split(",")(i)))
                    'Merke die neue Rowhandle
                    selectedPreis(i) = posID
                Next
            End If

            gvPreis.UnselectRow(0)
            ' Without bolCopy, the handles captured before the refresh are reused unchanged.
            For i As Integer = selectedPreis.GetLowerBound(0) To selectedPreis.GetUpperBound(0)
                gvPreis.SelectRow(selectedPreis(i))
            Next
        End If

        ' The dialog is disposed whichever result Run returned.
        ifmPbSAnd.Dispose()
    End Sub
#End Region

#Region "Alt"
    ''' --------------------------------------------------------------------------------
    ''' <summary>
    ''' Class for ColSetting
    ''' --------------------------------------------------------------------------------
    ''' </summary>
    Private Class ColSettings

        ''' <summary>
        ''' Set once in the constructor and exposed only through read-only properties.
        ''' </summary>
        Private ReadOnly _Name As String
        Private ReadOnly _VisIndex As Integer
        Private ReadOnly _Width As Integer
        Private ReadOnly _ParentWidth As Integer

        Public ReadOnly Property ColName As String
            Get
                Return _Name
            End Get
        End Property

        Public ReadOnly Property ColIndex As Integer
            Get
                Return _VisIndex
            End Get
        End Property

        Public ReadOnly Property ColWidth As Integer
            Get
                Return _Width
            End Get
        End Property

        Public ReadOnly Property ParentWidth As Integer
            Get
                Return _ParentWidth
            End Get
        End Property

        ''' ----------------------------------------------------------------------------
        ''' <summary>
        ''' Class for Column-Settings
        ''' ----------------------------------------------------------------------------
        ''' </summary>
        Public Sub New(ByVal pName As String, pVisIndex As Integer, ByVal pColWidth As Integer, ByVal pParentWidth As Integer)

            _Name = pName
            _VisIndex = pVisIndex
            _Width = pColWidth
            _ParentWidth = pParentWidth

        End Sub

    End Class

#End Region


End Class
