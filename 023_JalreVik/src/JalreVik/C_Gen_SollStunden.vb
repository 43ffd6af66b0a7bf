' Supplies the column choices, SQL column expressions and FROM-clause joins for a query over
' SOLLSTUNDEN_KOPF and its SOLLSTUNDEN rows. Each shared method first checks the shared
' useNewGenerator flag and, when it is set, calls the matching Demo_ routine. GetColumn and
' GetFrom fall back to their own Select Case when that call returns an empty string, while
' ComboTypArr returns right after delegating. The numeric ids link the methods: the id ComboTypArr
' gives an entry is the pId that GetColumn turns into an expression and GetFrom turns into the
' join that expression needs.
Option Explicit On

Imports CalbeTra
Imports LanviVo

Namespace JalreVik
Public Class C_Gen_SollStunden
    Inherits C_GenOld

    ''' <summary>
    ''' Read once when the class initializes; VB runs this initializer before the Shared Sub New
    ''' body, so the constructor below sees the final value.
    ''' </summary>
    Private Shared useNewGenerator As Boolean = C_Optionen.GetNumber("DEMO_GENERATOR") = 1
    Shared Sub New()
        If useNewGenerator Then
            JaldeRio.GenModuleRegistry.GetModule("SOLLSTUNDEN", Nothing)
        End If
    End Sub

    Public Shared Sub ComboTypArr(ByRef pArrComboByRef(,) As String, pNodeTag As String)
        If useNewGenerator Then
            Demo_ComboTypArr(pArrComboByRef, pNodeTag, "SOLLSTUNDEN")
            Exit Sub
        End If
        ' The indexer lookups below throw KeyNotFoundException if a key is missing from the
        ' returned dictionary, so every key used here should also appear in this list.
        Dim locColList As Dictionary(Of String, StringsColumn) = LoadGeneratorColString(pNodeTag, 2, "60,61,62,63,90,91,1071,4417,4418,4419,1571", "")
        Dim locGroup As New StringsColumn("Basis$")

        Addlv(pArrComboByRef, 1, New StringsColumn("ID"), locGroup, False)
        Addlv(pArrComboByRef, 2, locColList("60"), locGroup, False)
        Addlv(pArrComboByRef, 3, locColList("61"), locGroup, False)
        Addlv(pArrComboByRef, 4, locColList("62"), locGroup, False)
        Addlv(pArrComboByRef, 5, locColList("63"), locGroup, False)
        ' Entries 6 and 8 pass two columns; entries 7 and 9 reuse the first of those columns
        ' alone.
        Addlv(pArrComboByRef, 6, {locColList("90"), locColList("1071")}, locGroup, False)
        Addlv(pArrComboByRef, 7, locColList("90"), locGroup, False)
        Addlv(pArrComboByRef, 8, {locColList("91"), locColList("1071")}, locGroup, False)
        Addlv(pArrComboByRef, 9, locColList("91"), locGroup, False)
        Addlv(pArrComboByRef, 10, locColList("1571"), locGroup, False)
        Addlv(pArrComboByRef, 11, locColList("4417"), locGroup, False)
        ' Id 12 is skipped, so GetColumn returns an empty string for it.
        Addlv(pArrComboByRef, 13, locColList("4418"), locGroup, False)
        Addlv(pArrComboByRef, 14, locColList("4419"), locGroup, False)

    End Sub
    Public Shared Function GetColumn(pTyp As String, pId As Integer, pAgregate As Boolean, _
                               pInGroupBy As Boolean, ByRef pstrFormatByRef As String, ByRef pstrAgregateByRef As String) _
                               As String
        Dim locStr As String = ""
        ' The ByRef outputs are cleared first, so ids without a format or aggregate return empty
        ' strings for them.
        pstrAgregateByRef = ""
        pstrFormatByRef = ""

        If useNewGenerator Then
            Dim locNewGenerator = Demo_GetColumn(pTyp, pId, pAgregate, _
                               pInGroupBy, pstrFormatByRef, pstrAgregateByRef)
            If locNewGenerator <> "" Then
                Return locNewGenerator
            End If
        End If

        Select Case pId
            Case 1
                locStr = "SOLLSTUNDEN_KOPF.ID"
                pstrFormatByRef = "0x"
            Case 2
                locStr = "USERS.KURZ"
            Case 3
                locStr = "USERS_AND.KURZ"
            Case 4
                locStr = "SOLLSTUNDEN_KOPF.DATUM"
                pstrFormatByRef = "dd.MM.yyyy"
            Case 5
                locStr = "SOLLSTUNDEN_KOPF.DATUM_ANDERUNG"
                pstrFormatByRef = "dd.MM.yyyy"
            Case 6
                locStr = "ACL.LANG"
            Case 7
                locStr = "ACL.KURZ"
            Case 8
                locStr = "ACL_ORG.LANG"
            Case 9
                locStr = "ACL_ORG.KURZ"
            Case 10
                locStr = "SOLLSTUNDEN_KOPF.JAHR"
                pstrFormatByRef = "0x"
            Case 11
                locStr = "SOLLSTUNDEN_KOPF.ARBEITSTAGE"
                pstrFormatByRef = "0"
            Case 13
                locStr = "SOLLSTUNDEN.STUNDEN"
                pstrFormatByRef = "0.0"
                ' Only id 13 carries an aggregate, summing hours over the joined SOLLSTUNDEN rows.
                pstrAgregateByRef = "SUM"
            Case 14
                ' Hours per working day, with 0 when ARBEITSTAGE is NULL or 0 to avoid dividing by
                ' zero; for example TOTAL_STD 160 and ARBEITSTAGE 20 give 8.0. TOTAL comes from
                ' the join that GetFrom adds for id 14.
                locStr = "CASE WHEN SOLLSTUNDEN_KOPF.ARBEITSTAGE IS NULL OR SOLLSTUNDEN_KOPF.ARBEITSTAGE = 0 THEN 0 ELSE TOTAL.TOTAL_STD / SOLLSTUNDEN_KOPF.ARBEITSTAGE END"
                pstrFormatByRef = "0.0"

        End Select
        Return locStr
    End Function

    Public Shared Function GetFrom(pTyp As String, pId As Integer, pStrFrom As String, ByRef pBasicTableByRef As String) As String

        Dim locStrFromAppend As String = ""
        Dim locGroupBy As Boolean
        ' Set before the Demo_GetFrom call, so that routine receives the base table through the
        ' ByRef parameter.
        pBasicTableByRef = "SOLLSTUNDEN_KOPF"

        If useNewGenerator Then
            Dim locNewgenerator = Demo_GetFrom(pTyp, pId, pStrFrom, pBasicTableByRef)
            If locNewgenerator <> "" Then
                Return locNewgenerator
            End If
        End If

        Select Case pId
            Case 2
                locStrFromAppend = " LEFT JOIN USERS ON USERS.ID= SOLLSTUNDEN_KOPF.ID_USERS"
            Case 3
                locStrFromAppend = " LEFT JOIN USERS USERS_AND ON USERS_AND.ID = SOLLSTUNDEN_KOPF.ID_USERS_ANDERUNG"
            Case 6, 7
                locStrFromAppend = " LEFT JOIN ACL ON ACL.ID = SOLLSTUNDEN_KOPF.ID_ACL"
            Case 8, 9
                locStrFromAppend = " LEFT JOIN ACL ACL_ORG ON ACL_ORG.ID = SOLLSTUNDEN_KOPF.ID_ACL_ORG"
            ' Ids 12 and 13 share one join to the SOLLSTUNDEN detail rows.
            Case 12, 13
                locStrFromAppend = " LEFT JOIN SOLLSTUNDEN ON SOLLSTUNDEN.ID_SOLLSTUNDEN_KOPF = SOLLSTUNDEN_KOPF.ID"
            Case 14
                locStrFromAppend = " LEFT JOIN (SELECT  SUM(STUNDEN) TOTAL_STD , ID_SOLLSTUNDEN_KOPF  FROM SOLLSTUNDEN GROUP BY  ID_SOLLSTUNDEN_KOPF) TOTAL ON TOTAL.ID_SOLLSTUNDEN_KOPF = SOLLSTUNDEN_KOPF.ID "

            Case 1

        End Select

        ' An empty incoming FROM text starts from the base table alone.
        If pStrFrom = "" Then pStrFrom = pBasicTableByRef

        If locGroupBy Then
            GetFrom = " FROM " & pStrFrom & IIf(InStr(pStrFrom, locStrFromAppend) = 0, locStrFromAppend, "")
        Else
            ' A join is appended only if its text is not already present, so requesting ids 6 and
            ' 7 one after the other adds the ACL join once. For example, an empty pStrFrom with id
            ' 2 gives SOLLSTUNDEN_KOPF followed by the USERS join.
            GetFrom = pStrFrom & IIf(InStr(pStrFrom, locStrFromAppend) = 0, locStrFromAppend, "")
        End If
    End Function

End Class
End Namespace
