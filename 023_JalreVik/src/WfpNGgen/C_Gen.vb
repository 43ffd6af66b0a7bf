' Resolves SQL FROM text and field expressions for generator columns from module metadata in
' GenModuleRegistry, fills a combo array from a module's visible columns, and loads localized
' caption strings from the database in batches. Demo_GetFrom and Demo_GetColumn both look up the
' module by type and then the column by id, and both return an empty string when the id is
' unknown. GeneratorColumn holds one column's field, format, join and add tables, aggregate type
' and caption group, and derives its hidden and aggregate flags from those values.
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraPrinting
Imports Microsoft.Data.SqlClient
Imports CalbeTra
Imports JalviVia
Imports DorlaVex
Imports WfpLocCore
Imports LanreTo
Imports JaldeRio

Namespace WfpNGgen
Partial Public Class C_GenOld

    ''' <summary>
    ''' The setting is inverted, so the data is allowed unless AUSGANGSRECHNUNG_DEAKTIVE reads True.
    ''' </summary>
    Protected Shared Function AllowAusgangRechData() As Boolean
        Return Not C_AppSettings.GetAppSettings(Of Boolean)("AUSGANGSRECHNUNG_DEAKTIVE")
    End Function

    Protected Shared Function Demo_GetFrom(pTyp As String, pId As Integer, pStrFrom As String, ByRef pBasicTableByRef As String) As String
        Dim objModule As GenModule = GenModuleRegistry.GetModule(pTyp, Nothing)
        Dim objColPrimary As GenColumn = objModule.GetColumn(pId)

        ' An unknown id returns an empty string and drops whatever FROM text the caller passed in.
        If objColPrimary Is Nothing Then
            Return ""
        End If

        Dim generator As New SqlGenerator(objModule, New List(Of Integer), True, "", "")

        ' Each join dependency is resolved first through GetFrom with the accumulated text, so the
        ' joins it needs appear before this column's own join.
        For Each pIdChli As Integer In objColPrimary.JoinDependencies
            pStrFrom = GetFrom(pTyp, pIdChli, pStrFrom)
        Next

        ' With no text from the caller or the dependencies, the clause starts from the module's
        ' base table.
        If String.IsNullOrEmpty(pStrFrom) Then
            pStrFrom = objModule.BaseTable
        End If

        If Not String.IsNullOrEmpty(objColPrimary.JoinSQL) Then
            ' A case-insensitive substring test keeps a join from being appended twice. For
            ' example, with "T1 LEFT JOIN T2" already present, a JoinSQL of "left join t2" is not
            ' appended again.
            If pStrFrom.IndexOf(objColPrimary.JoinSQL, StringComparison.OrdinalIgnoreCase) < 0 Then
                pStrFrom &= " " & objColPrimary.JoinSQL
            End If
        End If

        Return pStrFrom
    End Function

    ''' <summary>
    ''' Ermittelt den Feldausdruck einer Spalte. Die Logik liegt in <see cref="SqlGenerator"/>;
    ''' das Modul liefert nur die Metadaten.
    ''' </summary>
    Protected Shared Function Demo_GetColumn(pTyp As String, pId As Integer, pAgregate As Boolean,
                                              pInGroupBy As Boolean,
                                              ByRef pstrFormatByRef As String, ByRef pstrAgregateByRef As String) As Object
        Dim objModule As GenModule = GenModuleRegistry.GetModule(pTyp, Nothing)
        Dim objColPrimary As GenColumn = objModule.GetColumn(pId)

        ' An unknown id returns an empty string and leaves both ByRef outputs unchanged.
        If objColPrimary Is Nothing Then
            Return ""
        End If

        Dim generator As New SqlGenerator(objModule, New List(Of Integer), True, "", "")
        ' The expression depends on whether the caller aggregates and whether the column is used
        ' in a GROUP BY.
        Dim value As String = generator.ResolveFieldExpression(objColPrimary, pAgregate, pInGroupBy, True)

        ' Format and aggregate type go back through the ByRef parameters so the caller can format
        ' and total the column alongside the expression.
        pstrFormatByRef = objColPrimary.Format
        pstrAgregateByRef = objColPrimary.AggregateType

        Return value
    End Function

    ''' <summary>
    '''   Befuellt ein Combo-Array aus den sichtbaren Spalten des GenModuls
    '''   <paramref name="pGeneratorTag"/>.
    ''' </summary>
    ''' <param name="pArrComboByRef">Ziel-Array.</param>
    ''' <param name="pNodeTag">Node-Tag (wird in die Gruppen-StringsColumn-Objekte gesetzt).</param>
    ''' <param name="pGeneratorTag">Modul-Tag.</param>
    Protected Shared Sub Demo_ComboTypArr(ByRef pArrComboByRef As String(,), pNodeTag As String, pGeneratorTag As String)

        Dim lst As List(Of GenColumn) = GenModuleRegistry.GetModule(pGeneratorTag, Nothing).GetVisibleColumns(pNodeTag)

        If lst.Count > 0 Then
            For Each objCol In lst
                ' Columns without a caption are skipped, so they never get a combo entry.
                If Not String.IsNullOrEmpty(objCol.Caption) Then
                    Dim objColStr As New StringsColumn(objCol.Caption)
                    objColStr.StringType = "XXX"

                    ' When the column has a caption group, a second entry built from the group and
                    ' tagged with pNodeTag is passed to Addlv with False. Otherwise the shorter
                    ' overload is used.
                    If objCol.CaptionGroup IsNot Nothing Then
                        Dim objColStrGroup As New StringsColumn(objCol.CaptionGroup.Caption) With {
                            .LVCaption = objCol.CaptionGroup.LVCaption,
                            .NodeTag = pNodeTag,
                            .StringType = objCol.CaptionGroup.StringType
                        }
                        Addlv(pArrComboByRef, objCol.ID, objColStr, objColStrGroup, False)
                    Else
                        Addlv(pArrComboByRef, objCol.ID, objColStr)
                    End If
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Loads column caption strings for a given NodeTag / string-typ.
    ''' </summary>
    Friend Shared Function LoadGeneratorColString(pNodeTag As String, pTypString As Integer, pIdStrings As String, Optional pLanguage As String = "") As Dictionary(Of String, StringsColumn)
        ' An empty language falls back to the current C_Loc.Language.
        If pLanguage = "" Then
            pLanguage = C_Loc.Language
        End If

        Select Case pNodeTag
            Case ""
        End Select

        ' The ids are split on commas, trimmed, de-duplicated by grouping and stripped of empty
        ' entries. For example, " 5, 7,5,," becomes ["5","7"]. An empty list skips the loop and
        ' returns an empty dictionary.
        Dim objListStr As List(Of String) = (Split(pIdStrings, ",").ToList.Select(Function(ee As String) Trim(ee)).GroupBy(Function(e As String) e).Where(Function(e1) e1.Key.ToString <> "").Select(Function(n As IGrouping(Of String, String)) Trim(n.Key))).ToList
        Dim dic As New Dictionary(Of String, StringsColumn)
        Dim intCountStrings As Integer = objListStr.Count
        Dim ListidStringGroup As New List(Of String)

        For i = 0 To intCountStrings - 1
            ListidStringGroup.Add(objListStr(i))
            ' Ids are sent in batches of at most 50, and the final partial batch is flushed on the
            ' last index. For example, 120 ids cause three queries with 50, 50 and 20 ids.
            If ListidStringGroup.Count = 50 Or i = intCountStrings - 1 Then
                Dim strGroup As String = Join(ListidStringGroup.ToArray, ",")

                ' The joined batch goes into an NVARCHAR parameter declared with length 3000.
                Dim tableDefault As DataTable = C_Data.Table("wfp_LOAD_COL_STRING_SEL", New SqlParameter() {
                    C_Data.ParBindNVarCh("LANGUAGE", 3, pLanguage),
                    C_Data.ParBindInt32("TYP", pTypString),
                    C_Data.ParBindNVarCh("ID_STRINGS", 3000, strGroup)})
                For j = 0 To tableDefault.Rows.Count - 1
                    ' Result columns are read by position: 0 is the key, 1 the caption, 2 the
                    ' string type and 3 the LV caption. Dictionary.Add throws if the same key
                    ' comes back in any batch, including an earlier one.
                    dic.Add(tableDefault.Rows(j).Item(0).ToString, New StringsColumn() With {.NodeTag = pNodeTag, .Caption = tableDefault.Rows(j).Item(1).ToString, .StringType = tableDefault.Rows(j).Item(2).ToString, .LVCaption = tableDefault.Rows(j).Item(3).ToString})
                Next
                ' A fresh list starts the next batch.
                ListidStringGroup = New List(Of String)
            End If
        Next
        Return dic
    End Function

End Class

''' <summary>
''' Holds the metadata of one generator column. Only the id and caption are fixed at construction;
''' the other values can be changed through the properties.
''' </summary>
Public Class GeneratorColumn
    Private ReadOnly _id As Integer = 0
    Private ReadOnly _colCaption As String = ""
    ''' <summary>
    ''' Starts as an empty StringsColumn. The second constructor replaces it with whatever group it
    ''' is given.
    ''' </summary>
    Private _colGroup As StringsColumn = New StringsColumn
    Private _field As String = ""
    Private _addTable As String = ""
    Private _relationId As Integer = 0
    Private _format As String = ""
    Private _aggrTyp As String = ""

    Private _joinTable As String = ""
    Private _strTag As String = ""
    Private _idColumn_old As Integer = 0
    Private _idColumn_old2 As Integer = 0
    ''' <summary>
    ''' Sets the add table but leaves the relation id, aggregate type and group at their defaults.
    ''' CInt throws when ID is not numeric.
    ''' </summary>
    Public Sub New(ID As String, strField As String, strFormat As String, strJoinTable As String, strCaption As String, strAddTable As String)
        _id = CInt(ID)
        _colCaption = strCaption
        _field = strField
        _format = strFormat
        _joinTable = strJoinTable
        _addTable = strAddTable
    End Sub
    ''' <summary>
    ''' Sets the relation id, aggregate type and group, but leaves the add table empty.
    ''' </summary>
    Public Sub New(ID As String, strField As String, strFormat As String, strJoinTable As String, strCaption As String,
                   intTeableRelationID As Integer, strAgregate As String, colGroup As StringsColumn)
        _id = CInt(ID)
        _colCaption = strCaption
        _field = strField
        _format = strFormat
        _joinTable = strJoinTable
        _relationId = intTeableRelationID
        _aggrTyp = strAgregate
        _colGroup = colGroup
    End Sub
    Public Property RelationId As Integer
        Get
            Return _relationId
        End Get
        Set(value As Integer)
            _relationId = value
        End Set
    End Property
    Public ReadOnly Property ColId As Integer
        Get
            Return _id
        End Get
    End Property
    Public Property ColField As String
        Get
            Return _field
        End Get
        Set(value As String)
            _field = value
        End Set
    End Property
    Public ReadOnly Property ColCaption As String
        Get
            Return _colCaption
        End Get
    End Property
    Public Property ColGroup As StringsColumn
        Get
            Return _colGroup
        End Get
        Set(value As StringsColumn)
            _colGroup = value
        End Set
    End Property
    Public Property ColFormat As String
        Get
            Return _format
        End Get
        Set(value As String)
            _format = value
        End Set
    End Property
    Public Property ColAgregateTyp As String
        Get
            Return _aggrTyp
        End Get
        Set(value As String)
            _aggrTyp = value
        End Set
    End Property
    Public Property SqlJoinTable As String
        Get
            Return _joinTable
        End Get
        Set(value As String)
            _joinTable = value
        End Set
    End Property
    Public Property SqlAddTable As String
        Get
            Return _addTable
        End Get
        Set(value As String)
            _addTable = value
        End Set
    End Property

    Public Property Tag As String
        Get
            Return _strTag
        End Get
        Set(value As String)
            _strTag = value
        End Set
    End Property

    ''' <summary>
    ''' Any non-empty aggregate type marks the column as aggregated.
    ''' </summary>
    Public ReadOnly Property IsAgregateField() As Boolean
        Get
            Return (_aggrTyp <> "")
        End Get
    End Property

    ''' <summary>
    ''' For example, field "NAME" with caption "Customer" gives "NAME-Customer".
    ''' </summary>
    Public Overrides Function ToString() As String
        Return ColField & "-" & ColCaption
    End Function

    ''' <summary>
    ''' A column with an empty field expression counts as hidden.
    ''' </summary>
    Public ReadOnly Property IsHidenField() As Boolean
        Get
            Return (_field = "")
        End Get
    End Property

    ''' <summary>
    ''' OriginalColumnId and OrigColId2 are only stored here and never read inside this class.
    ''' </summary>
    Public Property OriginalColumnId As Integer
        Get
            Return _idColumn_old
        End Get
        Set(value As Integer)
            _idColumn_old = value
        End Set
    End Property
    Public Property OrigColId2 As Integer
        Get
            Return _idColumn_old2
        End Get
        Set(value As Integer)
            _idColumn_old2 = value
        End Set
    End Property
End Class

End Namespace
