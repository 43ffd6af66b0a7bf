' Maps each business module to a form name and two identifiers, then uses that table to resolve a
' module from a loose name, build a display caption for one record, derive a rights node tag and
' open the matching form modally. getModuleByName is the shared lookup: the caption and
' form-opening paths start from it, and getNodeTag falls back to it for modules without their own
' case. RunModalForm chains the steps: it computes the node tag, resolves the module, checks that
' the record exists, checks visibility and read-only rights for that node, and then shows the
' form. Every lookup rebuilds the list, so the class holds no state between calls.
Imports System.Xml.Schema
Imports WfpAI
Imports LanviVo
Imports CalbeTra
Imports ValvaLia
Imports DorlaVex
Imports WfpLocCore
Imports CalneRio

Public Class C_Module
    ''' <summary>
    ''' Returns a new list on every call, so callers may change the result freely. List order
    ''' matters because getModuleByName takes the first entry that matches.
    ''' </summary>
    Public Shared Function getModuleList() As List(Of MyList)
        ' The same value, 0, goes into the second constructor argument of every entry.
        Dim x As Integer = 0
        Return New List(Of MyList) From {
            New MyList("F_Foerder", x, "LEIST_FOERDER", "FOERDER_KOPF"),
            New MyList("F_Losvorgabe", x, "LOSVORGABE", "LOS_VORGABE"),
            New MyList("F_FBW_Betriebswerk", x, "FBW_BETRIEB", "FBW_KOPF"),
            New MyList("F_BRIRIVO_BM", x, "BER_MEL", "BEREITSMELDUNG"),
            New MyList("F_BRIRIVO_TA", x, "TRANS_AUF", "TRANSPORTAUFTRAG"),
            New MyList("F_BRIRIVO_LSCH", x, "LIEFERSCHEIN", "LIEFERSCHEIN"),
            New MyList("F_BRIRIVO_Annahmeschein", x, "ANNAHMESCHEIN", "ANNAHMESCHEIN"),
            New MyList("F_BRIRIVO_Anlieferbestatig", x, "ANLIEFERBESTAETIGUNG", "ANLIEFERBESTAETIGUNG"),
            New MyList("F_CIM", x, "CIM", "CIM_KOPF"),
            New MyList("F_Waldpflegevertrag", x, "WALDPFLEGEVERTRAGE", "WPV_KOPF"),
            New MyList("F_BenutzerN", x, "PERSRECHTE", "USERS"),
            New MyList("F_StehProtokol", x, "STEH", "STEH_PROTOKOLL_KOPF"),
            New MyList("F_BM", x, "BM", "BM_KOPF"),
            New MyList("F_Warenkatalog", x, "WARENKATALOG", "WARENKATALOG"),
            New MyList("F_Zeiterfassung", x, "ZEITERFASSUNG", "ZEIT_ERFASSUNG"),
            New MyList("F_Maschinenbuch", x, "MASCHINENBUCH", "MASCHINENBUCH"),
            New MyList("F_Auftrag", x, "AUFTRAGE", "AUFTRAG_KOPF"),
            New MyList("F_Belege", x, "BELEGE", "BELEGE_KOPF"),
            New MyList("F_Adresse", x, "ADR", "ADR"),
            New MyList("F_HAB", x, "HAB", "HAB_KOPF"),
            New MyList("F_Rech", x, "RECHFA", "RECH_KOPF"),
            New MyList("F_Angebot", x, "ANGEBOTFA", "ANGEBOT_KOPF"),
            New MyList("F_Vertrag", x, "HOLZVERTRAGE", "VERTRAG_KOPF"),
            New MyList("F_OBRINO_Massnahme", x, "OBRINO", "OBRINO_KOPF")
}
    End Function
    ''' <summary>
    ''' Returns the record's display text (one column of the row whose ID is pId) together with a
    ''' localized label for the module. When the record or module cannot be resolved, it falls back
    ''' to the raw id and the module name.
    ''' </summary>
    Public Shared Function getModuleCaptionName(pId As Integer, pModule As String) As (caption As String, captionName As String)
        Dim tag As MyList = getModuleByName(pModule)
        If tag Is Nothing Then Return ("", "")
        ' Default label when no case below assigns a localized one.
        Dim captionName As String = tag.Tag

        ' Loads the string set for the id and then indexes the loaded result by that same id to
        ' get the single text.
        Dim lStr As Func(Of String, String) = Function(stringId) C_Loc.LoadColString(1, stringId)(stringId.ToString())
        Dim dt As DataTable = Nothing
        ' Branches on the resolved entry's Tag, not on pModule, so a form name or table name
        ' passed in lands in the same case as its tag. Each case reads one descriptive column,
        ' either NUMMER, NAME, KURZ or KURZBEZEICHNUNG.
        Select Case tag.Tag
            Case "ADR"
                ' pId is an Integer, so the interpolated value is always a plain number.
                Dim sql As String = $"SELECT KURZBEZEICHNUNG FROM ADR WHERE ID = {pId}"
                dt = C_Data.Table(sql)
                captionName = lStr("18")
            Case "HAB_KOPF", "HAB"
                Dim sql As String = $"SELECT NAME FROM HAB_KOPF WHERE ID = {pId}"
                dt = C_Data.Table(sql)
                captionName = lStr("586")
            Case "STEH_PROTOKOLL_KOPF", "STEH"
                Dim sql As String = $"SELECT NUMMER FROM STEH_PROTOKOLL_KOPF WHERE ID = {pId}"
                dt = C_Data.Table(sql)
                captionName = lStr("1299")
            Case "RECH_KOPF", "RECHFA"
                Dim sql As String = $"SELECT NUMMER FROM RECH_KOPF WHERE ID = {pId}"
                dt = C_Data.Table(sql)
                captionName = lStr("938")
            Case "ANGEBOTFA", "ANGEBOT_KOPF"
                Dim sql As String = $"SELECT NUMMER FROM ANGEBOT_KOPF WHERE ID = {pId}"
                dt = C_Data.Table(sql)
                captionName = lStr("1926")
            Case "VERTRAG_KOPF", "HOLZVERTRAGE"
                Dim sql As String = $"SELECT NUMMER FROM VERTRAG_KOPF WHERE ID = {pId}"
                dt = C_Data.Table(sql)
                captionName = lStr("787")
            Case "AUFTRAG_KOPF", "AUFTRAGE"
                Dim sql As String = $"SELECT NUMMER FROM AUFTRAG_KOPF WHERE ID = {pId}"
                dt = C_Data.Table(sql)
                captionName = lStr("1737")
            Case "BM_KOPF", "BM"
                Dim sql As String = $"SELECT NAME FROM BM_KOPF WHERE ID = {pId}"
                dt = C_Data.Table(sql)
                captionName = lStr("1842")
            Case "FOERDER_KOPF", "LEIST_FOERDER"
                Dim sql As String = $"SELECT NUMMER FROM FOERDER_KOPF WHERE ID = {pId}"
                dt = C_Data.Table(sql)
                captionName = lStr("3015")
            Case "BEREITSMELDUNG", "BER_MEL"
                Dim sql As String = $"SELECT NUMMER FROM BEREITSMELDUNG WHERE ID = {pId}"
                dt = C_Data.Table(sql)
                captionName = lStr("2178")
            Case "ANNAHMESCHEIN"
                Dim sql As String = $"SELECT NUMMER FROM ANNAHMESCHEIN WHERE ID = {pId}"
                dt = C_Data.Table(sql)
                captionName = lStr("2705")
            Case "ANLIEFERBESTAETIGUNG"
                Dim sql As String = $"SELECT NUMMER FROM ANLIEFERBESTAETIGUNG WHERE ID = {pId}"
                dt = C_Data.Table(sql)
                captionName = lStr("2269")
            Case "LIEFERSCHEIN"
                Dim sql As String = $"SELECT NUMMER FROM LIEFERSCHEIN WHERE ID = {pId}"
                dt = C_Data.Table(sql)
                captionName = lStr("2180")
            Case "TRANSPORTAUFTRAG", "TRANS_AUF"
                Dim sql As String = $"SELECT NUMMER FROM TRANSPORTAUFTRAG WHERE ID = {pId}"
                dt = C_Data.Table(sql)
                captionName = lStr("2179")
            Case "CIM_KOPF", "CIM"
                Dim sql As String = $"SELECT NUMMER FROM CIM_KOPF WHERE ID = {pId}"
                dt = C_Data.Table(sql)
                captionName = lStr("3604")
            Case "OBRINO_KOPF", "OBRINO"
                Dim sql As String = $"SELECT NAME FROM OBRINO_KOPF WHERE ID = {pId}"
                dt = C_Data.Table(sql)
                captionName = lStr("3005")
            Case "T_LAGER"
                Dim sql As String = $"SELECT KURZ FROM T_LAGER WHERE ID = {pId}"
                dt = C_Data.Table(sql)
                captionName = lStr("4012")
            Case Else
                ' Prefixed tags are handled by a recursive call with the base module name. This
                ' returns that call's result as it stands, so the label comes from the base
                ' module's case.
                If (tag.Tag.StartsWith("ADR_")) Then
                    Return getModuleCaptionName(pId, "ADR")
                ElseIf (tag.Tag.StartsWith("HOLZVERTRAGE_")) Then
                    Return getModuleCaptionName(pId, "HOLZVERTRAGE")
                ElseIf (tag.Tag.StartsWith("RECHFA_")) Then
                    Return getModuleCaptionName(pId, "RECHFA")
                ElseIf (tag.Tag.StartsWith("ANGEBOTFA_")) Then
                    Return getModuleCaptionName(pId, "ANGEBOTFA")
                End If
        End Select
        ' Only the first column of the first row is used. A database NULL becomes "" through
        ' DBNull.ToString, so the caller gets an empty caption with the localized label.
        If dt IsNot Nothing AndAlso dt.Rows.Count > 0 AndAlso dt.Columns.Count > 0 Then
            Return (dt.Rows(0)(0).ToString(), captionName)
        End If
        ' Reached when no row is found or no case applies. For example, pId 42 returns ("42",
        ' pModule), and the second item is the caller's text, not the localized label.
        Return (CStr(pId), pModule)
    End Function
    ''' <summary>
    ''' Returns "" for names that resolve to no module. Otherwise it returns only the caption part
    ''' of getModuleCaptionName, which performs the same lookup again.
    ''' </summary>
    Public Shared Function getModuleCaption(pId As Integer, pModule As String) As String
        Dim tag As MyList = getModuleByName(pModule)
        If tag Is Nothing Then Return ""
        Return getModuleCaptionName(pId, pModule).caption
    End Function
    ''' <summary>
    ''' Resolves a module from a form name, a TagParent value or any string that begins with an
    ''' entry's Tag. It returns Nothing when nothing matches.
    ''' </summary>
    Public Shared Function getModuleByName(pModule As String) As MyList
        Dim modules As List(Of MyList) = getModuleList()
        If modules.Count = 0 Then Return Nothing
        ' Or evaluates all three tests, so a Nothing pModule makes StartsWith throw. Prefix
        ' matching lets "ADR_" plus a type code resolve to the entry whose Tag is "ADR". The first
        ' match in list order wins.
        Return modules.Select(Function(l) l).Where(Function(w) w.Name = pModule Or w.TagParent = pModule Or pModule.StartsWith(w.Tag)).FirstOrDefault
    End Function
    ''' <summary>
    ''' Finds the entry whose form name matches, ignoring case under the current culture. It then
    ''' returns the rights node tag for the given item, or "" if the form name is unknown.
    ''' </summary>
    Public Shared Function getNodeByFormName(pFormName As String, pIdItem As Integer) As String
        Dim modules As List(Of MyList) = getModuleList()
        If modules.Count = 0 Then Return ""
        Dim tag As MyList = modules.Select(Function(l) l).Where(Function(w) w.Name.Equals(pFormName, StringComparison.CurrentCultureIgnoreCase)).FirstOrDefault
        If tag Is Nothing Then Return ""
        ' The literal "" is passed for the ByRef category type, so the type getNodeTag finds is
        ' discarded here.
        Return getNodeTag(tag.Tag, pIdItem, "")
    End Function
    ''' <summary>
    ''' Opens the record's edit form modally and returns that form's result. It returns False if the
    ''' module is unknown, the record is missing, the node is not visible or the name has no case
    ''' below.
    ''' </summary>
    Public Shared Function RunModalForm(pId As Integer, pModuleName As String) As Boolean
        Dim [readOnly] As Boolean = False
        ' Computed before any checks, because the rights checks in lIsSicht use this item-specific
        ' tag, such as "RECHFA_" plus the record's category type.
        Dim nodeTag As String = getNodeTag(pModuleName, pId, "")
        ' Sets the captured readOnly flag as a side effect, so each case must call this before
        ' reading readOnly. It shows a message and returns False when the node is hidden.
        Dim lIsSicht As Func(Of Boolean) = Function()
                                               [readOnly] = False
                                               If Not C_Rights.IsNodeVisible(nodeTag) Then
                                                   C_MssgBox.Meldung("FE-BR-01", ucMssgBoxTyp.Critical, "", "")
                                                   Return False
                                               End If
                                               [readOnly] = C_Rights.IsNodeReadOnly(nodeTag)
                                               Return True
                                           End Function

        Dim tag As MyList = getModuleByName(pModuleName)
        If tag Is Nothing Then LanviVo.C_MssgBox.ucMssgBox($"Invalid Module name [{pModuleName}]", ucMssgBoxTyp.Critical, "", "") : Return False
        ' TagParent is used as the table name in this existence check. An id with no row stops
        ' here before any rights message or form appears.
        If (C_Data.Table($"SELECT TBL.ID FROM {tag.TagParent} TBL where TBL.ID = {pId}").Rows.Count = 0) Then
            C_MssgBox.Meldung("FE-G1-31", ucMssgBoxTyp.Critical, "", "")
            Return False
        End If
        ' Branches on the raw pModuleName, not on the resolved entry. A name such as a form name
        ' passes the lookup above but falls through to Case Else.
        Select Case pModuleName
            Case "ADR"
                If Not lIsSicht() Then Return False
                ' The wait cursor shows while the form loads. The Shown handler closes it and
                ' brings the form to the front, so the cursor stays up until the form is actually
                ' displayed.
                WaitCursor.Show()
                Dim frm As New F_Adresse : AddHandler frm.Shown,
                            Sub()
                                WaitCursor.Close() : frm.BringToFront()
                            End Sub
                ' Assigning the function name keeps the result while Dispose still runs before the
                ' function exits.
                RunModalForm = frm.RunModal(pId, [readOnly], nodeTag) : frm.Dispose()
            Case "HAB_KOPF", "HAB"
                If Not lIsSicht() Then Return False
                ' Delegates to C_Hab with no wait cursor, passing only the id and the read-only
                ' flag.
                Return C_Hab.OpenHabFormModal(pId, [readOnly])
            Case "RECH_KOPF", "RECHFA"
                If Not lIsSicht() Then Return False
                WaitCursor.Show()
                Dim frm As New F_Rech : AddHandler frm.Shown,
                                            Sub()
                                                WaitCursor.Close() : frm.BringToFront()
                                            End Sub
                RunModalForm = frm.RunModal(pId, [readOnly], nodeTag) : frm.Dispose()
            Case "ANGEBOT_KOPF", "ANGEBOTFA"
                If Not lIsSicht() Then Return False
                WaitCursor.Show()
                Dim frm As New F_Angebot : AddHandler frm.Shown,
                Sub()
                    WaitCursor.Close() : frm.BringToFront()
                End Sub
                RunModalForm = frm.RunModal(pId, [readOnly], nodeTag) : frm.Dispose()
            Case "VERTRAG_KOPF", "HOLZVERTRAGE"
                If Not lIsSicht() Then Return False
                WaitCursor.Show()
                Dim frm As New F_Vertrag : AddHandler frm.Shown,
                                                Sub()
                                                    WaitCursor.Close() : frm.BringToFront()
                                                End Sub
                RunModalForm = frm.RunModal(pId, [readOnly], nodeTag) : frm.Dispose()
            Case "BM_KOPF", "BM"
                If Not lIsSicht() Then Return False
                Dim frm As New F_BM
                WaitCursor.Show()
                AddHandler frm.Shown,
                Sub()
                    WaitCursor.Close() : frm.BringToFront()
                End Sub
                RunModalForm = frm.RunModal(pId, [readOnly]) : frm.Dispose()
            Case "AUFTRAG_KOPF", "AUFTRAGE"
                If Not lIsSicht() Then Return False
                WaitCursor.Show()
                Dim frm As New F_Auftrag : AddHandler frm.Shown,
                Sub()
                    WaitCursor.Close() : frm.BringToFront()
                End Sub
                ' This form gets only the id. The rights check above still gates visibility, but
                ' readOnly is not passed on.
                RunModalForm = frm.RunModal(pId) : frm.Dispose()
            Case "BEREITSMELDUNG", "BER_MEL"
                If Not lIsSicht() Then Return False
                WaitCursor.Show()
                Dim frm As New F_BRIRIVO_BM : AddHandler frm.Shown,
                    Sub()
                        WaitCursor.Close() : frm.BringToFront()
                    End Sub
                RunModalForm = frm.RunModal(pId, [readOnly]) : frm.Dispose()
            Case "ANNAHMESCHEIN"
                If Not lIsSicht() Then Return False
                WaitCursor.Show()
                Dim frm As New F_BRIRIVO_Annahmeschein : AddHandler frm.Shown,
                    Sub()
                        WaitCursor.Close() : frm.BringToFront()
                    End Sub
                RunModalForm = frm.RunModal(pId, [readOnly]) : frm.Dispose()
            Case "ANLIEFERBESTAETIGUNG"
                If Not lIsSicht() Then Return False
                WaitCursor.Show()
                Dim frm As New F_BRIRIVO_Anlieferbestatig : AddHandler frm.Shown,
                    Sub()
                        WaitCursor.Close() : frm.BringToFront()
                    End Sub
                RunModalForm = frm.RunModal(pId, [readOnly]) : frm.Dispose()
            Case "LIEFERSCHEIN"
                If Not lIsSicht() Then Return False
                WaitCursor.Show()
                Dim frm As New F_BRIRIVO_LSCH : AddHandler frm.Shown,
                    Sub()
                        WaitCursor.Close() : frm.BringToFront()
                    End Sub
                RunModalForm = frm.RunModal(pId, [readOnly]) : frm.Dispose()
            Case "TRANSPORTAUFTRAG", "TRANS_AUF"
                If Not lIsSicht() Then Return False
                WaitCursor.Show()
                Dim frm As New F_BRIRIVO_TA : AddHandler frm.Shown,
                    Sub()
                        WaitCursor.Close() : frm.BringToFront()
                    End Sub
                RunModalForm = frm.RunModal(pId, [readOnly]) : frm.Dispose()
            Case "CIM_KOPF", "CIM"
                If Not lIsSicht() Then Return False
                WaitCursor.Show()
                Dim frm As New F_CIM : AddHandler frm.Shown,
                    Sub()
                        WaitCursor.Close() : frm.BringToFront()
                    End Sub
                RunModalForm = frm.RunModal(pId, [readOnly]) : frm.Dispose()
            Case "OBRINO_KOPF"
                If Not lIsSicht() Then Return False
                WaitCursor.Show()
                Dim frm As New F_OBRINO_Massnahme : AddHandler frm.Shown,
                    Sub()
                        WaitCursor.Close() : frm.BringToFront()
                    End Sub
                ' This form's RunModal takes the node tag before the read-only flag.
                RunModalForm = frm.RunModal(pId, nodeTag, [readOnly]) : frm.Dispose()
            Case "WARENKATALOG"
                If Not lIsSicht() Then Return False
                WaitCursor.Show()
                Dim frm As New F_Warenkatalog : AddHandler frm.Shown,
                    Sub()
                        WaitCursor.Close() : frm.BringToFront()
                    End Sub
                ' This form takes the read-only flag first, then the id and C_SharedData.ID_ACL
                ' converted to a string.
                RunModalForm = frm.RunModal([readOnly], pId, CStr(C_SharedData.ID_ACL)) : frm.Dispose()
            ' Any name without a case returns False without showing a message.
            Case Else
                RunModalForm = False
        End Select
    End Function
    ''' <summary>
    ''' Derives the rights node tag for an item. For invoice, offer, contract and address modules it
    ''' appends the item's address category type and also returns that type through pAdrKatTypRef.
    ''' For OBRINO records it picks a tag from the measure flags.
    ''' </summary>
    Public Shared Function getNodeTag(pModule As String, pIdItem As Integer, ByRef pAdrKatTypRef As String) As String
        ' Cleared first so that callers see "" whenever no category type is found, including the
        ' OBRINO and fallback paths.
        pAdrKatTypRef = ""
        ' The input is upper-cased so that form names match in any case. The case labels are
        ' upper-case literals or upper-cased form names.
        Select Case pModule.ToUpper
            Case "F_Rech".ToUpper(), "RECH_KOPF", "RECHFA"
                ' The id is appended after a literal 0. For example, 15 becomes "=015", which
                ' reads as 15, and -3 becomes "=0-3", which evaluates to -3.
                Dim resultTable As DataTable = C_Data.Table($"SELECT T_KAT_ADRESS.TYP FROM RECH_KOPF T INNER JOIN T_KAT_ADRESS ON T_KAT_ADRESS.ID = T.ID_T_KAT_ADRESS WHERE T.ID =0{pIdItem}")
                ' A NULL TYP becomes "" through ToString, so a missing or empty type falls through
                ' to returning pModule unchanged.
                If resultTable.Rows.Count > 0 AndAlso resultTable.Rows(0)("TYP").ToString() <> "" Then
                    pAdrKatTypRef = resultTable.Rows(0)("TYP").ToString()
                    Return "RECHFA_" & pAdrKatTypRef
                End If
                resultTable = Nothing
            Case "F_Angebot".ToUpper(), "ANGEBOTFA", "ANGEBOT_KOPF"
                Dim resultTable As DataTable = C_Data.Table($"SELECT T_KAT_ADRESS.TYP FROM ANGEBOT_KOPF T INNER JOIN T_KAT_ADRESS ON T_KAT_ADRESS.ID = T.ID_T_KAT_ADRESS WHERE T.ID =0{pIdItem}")
                If resultTable.Rows.Count > 0 AndAlso resultTable.Rows(0)("TYP").ToString() <> "" Then
                    pAdrKatTypRef = resultTable.Rows(0)("TYP").ToString()
                    Return "ANGEBOTFA_" & pAdrKatTypRef
                End If
                resultTable = Nothing
            Case "F_Vertrag".ToUpper(), "VERTRAG_KOPF", "HOLZVERTRAGE"
                Dim resultTable As DataTable = C_Data.Table($"SELECT T_KAT_ADRESS.TYP FROM VERTRAG_KOPF T INNER JOIN T_KAT_ADRESS ON T_KAT_ADRESS.ID = T.ID_T_KAT_ADRESS WHERE T.ID =0{pIdItem}")
                If resultTable.Rows.Count > 0 AndAlso resultTable.Rows(0)("TYP").ToString() <> "" Then
                    pAdrKatTypRef = resultTable.Rows(0)("TYP").ToString()
                    Return "HOLZVERTRAGE_" & pAdrKatTypRef
                End If
                resultTable = Nothing
            Case "F_Adresse".ToUpper(), "ADR"
                ' An address can have several category rows. TOP 1 without ORDER BY takes
                ' whichever row the database returns first.
                Dim resultTable As DataTable = C_Data.Table($"SELECT TOP 1 T_KAT_ADRESS.TYP FROM ADR_KAT T INNER JOIN T_KAT_ADRESS ON T_KAT_ADRESS.ID = T.ID_T_KAT_ADRESS WHERE T.ID_ADR =0{pIdItem}")
                If resultTable.Rows.Count > 0 AndAlso resultTable.Rows(0)("TYP").ToString() <> "" Then
                    pAdrKatTypRef = resultTable.Rows(0)("TYP").ToString()
                    Return "ADR_" & pAdrKatTypRef
                End If
                resultTable = Nothing
            Case "F_OBRINO_Massnahme".ToUpper(), "OBRINO", "OBRINO_KOPF"
                ' Reads the five measure flags of the category linked to the record.
                Dim dt As DataTable = C_Data.Table($" SELECT T_OBRINO_MASSNAHMEN.IST_HOLZEINSCHLAG  , T_OBRINO_MASSNAHMEN.IST_KAEFER  , T_OBRINO_MASSNAHMEN.IST_PFLANZUNG  , T_OBRINO_MASSNAHMEN.IST_PFLEGE  , T_OBRINO_MASSNAHMEN.IST_SONSTIGES  FROM OBRINO_KOPF inner join T_OBRINO_MASSNAHMEN on T_OBRINO_MASSNAHMEN.ID = OBRINO_KOPF.ID_T_OBRINO_MASSNAHMEN  WHERE OBRINO_KOPF.ID =0{pIdItem}")
                If dt.Rows.Count > 0 Then
                    ' The first set flag wins in this fixed order. CBool throws on a NULL flag,
                    ' and when no flag is set the method falls through to returning pModule.
                    If (CBool(dt.Rows(0)("IST_HOLZEINSCHLAG"))) Then
                        Return "OBRINO_HOLZEINSCHLAG"
                    ElseIf (CBool(dt.Rows(0)("IST_KAEFER"))) Then
                        Return "OBRINO_KAEFER"
                    ElseIf (CBool(dt.Rows(0)("IST_PFLANZUNG"))) Then
                        Return "OBRINO_PFLANZUNG"
                    ElseIf (CBool(dt.Rows(0)("IST_PFLEGE"))) Then
                        Return "OBRINO_PFLEGE"
                    ElseIf (CBool(dt.Rows(0)("IST_SONSTIGES"))) Then
                        Return "OBRINO_SONSTIGES"
                    End If

                End If
                dt = Nothing
            Case Else
                ' Other names resolve through getModuleByName using the original, not upper-cased,
                ' text. The entry's Tag is returned, or pModule when nothing matches.
                Dim tag As MyList = C_Module.getModuleByName(pModule)
                If tag Is Nothing Then Return pModule
                Return tag.Tag
        End Select
        ' Returns the caller's original text, not the upper-cased form. For example, "f_rech" with
        ' no category type comes back as "f_rech".
        Return pModule
    End Function
End Class
