' Shows a cockpit entry's data table in a DevExpress grid and lets the user open a detail form for
' a row. RefreshGrid applies user fonts, binds the data, hides technical columns, and sets
' conditional-formatting permissions from the ini file. GetFocusedID and the double-click handler
' both read the focused row's ID column. A double-click opens either a module form named by
' MODULE_TABLE or the cockpit-configured form, using the IdEinstCockpit stored by RefreshGrid. A
' COLOR column, when present, tints each data cell's background.
Imports LanviVo
Imports CyvaTra

Public Class ucCockpitGrid
    Inherits CockpitModule

    ''' <summary>
    ''' Stored by RefreshGrid and passed to C_Cockpit.ShowForm on double-click, so navigation uses
    ''' the id from the most recent refresh.
    ''' </summary>
    Private IdEinstCockpit As Integer = 0

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Fonts are set before binding. Column visibility is then adjusted on every refresh, because
    ''' the bound table can change between calls.
    ''' </summary>
    Public Sub RefreshGrid( _
      ByVal pIdEinstCockpit As Integer _
     )
        Me.IdEinstCockpit = pIdEinstCockpit

        InitFormAppearance()

        Dim dtData As DataTable = Me.GetDataSource
        Me.gcData.DataSource = dtData

        With gvData
            For i As Integer = 0 To .Columns.Count - 1
                Select Case .Columns(i).FieldName
                    ' MODULE_TABLE is hidden but stays in the row data, where the double-click
                    ' handler reads it.
                    Case "MODULE_TABLE"
                        .Columns(i).Visible = False
                        .Columns(i).OptionsColumn.ShowCaption = False
                    Case Else
                        ' standard: verstecke alle Columns die mit ID beginnen
                        If .Columns(i).FieldName.StartsWith("ID") Then
                            .Columns(i).Visible = False
                        End If
                End Select
            Next
        End With
        ' Clear grouping from earlier executions
        gvData.ClearGrouping()

        Me.gcData.ForceInitialize()
        Me.gvData.OptionsSelection.EnableAppearanceFocusedCell = False
        Dim bMultiSelect As Boolean = Me.gvData.OptionsSelection.MultiSelect

        ' Only the exact value "1" enables the formatting menu and the storing of format rules in
        ' the layout. Any other value, including an empty one, disables both.
        Dim sUserFormatRules As String = C_XML.IniXmlConfigGridKey("ConditionalFormatting", C_SharedData.IniFilePath)
        Dim bUserAllowed As Boolean = sUserFormatRules = "1"
        Me.gvData.OptionsMenu.ShowConditionalFormattingItem = bUserAllowed ' User: this feature is allowed
        Me.gvData.OptionsLayout.StoreFormatRules = bUserAllowed
    End Sub

    ''' <summary>
    ''' Returns 0 when the focused handle is negative (no data row focused) or when the view has no
    ''' column named ID in any casing. Otherwise it returns the ID of the focused data row.
    ''' </summary>
    Public Overrides Function GetFocusedID() As Integer
        If (Me.gvData.FocusedRowHandle < 0) Then Return 0

        ' check for ID columns
        Dim bIDColumn As Boolean = False
        For i As Integer = 0 To Me.gvData.Columns.Count - 1
            If Me.gvData.Columns(i).FieldName.ToUpper() = "ID" Then
                bIDColumn = True
                Exit For
            End If
        Next

        If bIDColumn Then
            Return CInt(Me.gvData.GetDataRow(Me.gvData.FocusedRowHandle)("ID"))
        Else
            Return 0
        End If
    End Function

    Private Sub gvData_DoubleClick( _
      ByVal sender As System.Object, _
      ByVal e As System.EventArgs _
     ) Handles gvData.DoubleClick
        ' Hit-testing at the mouse position makes double-clicks on headers or empty space do
        ' nothing. Only clicks inside a row navigate.
        Dim view As DevExpress.XtraGrid.Views.Grid.GridView = sender
        Dim pt As Point = view.GridControl.PointToClient(Control.MousePosition)
        Dim info As DevExpress.XtraGrid.Views.Grid.ViewInfo.GridHitInfo = view.CalcHitInfo(pt)
        If (info.InRow) Then
            If Me.gvData.FocusedRowHandle >= 0 Then
                ' check for ID columns
                Dim bIDColumn As Boolean = False
                For i As Integer = 0 To Me.gvData.Columns.Count - 1
                    If Me.gvData.Columns(i).FieldName.ToUpper() = "ID" Then
                        bIDColumn = True
                        Exit For
                    End If
                Next

                If bIDColumn Then
                    Dim idMaster As Integer = Me.gvData.GetDataRow(Me.gvData.FocusedRowHandle)("ID")

                    Dim strModuleTable As String = ""
                    If Not Me.gvData.Columns("MODULE_TABLE") Is Nothing Then
                        strModuleTable = Me.gvData.GetDataRow(Me.gvData.FocusedRowHandle)("MODULE_TABLE").ToString()
                    End If
                    ' A non-empty MODULE_TABLE sends the row's ID to that module's form. Otherwise
                    ' the form configured for this cockpit entry opens with the row's ID.
                    If strModuleTable <> "" Then
                        C_Cockpit.ShowModuleForm(Me.ParentForm, strModuleTable, idMaster)
                    Else
                        C_Cockpit.ShowForm(Me.ParentForm, Me.IdEinstCockpit, idMaster)
                    End If
                End If
            End If
        End If
    End Sub

    Private Sub gvData_CustomDrawCell( _
      ByVal sender As Object, _
      ByVal e As DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventArgs _
     ) Handles gvData.CustomDrawCell
        ' Only data rows (handles of 0 or more) are tinted. The COLOR value is treated as a colour
        ' name, for example "Red", through Color.FromName.
        If e.RowHandle >= 0 Then
            If Not IsNothing(Me.gvData.Columns("COLOR")) Then
                If Not IsDBNull(Me.gvData.GetRowCellValue(e.RowHandle, "COLOR")) Then
                    CType(e.Cell, DevExpress.XtraGrid.Views.Grid.ViewInfo.GridCellInfo).Appearance.BackColor = Drawing.Color.FromName(Me.gvData.GetRowCellValue(e.RowHandle, "COLOR"))
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Uses the same activation and empty-setting rules as the chart. A changed font is applied to
    ''' every appearance object of the view between BeginUpdate and EndUpdate, so the grid redraws
    ''' once.
    ''' </summary>
    Private Sub InitFormAppearance()
        If C_SharedData.isLayout_2_0 Then
            Dim dtAppAppearance As DataTable = C_Main_TreeView.LoadAppAppearanceSettings(C_SharedData.ID_User)
            If dtAppAppearance.Rows.Count <> 0 AndAlso CInt("0" & dtAppAppearance.Rows(0).Item("ID").ToString) <> 0 Then
                Dim fLocalFuncFont =
                  Function(ByVal fName As String, ByVal fSize As Single) As Font
                      Try
                          Return New Font(fName, fSize)
                      Catch ex As Exception
                          Return Nothing
                      End Try
                  End Function
                With dtAppAppearance
                    Dim fGridFntSize As Single = Me.gvData.Appearance.Row.Font.Size
                    Dim fNewGridFnt As New Font(Me.gvData.Appearance.Row.Font.Name, fGridFntSize)
                    Dim fNewGridFntSize As Single = fGridFntSize
                    Dim sNewGridFntName As String = fNewGridFnt.Name
                    If .Rows(0).Item("GRID_FONTSIZE").ToString <> "" Then fNewGridFntSize = CType(.Rows(0).Item("GRID_FONTSIZE"), Integer)
                    If .Rows(0).Item("GRID_FONT").ToString <> "" Then sNewGridFntName = .Rows(0).Item("GRID_FONT").ToString
                    If fGridFntSize <> fNewGridFntSize OrElse fNewGridFnt.Name <> sNewGridFntName Then
                        Dim fGridFntNew As Font = fLocalFuncFont(sNewGridFntName, fNewGridFntSize)
                        If Not fGridFntNew Is Nothing Then
                            Me.gvData.BeginUpdate()
                            For Each apObj As DevExpress.Utils.AppearanceObject In Me.gvData.Appearance
                                apObj.Font = fGridFntNew
                            Next
                            Me.gvData.EndUpdate()
                        End If
                    End If
                    ' This temporary font was needed only to read the current name, so it is
                    ' disposed whichever branch ran.
                    fNewGridFnt.Dispose()
                End With
            End If
        End If
    End Sub
End Class
