' Translates the captions of a GenModule's columns and caption groups into a language by looking
' up string ids through the stored procedure wfp_LOAD_COL_STRING_SEL. LocalizeModule gathers
' distinct ids in two passes, type 1 for groups and type 2 for columns. It loads each set once
' through LoadGeneratorColString and writes the results back onto the module's column objects in
' place. LoadColString and LoadColDictionaryString run the same procedure for a comma-separated id
' list on their own and return id-to-caption pairs. When fewer rows than ids come back, they mark
' each missing id with a text. Every query passes the given language or, when it is empty,
' C_ObneZoGenDLL.Language.
Imports Microsoft.VisualBasic
Imports System
Imports System.Collections.Generic
Public Class C_GenLocalizer

    ''' <summary>
    ''' Lokalisiert alle Captions eines GenModules.
    ''' 1) Gruppenlokalisierung (CaptionGroup.LocStringId)
    ''' 2) Spaltenebene LocStringIds (Zahlen = LocStringId, sonst fester Text)
    ''' Ablauf:
    ''' - Sammeln LocStringIds
    ''' - Abrufen lokalisierte Strings via LoadGeneratorColString
    ''' </summary>
    ''' <param name="pGenModul">Generator-Modul</param>
    ''' <param name="pLanguage">Sprache (optional, sonst C_ObneZoGenDLL.Language)</param>
    Public Shared Sub LocalizeModule(pGenModul As GenModule,
                                     Optional pLanguage As String = "")

        ' 1) Sammeln der LocStringIds auf Gruppenebene
        Dim gruppenIDs As New List(Of String)
        ' Each distinct non-empty group id is gathered once, so a single query covers all groups
        ' however many columns share one.
        For Each col As GenColumn In pGenModul.GetAllColumns.Values
            If col.CaptionGroup IsNot Nothing AndAlso
               Not String.IsNullOrEmpty(col.CaptionGroup.LocStringId) AndAlso
               Not gruppenIDs.Contains(col.CaptionGroup.LocStringId) Then
                gruppenIDs.Add(col.CaptionGroup.LocStringId)
            End If
        Next

        ' Strings für die Gruppen laden
        Dim gruppenCaption As Dictionary(Of String, StringsColumn) = Nothing
        If gruppenIDs.Count > 0 Then
            Dim ids As String = String.Join(",", gruppenIDs)
            ' Type 1 selects group strings in the procedure; the result stays Nothing when no
            ' column has a group id, which the assignment loop below checks before any lookup.
            gruppenCaption = LoadGeneratorColString(pGenModul.ModuleType, 1, ids, pLanguage)
        End If

        ' Gruppen-Zuweisungen an Spalten
        Dim gruppenAssignIDs As New HashSet(Of String)
        For Each col As GenColumn In pGenModul.GetAllColumns.Values
            If col.CaptionGroup IsNot Nothing Then
                Dim grp As StringsColumn = col.CaptionGroup
                ' The set only records which group ids were already seen; both branches copy the
                ' same fields, so every column whose group id came back gets the loaded Caption,
                ' NodeTag, LVCaption and StringType written onto its own CaptionGroup.
                If gruppenAssignIDs.Contains(grp.LocStringId) Then
                    If Not String.IsNullOrEmpty(grp.LocStringId) AndAlso gruppenCaption IsNot Nothing AndAlso gruppenCaption.ContainsKey(grp.LocStringId) Then
                        grp = gruppenCaption(grp.LocStringId)
                        With col.CaptionGroup
                            .Caption = grp.Caption
                            .NodeTag = grp.NodeTag
                            .LVCaption = grp.LVCaption
                            .StringType = grp.StringType
                        End With
                    End If
                Else
                    gruppenAssignIDs.Add(grp.LocStringId)
                    If Not String.IsNullOrEmpty(grp.LocStringId) AndAlso gruppenCaption IsNot Nothing AndAlso gruppenCaption.ContainsKey(grp.LocStringId) Then
                        grp = gruppenCaption(grp.LocStringId)
                        With col.CaptionGroup
                            .Caption = grp.Caption
                            .NodeTag = grp.NodeTag
                            .LVCaption = grp.LVCaption
                            .StringType = grp.StringType
                        End With
                    End If
                End If
            End If
        Next

        ' 2) Sammeln aller LocStringIds auf Spaltenebene (nur Zahlen lokalisieren)
        Dim colIDs As New List(Of String)
        For Each col As GenColumn In pGenModul.GetAllColumns.Values
            If col.LocStringIds IsNot Nothing Then
                For Each lid As String In col.LocStringIds
                    ' Only numeric ids are looked up; other entries are literal text that the
                    ' caption loop inserts unchanged.
                    If Not String.IsNullOrEmpty(lid) AndAlso IsNumeric(lid) Then
                        If Not colIDs.Contains(lid) Then colIDs.Add(lid)
                    End If
                Next
            End If
        Next

        Dim columnStrings As Dictionary(Of String, StringsColumn) = Nothing
        If colIDs.Count > 0 Then
            Dim idsStr As String = String.Join(",", colIDs)
            ' Type 2 selects column strings. If no column holds a numeric id this stays Nothing,
            ' and then even literal-only lists are not joined, so those columns keep their
            ' generator caption.
            columnStrings = LoadGeneratorColString(pGenModul.ModuleType, 2, idsStr, pLanguage)
        End If

        ' Captions der Spalten lokalisieren
        For Each col As GenColumn In pGenModul.GetAllColumns.Values
            Dim Translated As Boolean = False
            If col.LocStringIds IsNot Nothing AndAlso col.LocStringIds.Count > 0 AndAlso columnStrings IsNot Nothing Then


                Dim cParts As New List(Of String)
                For Each lid As String In col.LocStringIds
                    If IsNumeric(lid) Then
                        If columnStrings.ContainsKey(lid) Then
                            cParts.Add(columnStrings(lid).Caption)
                            ' Translated turns True once any found id is universal and stays True
                            ' for the rest of the list; it later forces the group suffix to be
                            ' appended.
                            If Translated = False Then
                                Translated = columnStrings(lid).IsUniversal
                            End If
                        Else
                            ' A numeric id with no returned row is replaced by a placeholder built
                            ' from the column ID, so the gap stays visible in the caption.
                            cParts.Add($"LocalizeColId_{col.ID.ToString}")
                        End If
                    Else
                        cParts.Add(lid)
                    End If
                Next
                If cParts.Count > 0 Then
                    ' Parts are joined with single spaces in list order, e.g. ids {"1000","mm"}
                    ' with 1000 loaded as "Länge" give "Länge mm".
                    col.Caption = String.Join(" ", cParts)
                End If

            Else
                ' Wenn keine LocStringIds gesetzt sind, bleibt die Caption, wie vom Generator vorgesehen
                If Not String.IsNullOrEmpty(col.Caption) Then
                    col.Caption = col.Caption
                End If
            End If

            ' 3) Gruppenanhang (LV-Anhang) anhängen, wenn Flag gesetzt
            If Not String.IsNullOrEmpty(col.Caption) AndAlso col.CaptionGroup IsNot Nothing Then
                Dim gruppeShort As Boolean = col.AddCaptionSuffix
                ' The group's LVCaption is appended when the column asks for a suffix or a
                ' universal string was used; caption "Länge" with LVCaption " Stamm " becomes
                ' "Länge Stamm".
                If Not String.IsNullOrEmpty(col.CaptionGroup.LVCaption) AndAlso (gruppeShort Or Translated) Then
                    col.Caption = col.Caption.Trim & " " & col.CaptionGroup.LVCaption.Trim
                End If
            End If
        Next


    End Sub


    ' Holt lokalisierte Strings für IDs (z.B. "1000,1001") und pTypString
    Private Shared Function LoadGeneratorColString(pNodeTag As String, pTypString As Integer, pIdStrings As String, Optional pLanguage As String = "") As Dictionary(Of String, StringsColumn)
        'neue start Array entfernen von Dubletten und Leer Zeilen 
        Select Case pNodeTag
            Case "" ' NoAction

                Exit Select

        End Select

        Dim myList As List(Of String)
        myList = Split(pIdStrings, ",").ToList
        Dim GroupList As List(Of String)

        ' Grouping on the trimmed value removes duplicates and blanks, so " 5,5,,7" yields
        ' {"5","7"}; an empty input gives no ids, the loop never runs and an empty dictionary is
        ' returned.
        GroupList = (From x In myList Group By Group_Conc = Trim(x) Into Group Where Not (Group_Conc.ToString = "") Select Trim(Group_Conc)).ToList

        Dim gCaptionList As New Dictionary(Of String, StringsColumn)
        Dim cnt As Integer = GroupList.Count - 1
        Dim ActGroup As New List(Of String)
        For i As Integer = 0 To cnt
            ActGroup.Add(GroupList(i))
            ' Ids are sent in batches of at most 50, flushing also at the last index; 120 ids make
            ' three calls of 50, 50 and 20.
            If ActGroup.Count = 50 Or Not i < cnt Then
                Dim ActIdList As String = Join(ActGroup.ToArray, ",")

                Dim sql As String = "wfp_LOAD_COL_STRING_SEL"

                Dim tb As DataTable

                Dim params(2) As Microsoft.Data.SqlClient.SqlParameter
                ' An empty language falls back to C_ObneZoGenDLL.Language.
                params(0) = DALLgen.C_Data.ParBindNVarCh("LANGUAGE", 3, If(pLanguage = "", C_ObneZoGenDLL.Language, pLanguage))
                params(1) = DALLgen.C_Data.ParBindInt32("TYP", pTypString)
                params(2) = DALLgen.C_Data.ParBindNVarCh("ID_STRINGS", 3000, ActIdList)
                tb = DALLgen.C_Data.Table(sql, params)
                For x As Integer = 0 To tb.Rows.Count - 1
                    ' Row columns are read by position: 0 id, 1 caption, 2 string type, 3
                    ' list-view caption. Dictionary.Add throws if the same id comes back twice,
                    ' within or across batches.
                    gCaptionList.Add(tb.Rows(x).Item(0).ToString, New StringsColumn With {.Caption = tb.Rows(x).Item(1).ToString, .StringType = tb.Rows(x).Item(2).ToString, .LVCaption = tb.Rows(x).Item(3).ToString})
                Next

                ' A fresh list starts the next batch.
                ActGroup = New List(Of String)
            End If
        Next

        Return gCaptionList

    End Function

    ' Hilfsfunktion: Captions für Spalten-LocStringIds (numerisch) als Collection aufbauen
    Public Shared Function LoadColString(pTypString As Integer, pIdStrings As String, Optional pLanguage As String = "") As Microsoft.VisualBasic.Collection
        Dim gCaptionList As New Microsoft.VisualBasic.Collection
        Dim mystringcol = LoadColDictionaryString(pTypString, pIdStrings, pLanguage)
        For Each myStr As KeyValuePair(Of String, String) In mystringcol
            ' Each caption is stored with its id as the Collection key, so callers can look it up
            ' by id string as well as by 1-based position.
            gCaptionList.Add(myStr.Value, myStr.Key)
        Next

        Return gCaptionList
    End Function

    'Gibt Alle ids zu den Ids als Dictionary zurück
    Private Shared Function LoadColDictionaryString(pTypString As Integer, pIdStrings As String, Optional pLanguage As String = "") As Dictionary(Of String, String)

        Dim gCaptionList As New Dictionary(Of String, String)

        ' Diagnostik: Ursprüngliche Liste bereinigen (keine leeren Einträge, keine Duplikate)
        Dim rawIds() As String = pIdStrings.Split(",")
        ' Ids are trimmed, empties dropped and duplicates removed before batching.
        Dim cleaned As List(Of String) = (From s In rawIds
                                          Select t = s.Trim
                                          Where Not String.IsNullOrEmpty(t)).ToList()
        Dim dupCount As Integer = cleaned.Count - cleaned.Distinct.Count

        ' Dedup
        cleaned = cleaned.Distinct().ToList()

        ' Gruppierte Lokalisierung in DB-konformen Blöcken
        Dim buf As New List(Of String)
        Dim total As Integer = cleaned.Count
        For i As Integer = 0 To total - 1
            Dim val As String = cleaned(i)
            ' Non-numeric ids are kept out of the query but stay in cleaned, so the check below
            ' marks them as not defined.
            If IsNumeric(val) AndAlso Trim(val) <> "" Then buf.Add(Trim(val))
            ' Batches hold up to 300 numeric ids and flush at the last index; the ID_STRINGS
            ' parameter length is set to the joined list's length.
            If buf.Count = 300 Or i = total - 1 Then
                Dim ActIdList As String = Join(buf.ToArray, ",")

                Dim sql As String = "wfp_LOAD_COL_STRING_SEL"

                Dim params(2) As Microsoft.Data.SqlClient.SqlParameter
                params(0) = DALLgen.C_Data.ParBindNVarCh("LANGUAGE", 3, If(pLanguage = "", C_ObneZoGenDLL.Language, pLanguage))
                params(1) = DALLgen.C_Data.ParBindInt32("TYP", pTypString)
                params(2) = DALLgen.C_Data.ParBindNVarCh("ID_STRINGS", ActIdList.Length, ActIdList)
                Dim tb As DataTable = DALLgen.C_Data.Table(sql, params)

                For x As Integer = 0 To tb.Rows.Count - 1
                    gCaptionList.Add(tb.Rows(x).Item(0).ToString, tb.Rows(x).Item(1).ToString)
                Next
                tb = Nothing

                buf = New List(Of String)
            End If
        Next
        ' Falls einzelne IDs nicht gefunden wurden, markieren
        If gCaptionList.Count <> cleaned.Count Then
            For i As Integer = 0 To cleaned.Count - 1
                If gCaptionList.Where(Function(w) w.Key = cleaned(i)).Any = False Then
                    gCaptionList.Add(cleaned(i), $"ID={cleaned(i)} is NOT DEFINED")
                End If
            Next
        End If
        Return gCaptionList
    End Function

End Class
