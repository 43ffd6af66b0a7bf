' Supplies the column list, SQL select expressions and FROM/JOIN text for a report generator over
' the USERS table, all keyed by shared numeric column ids. A shared flag, read once from the
' DEMO_GENERATOR option, makes each entry point first call a Demo_ routine. GetColumn and GetFrom
' fall back to their own Select Case tables when that call returns an empty string, while
' ComboTypArr returns right after it. Ids added by ComboTypArr must match the cases in GetColumn
' and GetFrom: for example, id 12 reads ACL_ZENTRALE.ACL and needs the ACL_ZENTRALE join.
Imports System.Collections.Generic
Imports LanviVo.C_SQLIn
Imports CalbeTra.CL_LOC
Imports CalbeTra.C_MidetorBase
Imports CalbeTra.C_DevExWf
Imports LanviVo.C_Page
Imports LanviVo.C_Format
Imports LanviVo.C_General
Imports LanviVo.C_SQL

Namespace JalreVik
Public Class C_Gen_Users
    Inherits C_GenOld

    ''' <summary>
    ''' Set once when the class is first used; only the value 1 turns on the delegating path, and
    ''' any other number keeps the built-in tables.
    ''' </summary>
    Private Shared useNewGenerator As Boolean = LanviVo.C_Optionen.GetNumber("DEMO_GENERATOR") = 1

    ''' <summary>
    ''' Shared constructor that runs before the first shared member is used; when the flag is set it
    ''' calls GetModule for "USERS" and ignores the result.
    ''' </summary>
    Shared Sub New()
        If useNewGenerator = True Then
            Call JaldeRio.GenModuleRegistry.GetModule("USERS", Nothing)
        End If
    End Sub

    ''' <summary>
    ''' Adds one entry per column id through Addlv, with captions taken from strings loaded by
    ''' number. Ids 19 to 21 get the type from string 4740 and all others the type from 4741. Id 18
    ''' is never added.
    ''' </summary>
    Public Shared Sub ComboTypArr(ByRef pArrComboByRef(,) As String, ByVal pNodeTag As String)

        'neuer Generator 
        If useNewGenerator Then
            Call Demo_ComboTypArr(pArrComboByRef, pNodeTag, "USERS")
            Exit Sub
        End If

        'alter Generator
        Dim dicString0 As Dictionary(Of String, StringsColumn)
        Dim dicStringNeu As Dictionary(Of String, StringsColumn)
        Dim strStringTyp0 As StringsColumn
        Dim strStringTypNeu As StringsColumn
        ' Dictionary.Item throws KeyNotFoundException when a requested number is absent from the
        ' returned dictionary.
        dicString0 = LoadGeneratorColString(pNodeTag, 1, "4740,4741", "")

        strStringTyp0 = dicString0.Item("4741")
        strStringTypNeu = dicString0.Item("4740")

        dicStringNeu = LoadGeneratorColString(pNodeTag, 2, "135,139,138,136,137,15,16,13,294,240,1987,4739,146,3157,1387", "")

        Addlv(pArrComboByRef, 1, New StringsColumn("ID"), strStringTyp0, False)
        Addlv(pArrComboByRef, 2, dicStringNeu.Item("135"), strStringTyp0, False)
        Addlv(pArrComboByRef, 3, dicStringNeu.Item("139"), strStringTyp0, False)
        Addlv(pArrComboByRef, 4, dicStringNeu.Item("138"), strStringTyp0, False)
        Addlv(pArrComboByRef, 5, dicStringNeu.Item("136"), strStringTyp0, False)
        Addlv(pArrComboByRef, 9, dicStringNeu.Item("137"), strStringTyp0, False)

        Addlv(pArrComboByRef, 6, dicStringNeu.Item("15"), strStringTyp0, False)
        Addlv(pArrComboByRef, 7, dicStringNeu.Item("16"), strStringTyp0, False)
        Addlv(pArrComboByRef, 8, dicStringNeu.Item("13"), strStringTyp0, False)
        Addlv(pArrComboByRef, 10, dicStringNeu.Item("294"), strStringTyp0, False)
        Addlv(pArrComboByRef, 11, dicStringNeu.Item("240"), strStringTyp0, False)
        ' Ids 12 to 17 get a two-part caption, pairing string 3157 or 1387 with the field captions
        ' 1987, 4739 and 146, which ids 19 to 21 show alone.
        Addlv(pArrComboByRef, 12, {dicStringNeu.Item("3157"), dicStringNeu.Item("1987")}, strStringTyp0, False)
        Addlv(pArrComboByRef, 13, {dicStringNeu.Item("3157"), dicStringNeu.Item("4739")}, strStringTyp0, False)
        Addlv(pArrComboByRef, 14, {dicStringNeu.Item("3157"), dicStringNeu.Item("146")}, strStringTyp0, False)

        Addlv(pArrComboByRef, 15, {dicStringNeu.Item("1387"), dicStringNeu.Item("1987")}, strStringTyp0, False)
        Addlv(pArrComboByRef, 16, {dicStringNeu.Item("1387"), dicStringNeu.Item("4739")}, strStringTyp0, False)
        Addlv(pArrComboByRef, 17, {dicStringNeu.Item("1387"), dicStringNeu.Item("146")}, strStringTyp0, False)

        Addlv(pArrComboByRef, 19, dicStringNeu.Item("1987"), strStringTypNeu, False)
        Addlv(pArrComboByRef, 20, dicStringNeu.Item("4739"), strStringTypNeu, False)
        Addlv(pArrComboByRef, 21, dicStringNeu.Item("146"), strStringTypNeu, False)

    End Sub
    ''' <summary>
    ''' Returns the SQL expression for pId and sets its display format through pstrFormatByRef. The
    ''' built-in table never uses pAgregate or pInGroupBy and leaves pstrAgregateByRef empty. Ids
    ''' without a case, including 18, return "".
    ''' </summary>
    Public Shared Function GetColumn(pTyp As String, pId As Integer, pAgregate As Boolean,
                                               pInGroupBy As Boolean,
                                             ByRef pstrFormatByRef As String,
                                             ByRef pstrAgregateByRef As String) As String

        ' Outputs are cleared before any branch, so leftover caller values never pass through.
        GetColumn = ""
        pstrAgregateByRef = ""
        pstrFormatByRef = ""

        'neuer Generator 
        If useNewGenerator Then
            Dim newGenColumn As Object = Demo_GetColumn(pTyp, pId, pAgregate, pInGroupBy, pstrFormatByRef, pstrAgregateByRef)
            If newGenColumn <> "" Then
                GetColumn = CStr(newGenColumn)
                Exit Function
            End If
        End If

        'alter Generator

        Select Case pId
            Case 1
                GetColumn = "USERS.ID"
                pstrFormatByRef = "0"
            Case 2
                GetColumn = "USERS.KURZ"
            Case 3
                GetColumn = "USERS.DATUM_ANDERUNG"
                pstrFormatByRef = "dd.MM.yyyy"
            Case 4
                GetColumn = "USERS.ANGELT_AM"
                pstrFormatByRef = "dd.MM.yyyy"
            Case 5
                GetColumn = "USERS.LANG"
            Case 6
                GetColumn = "USERS.VERTRETER_VON"
                pstrFormatByRef = "dd.MM.yyyy"
            Case 7
                GetColumn = "USERS.VERTRETER_BIS"
                pstrFormatByRef = "dd.MM.yyyy"
            Case 8
                ' Gives the text of string 1295 when UNZULASSIG is 1, and string 1294 for any
                ' other value, including NULL.
                GetColumn = "(Case When USERS.UNZULASSIG=1 Then '" & colStringUni("1295") & "' ELSE '" & colStringUni("1294") & "' END)"
            Case 9
                ' USERS0 is the alias created by the id 9 join in GetFrom.
                GetColumn = "USERS0.KURZ"
            Case 10
                GetColumn = "USERS.LANGUAGE"
            Case 11
                GetColumn = "ADR.KURZBEZEICHNUNG"
            Case 12
                GetColumn = "ACL_ZENTRALE.ACL"
            Case 13
                GetColumn = "ACL_ZENTRALE.KURZ"
            Case 14
                GetColumn = "ACL_ZENTRALE.LANG"

            Case 15
                GetColumn = "ACL_LETZTEANMELDUNG.ACL"
            Case 16
                GetColumn = "ACL_LETZTEANMELDUNG.KURZ"
            Case 17
                GetColumn = "ACL_LETZTEANMELDUNG.LANG"
            Case 19
                GetColumn = "ACL_USERS.ACL"
            Case 20
                GetColumn = "ACL_USERS.KURZ"
            Case 21
                GetColumn = "ACL_USERS.LANG"

        End Select
    End Function
    ''' <summary>
    ''' Appends the join needed by pId to pStrFrom, which builds up across calls for several
    ''' columns. pBasicTableByRef is set to USERS before the delegating call.
    ''' </summary>
    Public Shared Function GetFrom(pTyp As String, pId As Integer, pStrFrom As String, ByRef pBasicTableByRef As String) As String
        Dim strJoin As String = ""
        pBasicTableByRef = "USERS"
        Dim leftJoinWithSubqueryInSelect As Boolean

        'neuer Generator 
        If useNewGenerator Then
            Dim newGenFrom As String = Demo_GetFrom(pTyp, pId, pStrFrom, pBasicTableByRef)
            If newGenFrom <> "" Then
                GetFrom = newGenFrom
                Exit Function
            End If
        End If

        'alter Generator

        Select Case pId
            Case 9
                strJoin = " LEFT JOIN USERS USERS0 ON USERS0.ID = USERS.ID_USERS_VERTRETER"
            Case 11
                strJoin = " LEFT JOIN ADR  ON ADR.ID = USERS.ID_ADR_ANSPRECH"
            Case 12, 13, 14
                strJoin = " LEFT JOIN ACL ACL_ZENTRALE ON ACL_ZENTRALE.ID = USERS.ID_ACL_ZENTRALE"
            Case 15, 16, 17
                strJoin = " LEFT JOIN ACL ACL_LETZTEANMELDUNG ON ACL_LETZTEANMELDUNG.ID = USERS.ID_ACL_LETZTEANMELDUNG"
            Case 18
                strJoin = " LEFT JOIN TSP_USERS_ACL ON TSP_USERS_ACL.ID_USERS = USERS.ID"
            Case 19, 20, 21
                ' Sends id 18 to C_GenOld.GetFrom first, so the ACL_USERS join, which refers to
                ' TSP_USERS_ACL, is appended to the text that call returns.
                pStrFrom = C_GenOld.GetFrom(pTyp, 18, pStrFrom)
                strJoin = " LEFT JOIN ACL ACL_USERS ON ACL_USERS.ID = TSP_USERS_ACL.ID_ACL" 'auf ACL verbinden
            ' Ids 1 to 8 read USERS itself and leave strJoin empty.
            Case 1, 2, 3, 4, 5, 6, 7, 8
        End Select

        ' An empty start uses the base table; for example, id 11 gives "USERS LEFT JOIN ADR  ON
        ' ADR.ID = USERS.ID_ADR_ANSPRECH".
        If pStrFrom = "" Then
            pStrFrom = pBasicTableByRef
        End If

        ' A join is appended only when its exact text is not already present, so ids 12, 13 and 14
        ' add the ACL_ZENTRALE join once. An empty strJoin makes InStr return 1, so nothing is
        ' appended. The flag is never set here, so the result has no FROM keyword.
        GetFrom = If(leftJoinWithSubqueryInSelect,
                     " FROM " & pStrFrom & IIf(InStr(pStrFrom, strJoin) = 0, strJoin, ""),
                     pStrFrom & IIf(InStr(pStrFrom, strJoin) = 0, strJoin, ""))

    End Function

End Class
End Namespace
