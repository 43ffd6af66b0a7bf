''' <summary>
''' Dispatcher-Zustand für den KI-Assistenten: Shell pusht Formularkontext und
''' Navigations-Snapshot, der Dispatcher stellt dem Modell pro Turn ein kleines
''' Kontext-Präfix voran.
''' </summary>
Public Class C_AI_ContextProvider

    ' Aktuelles Formular (von der Shell gepusht)
    Public Shared Property CurrentFormName As String = ""
    Public Shared Property CurrentNodeTag As String = ""
    Public Shared Property CurrentRecordCaption As String = ""

    ' Navigations-Snapshot (von der Shell gepusht)
    Private Shared m_Navigation As IReadOnlyList(Of C_AI_NavNode) = New List(Of C_AI_NavNode)

    Public Shared Sub SetNavigationSnapshot(ByVal pNodes As List(Of C_AI_NavNode))
        ' Nothing becomes an empty list, so lookups never hit a null snapshot. The passed list is
        ' kept, not copied.
        m_Navigation = If(pNodes, New List(Of C_AI_NavNode))
    End Sub

    Public Shared Function GetNavigationSnapshot() As IReadOnlyList(Of C_AI_NavNode)
        Return m_Navigation
    End Function

    ' Top-Level-Gruppen -> Fallback fuer Prompt und Tool-Ergebnis
    Public Shared Function GetTopLevelGroups() As List(Of C_AI_NavNode)
        Return m_Navigation.Where(Function(n) n.Level = 0).ToList()
    End Function

    ' Kontext-Präfix für die aktuelle Benutzeranfrage. OpenFormShortcut (Tag) ->
    ' Pfad im Präfix, damit der Agent Navigationsbereich und SubFormShortcut
    ' sauber übernimmt (ermöglicht Folgefragen)
    Public Shared Function BuildTurnContext() As String
        Dim lParts As New List(Of String)

        If Not String.IsNullOrEmpty(CurrentNodeTag) Then
            ' A tag missing from the snapshot is shown raw instead of its path.
            Dim lNode As C_AI_NavNode =
                m_Navigation.FirstOrDefault(Function(n) n.Tag = CurrentNodeTag)
            If lNode IsNot Nothing Then
                lParts.Add("Bereich: " & lNode.Path)
            Else
                lParts.Add("Bereich: " & CurrentNodeTag)
            End If
        End If

        If Not String.IsNullOrEmpty(CurrentFormName) Then
            lParts.Add("Formular: " & CurrentFormName)
        End If

        If Not String.IsNullOrEmpty(CurrentRecordCaption) Then
            lParts.Add("Datensatz: " & CurrentRecordCaption)
        End If

        If lParts.Count = 0 Then Return ""
        ' FirstQuestion in C_AI_ChatHistory recognises this header only as a first line starting
        ' with "[". The result looks like "[Kontext: Bereich: <Path>, Formular: <Name>]" and is
        ' empty when nothing is set.
        Return "[Kontext: " & String.Join(", ", lParts) & "]"
    End Function

End Class
