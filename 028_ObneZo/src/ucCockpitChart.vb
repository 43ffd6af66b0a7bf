' Builds a DevExpress XY chart for one cockpit entry from the table returned by the inherited
' GetDataSource. The chart type comes from the TYPE field of the matching EINST_COCKPIT row. After
' an optional leading ID column, the first column supplies the point arguments and each later
' column becomes one series. When layout 2.0 is active, axis and legend fonts are replaced from
' the user's saved appearance settings.
Imports DevExpress.XtraCharts
Imports LanviVo
Imports LanviVo.C_MssgBox

Public Class ucCockpitChart
    Inherits CockpitModule

    ''' <summary>
    ''' Set at the start of RefreshChart and used only to select the EINST_COCKPIT row for the chart
    ''' type.
    ''' </summary>
    Private IdEinstCockpit As Integer = 0

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Rebuilds the chart from scratch on every call: old series are cleared and a new diagram is
    ''' assigned between BeginInit and EndInit. If building series or points throws, the error is
    ''' shown in a message box and EndInit still runs, so the chart keeps whatever series and points
    ''' were added before the failure.
    ''' </summary>
    Public Sub RefreshChart( _
      ByVal pIdEinstCockpit As Integer _
     )
        Me.IdEinstCockpit = pIdEinstCockpit

        Dim dtCockpitData As DataTable = Me.GetDataSource
        Dim dtModuleData As DataTable = DorlaVex.C_Data.Table("SELECT COMMAND, TYPE FROM EINST_COCKPIT WHERE ID=0" & Me.IdEinstCockpit)

        Me.ccData.BeginInit()
        Me.ccData.Series.Clear()
        Dim xySimpleDiagram As New XYDiagram()
        InitFormAppearance(xySimpleDiagram)
        Me.ccData.Diagram = xySimpleDiagram

        Try
            Dim lngStartColumn As Integer = 0
            ' A leading ID column is not plotted. For example, with columns ID, MONTH, SALES,
            ' COSTS, lngStartColumn is 1, MONTH is the argument, and SALES and COSTS become two
            ' series.
            If dtCockpitData.Columns.Count > 0 AndAlso dtCockpitData.Columns(0).ColumnName = "ID" Then
                lngStartColumn = 1
            End If

            ' create series
            Dim type As ViewType = Me.GetChartViewType(dtModuleData.Rows(0).Item("TYPE").ToString())
            For i As Integer = 1 + lngStartColumn To dtCockpitData.Columns.Count - 1
                Dim oSerie As New Series(dtCockpitData.Columns(i).ColumnName, type)
                If (type = ViewType.Pie) Then
                    ' In pie charts the legend shows each point's argument instead of the series
                    ' name.
                    oSerie.LegendTextPattern = "{A}"
                End If
                Me.ccData.Series.Add(oSerie)
            Next

            ' create Points
            For r As Integer = 0 To dtCockpitData.Rows.Count - 1
                ' Series index cs maps to column lngStartColumn + cs + 1, which matches the order
                ' the series were created above.
                For cs As Integer = 0 To Me.ccData.Series.Count - 1
                    Me.ccData.Series(cs).Points.Add(New SeriesPoint(dtCockpitData.Rows(r).Item(lngStartColumn), dtCockpitData.Rows(r).Item(lngStartColumn + cs + 1)))
                Next
            Next
        Catch ex As Exception
            ucMssgBox("Diagramm kann nicht erstellt werden, bitte überprüfen Sie Ihre Datenquelle$" & vbNewLine & ex.Message, ucMssgBoxTyp.StopError, "", "")
        End Try

        Me.ccData.Dock = DockStyle.Fill
        Me.ccData.EndInit()
    End Sub

    ''' <summary>
    ''' Maps the stored TYPE text to a chart view. Any unrecognised or empty value falls back to a
    ''' bar chart.
    ''' </summary>
    Private Function GetChartViewType( _
      ByVal strType As String _
     ) As ViewType

        Select Case strType
            Case "CHART_BAR"
                Return ViewType.Bar
            Case "CHART_LINE"
                Return ViewType.Line
            Case "CHART_PIE"
                Return ViewType.Pie
            Case "CHART_AREA"
                Return ViewType.Area
            Case Else
                Return ViewType.Bar
        End Select

    End Function

    ''' <summary>
    ''' Runs only when layout 2.0 is on and the user has a settings row whose ID is non-zero. The
    ''' "0" prefix turns an empty ID into "0", which parses as 0, so such a row is skipped instead
    ''' of failing.
    ''' </summary>
    Private Sub InitFormAppearance(ByVal xyChartDiagram As DevExpress.XtraCharts.XYDiagram)
        If C_SharedData.isLayout_2_0 Then
            Dim dtAppAppearance As DataTable = C_Main_TreeView.LoadAppAppearanceSettings(C_SharedData.ID_User)
            If dtAppAppearance.Rows.Count <> 0 AndAlso CInt("0" & dtAppAppearance.Rows(0).Item("ID").ToString) <> 0 Then
                ' Returns Nothing when font creation throws, so a bad font name leaves the diagram
                ' fonts unchanged.
                Dim fLocalFuncFont = _
                  Function(ByVal fName As String, ByVal fSize As Single) As DevExpress.Drawing.DXFont
                      Try
                          Return CType(New Font(fName, fSize), DevExpress.Drawing.DXFont)
                      Catch ex As Exception
                          Return Nothing
                      End Try
                  End Function
                With dtAppAppearance
                    Dim fGridFntSize As Single = xyChartDiagram.AxisX.Label.DXFont.Size
                    Dim fNewGridFnt As New DevExpress.Drawing.DXFont(xyChartDiagram.AxisX.Label.DXFont.Name, fGridFntSize)
                    Dim fNewGridFntSize As Single = fGridFntSize
                    Dim sNewGridFntName As String = fNewGridFnt.Name
                    ' An empty setting keeps the current axis label size or name. The size is read
                    ' as a whole number.
                    If .Rows(0).Item("GRID_FONTSIZE").ToString <> "" Then fNewGridFntSize = CType(.Rows(0).Item("GRID_FONTSIZE"), Integer)
                    If .Rows(0).Item("GRID_FONT").ToString <> "" Then sNewGridFntName = .Rows(0).Item("GRID_FONT").ToString
                    ' The font is replaced only when the size or name actually differs. One font
                    ' object is then shared by both axes and the legend.
                    If fGridFntSize <> fNewGridFntSize OrElse fNewGridFnt.Name <> sNewGridFntName Then
                        Dim fGridFntNew As DevExpress.Drawing.DXFont = fLocalFuncFont(sNewGridFntName, fNewGridFntSize)
                        If Not fGridFntNew Is Nothing Then
                            xyChartDiagram.AxisX.Label.DXFont = fGridFntNew
                            xyChartDiagram.AxisY.Label.DXFont = fGridFntNew
                            Me.ccData.Legend.DXFont = fGridFntNew
                        End If
                    End If
                End With
            End If
        End If
    End Sub

End Class
