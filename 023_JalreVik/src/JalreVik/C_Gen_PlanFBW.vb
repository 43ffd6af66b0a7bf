' Maps the column ids of table FBW_KOPF to picker captions, SQL expressions and required joins, in
' the same way as C_Gen_Maschienen. DEMO_GENERATOR is read once in the shared constructor. It
' routes ComboTypArr wholly to the demo routines and lets GetColumn and GetFrom fall back to the
' Select Case mapping whenever the demo result is empty. The ids offered in ComboTypArr (1, 5, 7
' and 10 to 20) are exactly those GetColumn maps. GetFrom adds joins for the ids whose columns
' come from T_FWJ or from the two ADR aliases.
Imports JaldeRio
Imports MidetorLocCore

Namespace JalreVik
Public Class C_Gen_PlanFBW
    Inherits C_GenOld


    Private Shared useNewGenerator As Boolean

    ''' <summary>
    ''' Evaluated once per class. When the option is 1, the PLAN_FBW module is requested from
    ''' GenModuleRegistry and the result is discarded.
    ''' </summary>
    Shared Sub New()
        useNewGenerator = LanviVo.C_Optionen.GetNumber("DEMO_GENERATOR") = 1
        If useNewGenerator Then
            GenModuleRegistry.GetModule("PLAN_FBW", Nothing)
        End If
    End Sub

    Public Shared Sub ComboTypArr(ByRef pArrComboByRef As String(,), pNodeTag As String)


        If useNewGenerator Then

            Demo_ComboTypArr(pArrComboByRef, pNodeTag, "PLAN_FBW")


        Else


            Dim CaptionTyp As StringsColumn = LoadGeneratorColString(pNodeTag, 1, "3351", "")("3351")
            ' Every key indexed below must appear in this list, otherwise the dictionary lookup
            ' throws KeyNotFoundException.
            Dim ColString As Dictionary(Of String, StringsColumn) = LoadGeneratorColString(pNodeTag, 2, " 60, 61, 62, 63, 90,91,331,446,3333,3334,3335,3337,3336,22,721,2762,2763", "")

            Addlv(pArrComboByRef, 1, New StringsColumn("ID"), CaptionTyp, False)

            Addlv(pArrComboByRef, 5, ColString("62"), CaptionTyp, False)
            Addlv(pArrComboByRef, 7, ColString("63"), CaptionTyp, False)
            Addlv(pArrComboByRef, 10, ColString("331"), CaptionTyp, False)
            Addlv(pArrComboByRef, 11, ColString("446"), CaptionTyp, False)

            Addlv(pArrComboByRef, 12, ColString("3333"), CaptionTyp, False)
            Addlv(pArrComboByRef, 13, ColString("3334"), CaptionTyp, False)
            Addlv(pArrComboByRef, 14, ColString("3335"), CaptionTyp, False)
            Addlv(pArrComboByRef, 15, ColString("3337"), CaptionTyp, False)
            Addlv(pArrComboByRef, 16, ColString("3336"), CaptionTyp, False)

            ' Id 17 gets a two-part caption built from keys 22 and 721, while id 18 reuses key 22
            ' alone. Both ids map to columns of the ADR_WALDBESITZER alias.
            Addlv(pArrComboByRef, 17, New StringsColumn() {ColString("22"), ColString("721")}, CaptionTyp, False)
            Addlv(pArrComboByRef, 18, ColString("22"), CaptionTyp, False)
            Addlv(pArrComboByRef, 19, ColString("2762"), CaptionTyp, False)
            Addlv(pArrComboByRef, 20, ColString("2763"), CaptionTyp, False)

        End If
    End Sub

    ''' <summary>
    ''' Returns the FBW_KOPF-based expression for pId, clearing format and aggregate first. Unmapped
    ''' ids, for example 2 to 4, 6, 8 and 9, give an empty string.
    ''' </summary>
    Public Shared Function GetColumn(pTyp As String,
    pId As Integer,
    pAgregate As Boolean,
    pInGroupBy As Boolean,
    ByRef pstrFormatByRef As String,
    ByRef pstrAgregateByRef As String) As String

        Dim ColString As Collection = C_Loc.LoadColString(0, "1294,1295", "")

        Dim GetColumnRet = ""
        pstrAgregateByRef = ""
        pstrFormatByRef = ""


        If useNewGenerator Then

            Dim ColDemoColumn = Demo_GetColumn(pTyp, pId, pAgregate, pInGroupBy, pstrFormatByRef, pstrAgregateByRef)

            If ColDemoColumn <> "" Then
                GetColumnRet = ColDemoColumn
                Return GetColumnRet
            End If

        End If

        '<arrclm>

        Select Case pId

            Case 1 ' "Sorttabellen.ID
                GetColumnRet = "FBW_KOPF.ID"
                pstrFormatByRef = "0x"


            ' Every date column (ids 5, 7, 12, 13 and 14) returns the same day.month.year format,
            ' while the ID column gets "0x".
            Case 5
                GetColumnRet = "FBW_KOPF.DATUM"
                pstrFormatByRef = "dd.MM.yyyy"

            Case 7
                GetColumnRet = "FBW_KOPF.DATUM_ANDERUNG"
                pstrFormatByRef = "dd.MM.yyyy"



            Case 10 'Forstwirtschaftsjahr
                GetColumnRet = "T_FWJ.KURZ"


            Case 11 'Forstwirtschaftsjahr
                GetColumnRet = "T_FWJ.LANG"


            Case 12 ' Gültig von
                GetColumnRet = "FBW_KOPF.GUELTIG_VON"
                pstrFormatByRef = "dd.MM.yyyy"


            Case 13 ' Gültig bis
                GetColumnRet = "FBW_KOPF.GUELTIG_BIS"
                pstrFormatByRef = "dd.MM.yyyy"

                
            Case 14 ' Eingelesen am

                GetColumnRet = "FBW_KOPF.DATUM_EINGELESEN_AM"
                pstrFormatByRef = "dd.MM.yyyy"


            Case 15 'Bemerkung zum Forsteinrichter
                GetColumnRet = "FBW_KOPF.BEMERKUNG_ZUM_FORSTEINRICHTER"

            Case 16 'Bemerkung
                GetColumnRet = "FBW_KOPF.BEMERKUNG"


            ' Ids 17 to 20 read two aliases of the same ADR table, and those aliases exist only
            ' through the matching joins that GetFrom adds.
            Case 17 'Waldbesitzer, Nummer
                GetColumnRet = "ADR_WALDBESITZER.NUMMER"


            Case 18 'Waldbesitzer, Kurzbezeichnung
                GetColumnRet = "ADR_WALDBESITZER.KURZBEZEICHNUNG"


            Case 19 'Betriebsgemeinschaft, Nummer
                GetColumnRet = "ADR_WBFBG.NUMMER"


            Case 20 'Betriebsgemeinschaft, Kurzbezeichnung
                GetColumnRet = "ADR_WBFBG.KURZBEZEICHNUNG"

        End Select

            '</arrclm>
        Return GetColumnRet
    End Function

    ''' <summary>
    ''' Follows the same contract as in C_Gen_Maschienen, with FBW_KOPF as the base table. Only ids
    ''' 10, 11 and 17 to 20 need a join. Every other id returns the passed clause, or the bare base
    ''' table when none was passed.
    ''' </summary>
    Public Shared Function GetFrom(pTyp As String, pId As Integer, pStrFrom As String, ByRef pBasicTableByRef As String) As String
        Dim useAutoFrom As Boolean
        Dim GetFromRet = ""
        Dim Add As String = ""

        pBasicTableByRef = "FBW_KOPF"


        If useNewGenerator Then

            Dim basemodule = Demo_GetFrom(pTyp, pId, pStrFrom, pBasicTableByRef)

            If basemodule <> "" Then
                GetFromRet = basemodule
                Return GetFromRet
            End If
        End If


        Select Case pId
            Case 10, 11 ' Forstwirtschaftsjahr
                Add = " LEFT JOIN T_FWJ ON T_FWJ.ID = FBW_KOPF.ID_T_FWJ "


            Case 17, 18 ' Waldbesitzer
                ' ADR is joined twice under different aliases, so ADR_WALDBESITZER and ADR_WBFBG
                ' columns can appear in one query without clashing.
                Add = " LEFT JOIN ADR ADR_WALDBESITZER ON ADR_WALDBESITZER.ID = FBW_KOPF.ID_ADR_WALDBESITZER "
            Case 19, 20 ' Betriebsgemeinschaft
                Add = " LEFT JOIN ADR ADR_WBFBG ON ADR_WBFBG.ID = FBW_KOPF.ID_ADR_WBFBG "

        End Select

        If pStrFrom = "" Then pStrFrom = pBasicTableByRef


        If useAutoFrom Then
            GetFromRet = " FROM " & pStrFrom & IIf(InStr(pStrFrom, Add) = 0, Add, "")
        Else
            ' The duplicate check compares exact text, including the trailing space of each join.
            ' For example, a call for id 11 after id 10 finds " LEFT JOIN T_FWJ … " already
            ' present and returns pStrFrom unchanged.
            GetFromRet = pStrFrom & If(InStr(pStrFrom, Add) = 0, Add, "")
        End If

        Return GetFromRet
    End Function

End Class
End Namespace
