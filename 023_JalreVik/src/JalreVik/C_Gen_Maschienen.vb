' Maps the numeric column ids of the machine register table MASCHINENBUCH to three things for a
' report generator: picker captions, SQL select expressions and the LEFT JOINs each column needs.
' A shared switch, read once from the DEMO_GENERATOR option, routes ComboTypArr entirely to the
' inherited Demo_ routines. GetColumn and GetFrom also try those routines first and fall back to
' the Select Case mapping here only when they return an empty string. All three methods share one
' id space. An id offered in the picker must resolve to an expression in GetColumn and, if that
' expression names another table or alias, to a matching join in GetFrom.
Imports JaldeRio
Imports MidetorLocCore

Namespace JalreVik
Public Class C_Gen_Maschienen
    Inherits C_GenOld

    Private Shared useNewGenerator As Boolean
    Private Shared ReadOnly ColString As Collection = C_Loc.LoadColString(0, "1294, 1295", "")


    ''' <summary>
    ''' Runs once, before the class is first used, so later changes to the DEMO_GENERATOR option do
    ''' not affect this class in the same process. When the option is 1, it also requests the
    ''' MASCHINENBUCH module from GenModuleRegistry and discards the return value.
    ''' </summary>
    Shared Sub New()
        useNewGenerator = LanviVo.C_Optionen.GetNumber("DEMO_GENERATOR") = 1
        If useNewGenerator Then
            GenModuleRegistry.GetModule("MASCHINENBUCH", Nothing)
        End If
    End Sub

    ''' <summary>
    ''' Fills the picker array with the offered columns. With the new generator enabled it delegates
    ''' entirely, and none of the entries below are added.
    ''' </summary>
    Public Shared Sub ComboTypArr(ByRef pArrComboByRef As String(,), pNodeTag As String)


        If useNewGenerator Then

            Demo_ComboTypArr(pArrComboByRef, pNodeTag, "MASCHINENBUCH")


        Else


            ' Caption key 2516 is loaded on its own as the group caption for the plain columns.
            ' The key list on the next line must contain every key indexed below, or the
            ' dictionary lookup throws KeyNotFoundException.
            Dim CaptionTyp As StringsColumn = LoadGeneratorColString(pNodeTag, 1, "2516", "")("2516")
            Dim ColString As Dictionary(Of String, StringsColumn) = LoadGeneratorColString(pNodeTag, 2, "262,680,695,682,683,735,1634,1635,1636,1637,1638,1639,1640,1641,1642,1643,1644,1645,1646,1874,1875,1845,1846,165,4680,4681,4682,4677,4678,4679,4683,4684,4685,4686,4687,4688", "")

            ' The second argument is the same id that GetColumn and GetFrom switch on. Id 1 uses a
            ' literal caption instead of a localized one.
            Addlv(pArrComboByRef, 1, New StringsColumn("ID"), CaptionTyp, False)
            Addlv(pArrComboByRef, 2, ColString("1634"), CaptionTyp, False)
            Addlv(pArrComboByRef, 3, ColString("1635"), CaptionTyp, False)
            Addlv(pArrComboByRef, 4, ColString("1636"), CaptionTyp, False)
            Addlv(pArrComboByRef, 5, ColString("1637"), CaptionTyp, False)
            Addlv(pArrComboByRef, 6, ColString("1638"), CaptionTyp, False)
            Addlv(pArrComboByRef, 7, ColString("1639"), CaptionTyp, False)
            Addlv(pArrComboByRef, 8, ColString("1640"), CaptionTyp, False)
            Addlv(pArrComboByRef, 9, ColString("1641"), CaptionTyp, False)
            Addlv(pArrComboByRef, 10, ColString("1642"), CaptionTyp, False)
            Addlv(pArrComboByRef, 11, ColString("1874"), CaptionTyp, False)
            Addlv(pArrComboByRef, 12, ColString("1875"), CaptionTyp, False)
            Addlv(pArrComboByRef, 13, ColString("1645"), CaptionTyp, False)
            Addlv(pArrComboByRef, 14, ColString("1646"), CaptionTyp, False)

            ' Id 15 is left out of this run and added below with the WARENKATALOG group, so ids do
            ' not have to be added in ascending order.
            Addlv(pArrComboByRef, 16, ColString("1845"), CaptionTyp, False)
            Addlv(pArrComboByRef, 17, ColString("1846"), CaptionTyp, False)
            Addlv(pArrComboByRef, 18, ColString("165"), CaptionTyp, False)

            Addlv(pArrComboByRef, 19, ColString("4680"), CaptionTyp, False)
            Addlv(pArrComboByRef, 20, ColString("4681"), CaptionTyp, False)
            Addlv(pArrComboByRef, 21, ColString("4682"), CaptionTyp, False)
            Addlv(pArrComboByRef, 22, ColString("4677"), CaptionTyp, False)
            Addlv(pArrComboByRef, 23, ColString("4678"), CaptionTyp, False)
            Addlv(pArrComboByRef, 24, ColString("4679"), CaptionTyp, False)

            Addlv(pArrComboByRef, 25, ColString("4683"), CaptionTyp, False)
            Addlv(pArrComboByRef, 26, ColString("4684"), CaptionTyp, False)
            Addlv(pArrComboByRef, 27, ColString("4685"), CaptionTyp, False)
            Addlv(pArrComboByRef, 28, ColString("4686"), CaptionTyp, False)
            Addlv(pArrComboByRef, 29, ColString("4687"), CaptionTyp, False)
            Addlv(pArrComboByRef, 30, ColString("4688"), CaptionTyp, False)

            ' Ids 15 and 31 to 33 all read WARENKATALOG columns, are grouped under
            ' GrUni_Warenkatalog and pass True as the last flag. All four rely on the single
            ' WARENKATALOG join in GetFrom.
            Addlv(pArrComboByRef, 15, ColString("680"), GrUni_Warenkatalog, True) ' Warenkatalog, Satzart, Einheit
            Addlv(pArrComboByRef, 31, ColString("695"), GrUni_Warenkatalog, True) ' Warenkatalog, Satzart, Lang
            Addlv(pArrComboByRef, 32, ColString("682"), GrUni_Warenkatalog, True) ' Warenkatalog, Gruppe
            Addlv(pArrComboByRef, 33, ColString("683"), GrUni_Warenkatalog, True) ' Warenkatalog, Gruppe

        End If
    End Sub

    ''' <summary>
    ''' Returns the SQL expression for pId and passes back its display format and aggregate through
    ''' the ByRef parameters. Both are cleared first, so a case that sets nothing leaves them empty,
    ''' and an unknown id returns an empty string. pTyp, pAgregate and pInGroupBy are used only on
    ''' the demo path.
    ''' </summary>
    Public Shared Function GetColumn(pTyp As String,
    pId As Integer,
    pAgregate As Boolean,
    pInGroupBy As Boolean,
    ByRef pstrFormatByRef As String,
    ByRef pstrAgregateByRef As String) As String

        Dim GetColumnRet = ""
        pstrAgregateByRef = ""
        pstrFormatByRef = ""



        If useNewGenerator Then

            Dim ColDemoColumn = Demo_GetColumn(pTyp, pId, pAgregate, pInGroupBy, pstrFormatByRef, pstrAgregateByRef)

            ' An empty demo result means the demo module does not handle this id, so the legacy
            ' mapping below is used instead.
            If ColDemoColumn <> "" Then
                GetColumnRet = ColDemoColumn
                Return GetColumnRet
            End If

        End If


        Select Case pId

            Case 1 ' "Sorttabellen.ID
                GetColumnRet = "MASCHINENBUCH.ID"
                pstrFormatByRef = "0"

            Case 2 'Maschinen-Nr.

                GetColumnRet = "MASCHINENBUCH.NUMMER"

            Case 3 'Maschine

                GetColumnRet = "MASCHINENBUCH.NAME"


            Case 4 'Nutzungsdauer      

                GetColumnRet = "MASCHINENBUCH.NUTZUNGSDAUER"


            Case 5 'Fahrgestellnummer

                GetColumnRet = "MASCHINENBUCH.FAHRGEST_NUM"

            Case 6 'Polizeikennzeichen      

                GetColumnRet = "MASCHINENBUCH.POLIZ_KENNZ"


            Case 7 'Ansch.-Jahr             

                GetColumnRet = "MASCHINENBUCH.ANSCHAFF_JAHR"


            Case 8 'Satz

                GetColumnRet = "MASCHINENBUCH.SATZ"

            ' Expressions on T_ME, T_KLR_LOHNARTEN, ACL, WARENKATALOG and the T_RELTABLE aliases
            ' only resolve if the query also contains the join that GetFrom returns for the same
            ' id.
            Case 9 ' MASCHINENBUCH.ID_T_ME

                GetColumnRet = "T_ME.KURZ"

            Case 10 ' MASCHINENBUCH.ID_T_KLR_LOHNARTEN

                GetColumnRet = "T_KLR_LOHNARTEN.LANG"


            ' The coordinate cases call scalar database functions on the alias GEO_POS. That alias
            ' exists only through the GEO_POSITION join that GetFrom adds for ids 11, 12, 16 and
            ' 17. Ids 11 and 12 get format "0f", while the DMS variants get no format.
            Case 11 ' Koordinaten lat. 
                GetColumnRet = "dbo.GetCoordinate_Y(GEO_POS.GEO)"
                pstrFormatByRef = "0f"

            Case 12  'Koordinaten lang.
                GetColumnRet = "dbo.GetCoordinate_X(GEO_POS.GEO)"
                pstrFormatByRef = "0f"

            Case 13 ' ACL.KURZ

                GetColumnRet = "ACL.KURZ"

            Case 14 ' Bemerkung
                GetColumnRet = "MASCHINENBUCH.BEMERKUNG"

            Case 15 ' Warenkatalog
                GetColumnRet = "WARENKATALOG.NUMMER"

            Case 16 ' Koordinaten lat. 
                GetColumnRet = "dbo.GetCoordinate_Y_DMS(GEO_POS.GEO)"

            Case 17  'Koordinaten lang.
                GetColumnRet = "dbo.GetCoordinate_X_DMS(GEO_POS.GEO)"

            Case 18 ' unzulässig
                ' Builds a CASE expression that shows one of two localized texts. A row with
                ' UNZULASSIG = 1 yields the text for key 1294, and any other value, including
                ' NULL, yields the text for key 1295.
                GetColumnRet = "(CASE WHEN MASCHINENBUCH.UNZULASSIG = 1 THEN '" & colStringUni("1294") & "' ELSE '" & colStringUni("1295") & "' END) "


            Case 19 ' Freitext 1
                GetColumnRet = "MASCHINENBUCH.FREITEXT1"

            Case 20 ' Freitext 2
                GetColumnRet = "MASCHINENBUCH.FREITEXT2"

            Case 21 ' Freitext 3
                GetColumnRet = "MASCHINENBUCH.FREITEXT3"
            ' The three free date fields use a two-digit day, two-digit month and four-digit year,
            ' separated by dots.
            Case 22 ' FREIDATUM1
                GetColumnRet = "MASCHINENBUCH.FREIDATUM1"
                pstrFormatByRef = "dd.MM.yyyy"

            Case 23 ' FREIDATUM2
                GetColumnRet = "MASCHINENBUCH.FREIDATUM2"
                pstrFormatByRef = "dd.MM.yyyy"


            Case 24 ' FREIDATUM3
                GetColumnRet = "MASCHINENBUCH.FREIDATUM3"
                pstrFormatByRef = "dd.MM.yyyy"

            Case 25 ' FREIBIT1
                GetColumnRet = "MASCHINENBUCH.FREIBIT1"

            Case 26 ' FREIBIT2
                GetColumnRet = "MASCHINENBUCH.FREIBIT2"

            Case 27 ' FREIBIT3
                GetColumnRet = "MASCHINENBUCH.FREIBIT3"
            ' The three relation fields read the same table T_RELTABLE under three aliases, each
            ' matching the alias GetFrom declares for ids 28 to 30.
            Case 28 ' freies Relationsfeld 1
                GetColumnRet = "T_RELTABLE1.KURZ"

            Case 29 ' freies Relationsfeld 2
                GetColumnRet = "T_RELTABLE2.KURZ"

            Case 30 ' freies Relationsfeld 3
                GetColumnRet = "T_RELTABLE3.KURZ"


            Case 31 ' Warenkatalog, SatzartKURZ
                GetColumnRet = "WARENKATALOG.KURZ"
            Case 32 ' Warenkatalog, SatzartLANG
                GetColumnRet = "WARENKATALOG.LANG"
            Case 33 ' Warenkatalog, Gruppe
                GetColumnRet = "WARENKATALOG.BEZEICHNUNG"

        End Select

        Return GetColumnRet
    End Function


    ''' <summary>
    ''' Returns the FROM text for pId: the base table, or the caller's accumulated pStrFrom, plus
    ''' the join that this id needs. pBasicTableByRef is set to MASCHINENBUCH before the demo call.
    ''' </summary>
    Public Shared Function GetFrom(pTyp As String, pId As Integer, pStrFrom As String, ByRef pBasicTableByRef As String) As String
        Dim useAutoFrom As Boolean
        Dim GetFromRet = ""
        Dim Add As String = ""

        pBasicTableByRef = "MASCHINENBUCH"


        If useNewGenerator Then

            Dim basemodule = Demo_GetFrom(pTyp, pId, pStrFrom, pBasicTableByRef)

            If basemodule <> "" Then
                GetFromRet = basemodule
                Return GetFromRet
            End If
        End If


        '<arrlv>
        Select Case pId
            ' Visual Basic Case blocks do not fall through, so empty cases here leave Add empty,
            ' as do unlisted ids such as 18. Those columns are read directly from MASCHINENBUCH.
            Case 1 ' ID
            Case 2 'Maschinen-Nr.
            Case 3 'Maschine
            Case 4 'Nutzungsdauer      
            Case 5 'Fahrgestellnummer
            Case 6 'Polizeikennzeichen      
            Case 7 'Ansch.-Jahr             
            Case 8 'Satz
            Case 9 ' MASCHINENBUCH.ID_T_ME
                Add = " LEFT JOIN T_ME ON T_ME.ID = MASCHINENBUCH.ID_T_ME"

            Case 10 ' MASCHINENBUCH.ID_T_KLR_LOHNARTEN
                Add = " LEFT JOIN T_KLR_LOHNARTEN ON T_KLR_LOHNARTEN.ID = MASCHINENBUCH.ID_T_KLR_LOHNARTEN"

            ' The four coordinate ids share one join, so each of them sees the alias GEO_POS that
            ' GetColumn uses.
            Case 11, 12, 16, 17 ' Koordinaten lat. / Koordinaten lang.
                Add = " LEFT JOIN GEO_POSITION GEO_POS ON GEO_POS.ID = MASCHINENBUCH.ID_GEO_POSITION "

            Case 13 ' ACL.KURZ
                Add = " LEFT JOIN ACL ON ACL.ID = MASCHINENBUCH.ID_ACL_ORG"

            Case 14 ' Bemerkung
            Case 15, 31, 32, 33 ' Warenkatalog
                Add = " LEFT JOIN WARENKATALOG ON WARENKATALOG.ID = MASCHINENBUCH.ID_WARENKATALOG"


            Case 19 ' Freitext 1
            Case 20 ' Freitext 2
            Case 21 ' Freitext 3
            Case 22 ' FreiDATUM1 
            Case 23 ' FreiDATUM2 
            Case 24 ' FreiDATUM3 
            Case 25 ' FREIBIT1
            Case 26 ' FREIBIT2
            Case 27 ' FREIBIT3
            Case 28 ' freies Relationsfeld 1
                Add = " LEFT JOIN T_RELTABLE T_RELTABLE1 ON T_RELTABLE1.ID = MASCHINENBUCH.ID_T_RELTABLE1"

            Case 29 ' freies Relationsfeld 2
                Add = " LEFT JOIN T_RELTABLE T_RELTABLE2 ON T_RELTABLE2.ID = MASCHINENBUCH.ID_T_RELTABLE2"

            Case 30 ' freies Relationsfeld 3
                Add = " LEFT JOIN T_RELTABLE T_RELTABLE3 ON T_RELTABLE3.ID = MASCHINENBUCH.ID_T_RELTABLE3"

        End Select '</arrlv>

        ' With no accumulated clause yet, the result starts from the base table name alone.
        If pStrFrom = "" Then pStrFrom = pBasicTableByRef


        If useAutoFrom Then
            GetFromRet = " FROM " & pStrFrom & IIf(InStr(pStrFrom, Add) = 0, Add, "")
        Else
            ' The join is appended only when its exact text is not already in pStrFrom, so ids
            ' sharing a join add it once. For example, id 15 on an empty pStrFrom returns
            ' "MASCHINENBUCH LEFT JOIN WARENKATALOG …". A following call for id 31 with that
            ' string finds the join and returns the string unchanged. An empty Add leaves pStrFrom
            ' as it is.
            GetFromRet = pStrFrom & IIf(InStr(pStrFrom, Add) = 0, Add, "")
        End If

        Return GetFromRet
    End Function

End Class
End Namespace
