' Maps numbered report columns of the KLEINKUNDE table to SQL column expressions and joins, and
' fills the column picker with labels for ids 1 to 3. GetColumn and GetFrom resolve the same ids,
' and id 7 is the only one needing a join, to T_NATIONEN. When the DEMO_GENERATOR option is 1, all
' three methods first delegate to the demo generator under the KK key. GetColumn and GetFrom fall
' back to the mapping here when that call returns an empty string.
Imports LanviVo
Imports LanreTo.C_AppSettings
Imports JaldeRio
Namespace JalreVik
Public Class C_Gen_KleineKunde : Inherits C_GenOld
#Region "New Generator - Demowrapper"
    'Private Class level variable for TEsting MOdule
    Private Shared useNewGenerator As Boolean

    Shared Sub New()
        useNewGenerator = C_Optionen.GetNumber("DEMO_GENERATOR") = 1
        If useNewGenerator Then
            'Trigger the Module initialization
            GenModuleRegistry.GetModule("KK", Nothing)
        End If
    End Sub
#End Region

    Overloads Shared Sub ComboTypArr(ByRef pArrComboByRef As String(,), pNodeTag As String)
#Region "New Generator - Demowrapper"
        If useNewGenerator Then
            'Using Demo generator
            Demo_ComboTypArr(pArrComboByRef, pNodeTag, "KK")
            Exit Sub
        End If
#End Region

        ' Only ids 1 to 3 are added to the picker; Titel is read from key 1007 and Name from key
        ' 1006, the reverse of their order in the load list.
        Dim dctHt As Dictionary(Of String, StringsColumn)
        dctHt = LoadGeneratorColString(pNodeTag, 1, "5260", "") 'Fester Kundennummer
        Dim GEN_COMBO1 As StringsColumn = dctHt.Item("5260")

        dctHt = LoadGeneratorColString(pNodeTag, 2, "1006,1007", "")
        Dim GEN_COMBO2 As StringsColumn = dctHt.Item("1007") 'Titel
        Dim GEN_COMBO3 As StringsColumn = dctHt.Item("1006") 'Name

        Addlv(pArrComboByRef, 1, New StringsColumn("ID"), GEN_COMBO1)


        Addlv(pArrComboByRef, 2, GEN_COMBO2, GEN_COMBO1) 'Titel
        Addlv(pArrComboByRef, 3, GEN_COMBO3, GEN_COMBO1) 'Name

    End Sub


    Overloads Shared Function GetColumn(ByVal pTyp As String, ByVal pId As Integer, ByVal pAgregate As Boolean, ByVal pInGroupBy As Boolean, ByRef pstrFormatByRef As String, ByRef pstrAgregateByRef As String) As String
        ' Outputs are cleared first; pstrFormatByRef is set only for the ID column, and any id
        ' outside 1 to 11 returns an empty string.
        Dim strReturn As String : strReturn = "" : pstrAgregateByRef = "" : pstrFormatByRef = ""

#Region "New Generator - Demowrapper"
        If useNewGenerator Then
            Dim ret = Demo_GetColumn(pTyp, pId, pAgregate, pInGroupBy, pstrFormatByRef, pstrAgregateByRef)
            If ret <> "" Then
                strReturn = ret
                Return strReturn
            End If
        End If
#End Region

        Select Case pId

            Case 1 : strReturn = "KLEINKUNDE.ID" : pstrFormatByRef = "0"
            Case 2 : strReturn = "KLEINKUNDE.NAME"
            Case 3 : strReturn = "KLEINKUNDE.VORNAME"
            Case 4 : strReturn = "KLEINKUNDE.ANREDE"
            Case 5 : strReturn = "KLEINKUNDE.STRASSE"
            Case 6 : strReturn = "KLEINKUNDE.PLZ"
            Case 7 : strReturn = "T_NATIONEN.KURZ_NATIO"
            Case 8 : strReturn = "KLEINKUNDE.ORT"
            Case 9 : strReturn = "KLEINKUNDE.TELEFON"
            Case 10 : strReturn = "KLEINKUNDE.TELEFAX"
            Case 11 : strReturn = "KLEINKUNDE.UID_NUMMER"

        End Select
        Return strReturn
    End Function

    ''' <summary>
    ''' pStrFrom carries the clause built so far, and the join for pId is appended only if its text
    ''' is not already present.
    ''' </summary>
    Overloads Shared Function GetFrom(ByVal pTyp As String, ByVal pId As Integer, ByVal pStrFrom As String, ByRef pBasicTableByRef As String) As String

        Dim strJoin As String : strJoin = ""
        Dim basicTable = "KLEINKUNDE"
        pBasicTableByRef = basicTable
#Region "New Generator - Demowrapper"
        If useNewGenerator Then
            Dim ret = Demo_GetFrom(pTyp, pId, pStrFrom, pBasicTableByRef)
            If ret <> "" Then
                Return ret
            End If
        End If
#End Region

        ' Ids other than 7 read KLEINKUNDE columns directly and leave strJoin empty, so only the
        ' base table is ensured; id 7 on an empty clause gives "KLEINKUNDE LEFT JOIN T_NATIONEN ON
        ' ...".
        Select Case pId
            Case 7 : strJoin = " LEFT JOIN T_NATIONEN ON T_NATIONEN.ID = KLEINKUNDE.ID_T_NATIONEN"
            Case 1
            Case 2
            Case 3
            Case 4
            Case 5
            Case 6
            Case 8
            Case 9
            Case 10
            Case 11
        End Select

        If pStrFrom = "" Then pStrFrom = pBasicTableByRef
        Dim strReturn As String : strReturn = pStrFrom & IIf(InStr(pStrFrom, strJoin) = 0, strJoin, "")

        Return strReturn
    End Function

End Class
End Namespace
