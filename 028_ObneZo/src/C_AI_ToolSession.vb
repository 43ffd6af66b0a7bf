Public Class C_AI_ToolSession

    Public Shared ReadOnly Property LastModuleKey As String
    Public Shared ReadOnly Property LastResult As DataTable
    Public Shared ReadOnly Property LastColumnIds As IReadOnlyList(Of Integer)
    Public Shared ReadOnly Property LastCaptions As Dictionary(Of Integer, String)

    ''' <summary>
    ''' Kompletter Result-Snapshot mit expliziter Output-Spalten-Definition.
    ''' Verwendet von Render-Providern (z.B. Map), die nicht nur Tabellenform brauchen.
    ''' </summary>
    Friend Shared Sub SetLastResult(pModuleKey As String,
                                    pData As DataTable,
                                    pColumnIds As IReadOnlyList(Of Integer),
                                    pCaptions As Dictionary(Of Integer, String))
        ' All four values are replaced together. The read-only properties are set through their
        ' backing fields.
        _LastModuleKey = pModuleKey
        _LastResult = pData
        _LastColumnIds = pColumnIds
        _LastCaptions = pCaptions
    End Sub

    ''' <summary>
    ''' Bequeme Überladung: Modulschlüssel + vollständige Ergebnis-Tabelle,
    ''' Caption = ColumnName, alle Spalten als Output markiert.
    ''' </summary>
    Friend Shared Sub SetLastResult(pSourceLabel As String, pData As DataTable)
        ' Example: columns "Name" and "Qty" give ids {0, 1} and captions {0: "Name", 1: "Qty"}.
        ' pData must not be Nothing.
        Dim vIds As New List(Of Integer)
        Dim vCaps As New Dictionary(Of Integer, String)
        For i As Integer = 0 To pData.Columns.Count - 1
            vIds.Add(i)
            vCaps(i) = pData.Columns(i).ColumnName
        Next
        SetLastResult(pSourceLabel, pData,
                      CType(vIds, IReadOnlyList(Of Integer)), vCaps)
    End Sub

    Public Shared ReadOnly Property HasResult As Boolean
        Get
            Return LastResult IsNot Nothing
        End Get
    End Property

    Private Shared ReadOnly m_TurnCharts As New List(Of C_AI_ChartSpec)
    Private Shared m_HasExplicitChart As Boolean = False

    Private Shared m_PdfRequested As Boolean = False
    ' Optionaler Titel aus dem letzten Export-Aufruf — wird für den Dateinamen
    ' verwendet, wenn der User später eine PDF erstellt.
    Private Shared m_PdfTitle As String = ""


    Public Shared Sub BeginTurn()
        m_TurnCharts.Clear()
        m_HasExplicitChart = False
        m_PdfRequested = False
        m_PdfTitle = ""
    End Sub

    Friend Shared Sub SetLastChart(pSpec As C_AI_ChartSpec, pData As DataTable, pIsExplicit As Boolean)
        ' Explicit charts win: once one exists this turn, implicit charts are ignored. Without an
        ' explicit chart, each implicit chart replaces the previous one, so at most one is kept.
        If pIsExplicit OrElse Not m_HasExplicitChart Then
            pSpec.Data = pData

            If pIsExplicit Then
                ' The first explicit chart drops any implicit chart. Later explicit charts in the
                ' same turn add up.
                If Not m_HasExplicitChart Then
                    m_TurnCharts.Clear()
                End If

                m_HasExplicitChart = True
                m_TurnCharts.Add(pSpec)
            Else
                m_TurnCharts.Clear()
                m_TurnCharts.Add(pSpec)
            End If
        End If
    End Sub

    Public Shared Function ConsumeTurnCharts() As List(Of C_AI_ChartSpec)
        ' Returns a copy, so clearing the list below does not empty the caller's result. The PDF
        ' request is left untouched.
        Dim vResult As List(Of C_AI_ChartSpec) = m_TurnCharts.ToList()
        m_TurnCharts.Clear()
        m_HasExplicitChart = False
        Return vResult
    End Function

    ''' <summary>
    ''' Markiert das Ergebnis des letzten Tool-Calls als in eine PDF exportierbar.
    ''' Aufgerufen vom ExportDataToPdf-Action-Tool nach erfolgreichem Run.
    ''' </summary>
    Friend Shared Sub RequestPdf(pTitle As String)
        m_PdfRequested = True
        ' A Nothing title is stored as empty.
        m_PdfTitle = If(pTitle, "")
    End Sub

    ''' <summary>
    ''' Titel aus dem letzten Export-Aufruf (falls einer stattfand). Default leer.
    ''' </summary>
    Public Shared ReadOnly Property PdfTitle As String
        Get
            Return m_PdfTitle
        End Get
    End Property

    ''' <summary>
    ''' Prüft ob ein PDF-Export angefordert wurde. Bei True wird der Flag
    ''' automatisch zurückgesetzt, sodass der Export nur einmal passiert.
    ''' </summary>
    Public Shared Function ConsumePdfRequest() As Boolean
        If Not m_PdfRequested Then Return False
        m_PdfRequested = False
        Return True
    End Function

End Class
Public Class C_AI_ChartSpec
    Public Property ChartType As String
    Public Property Title As String
    Public Property LabelColumn As String
    Public Property ValueColumns As List(Of String)
    Public Property Data As DataTable
End Class
