' Routes list-view, column and SQL-fragment requests from the UI to one of two generator back
' ends: the module registry in JaldeRio or C_GenOld. The shared constructor reads the
' DEMO_GENERATOR_USE option once. On each call, useNewGenDemo combines that flag with the node
' tag's generator type to pick the path. Before the registry is touched, the user ID, ACL and
' language are copied onto C_ObneZoGenDLL so modules are built for the current session.
' LoadListView keeps the last generated SQL in a shared field exposed as GVstrSQL, so that value
' belongs to whichever call ran last.
Imports System.Collections.Generic
Imports LanviVo

Imports CalbeTra
Imports JalviVia
Imports MidetorLocCore
Imports JaldeRio.GenModuleRegistry


Namespace WfpNGgen
    Public Class C_Gen


#Region "Declaration"
        ''' <summary>
        ''' Last SQL built by LoadListView. It is reset at the start of each call and shared by all
        ''' callers, so read it right after the call that produced it.
        ''' </summary>
        Private Shared _GVstrSQL As String
        ''' <summary>
        ''' Assigned only in the shared constructor, so later changes to the option are not picked
        ''' up while the type stays loaded.
        ''' </summary>
        Private Shared _useNewGenerator As Boolean = False
#End Region

#Region "New Properties"
        Public Shared ReadOnly Property GVstrSQL As String
            Get
                Return _GVstrSQL
            End Get
        End Property

#End Region


#Region "passerelle"

        ''' <summary>
        ''' Runs once before C_Gen is first used. DEMO_GENERATOR_USE must equal exactly 1 to enable
        ''' the new generator; any other number, including 0, keeps every routed call on C_GenOld.
        ''' </summary>
        Shared Sub New()
            JaldeRio.C_ObneZoGenDLL.ID_USER = C_SharedData.ID_User
            JaldeRio.C_ObneZoGenDLL.ID_ACL = C_SharedData.ID_ACL
            _useNewGenerator = (C_Optionen.GetNumber("DEMO_GENERATOR_USE") = 1)
        End Sub

        Public Shared Function useNewGenDemo(pNodeTag As String) As Boolean
            If Not _useNewGenerator Then Return False

            ' A non-empty generator type selects the new path without checking the registry. With
            ' an empty type, the node tag itself is tried as a generator tag: a module found gives
            ' True, while Nothing or any exception from the registry gives False.
            Dim typ = TypGen(pNodeTag)
            If typ = "" Then
                Try
                    If getGenerator(pNodeTag, pNodeTag) IsNot Nothing Then
                        Return True
                    End If
                Catch
                    Return False
                End Try
            End If

            If typ = "" Then
                Return False
            Else
                Return True
            End If



        End Function
        ''' <summary>
        ''' Convenience overload that supplies an empty preview-row list.
        ''' </summary>
        Public Shared Sub LoadListView(pGrouping As Boolean, pArrListOfId As ArrayList, pNodeTag As String, pStrFrom As String, pStrWhere As String, ByRef pGcLvByRef As DevExpress.XtraGrid.GridControl, ByRef pCbMainByRef As ModuleConfig, pSelFieldID As Integer, pRefreshDataSource As Boolean, pIstIZ As Boolean)

            LoadListView(pGrouping, pArrListOfId, New ArrayList, pNodeTag, pStrFrom, pStrWhere, pGcLvByRef, pCbMainByRef, pSelFieldID, pRefreshDataSource, pIstIZ)
        End Sub

        Public Shared Sub LoadListView(pGrouping As Boolean, pArrListOfId As ArrayList, pArrListOfPreviewRowID As ArrayList, pNodeTag As String, pStrFrom As String, pStrWhere As String, ByRef pGcLvByRef As DevExpress.XtraGrid.GridControl, pCbMainByRef As ModuleConfig, pSelFieldID As Integer, pRefreshDataSource As Boolean, pIstIZ As Boolean)
            ' Cleared first so that, if the call below throws, GVstrSQL is left empty rather than
            ' holding the previous query.
            _GVstrSQL = String.Empty

            If useNewGenDemo(pNodeTag) Then
                ' The new path returns its SQL directly; the old path keeps it in its own shared
                ' field, which is copied right after the call.
                _GVstrSQL = C_GenNew.LoadListView(pGcLvByRef, pNodeTag, pArrListOfId, pArrListOfPreviewRowID, pGrouping, pStrFrom, pStrWhere, pIstIZ, pSelFieldID)
            Else
                C_GenOld.LoadListView(pGrouping, pArrListOfId, pArrListOfPreviewRowID, pNodeTag, pStrFrom, pStrWhere, pGcLvByRef, pCbMainByRef, pSelFieldID, pRefreshDataSource, pIstIZ)
                _GVstrSQL = C_GenOld.GVstrSQL
            End If

        End Sub

        ''' <summary>
        ''' Two-step lookup: the node tag is mapped to its generator type, then the registry is
        ''' asked with both tags.
        ''' </summary>
        Friend Shared Function getGeneratorByNodeTag(pNodeTag As String) As JaldeRio.GenModule
            Return getGenerator(JaldeRio.C_Gen_Typ.getGeneratorType(pNodeTag), pNodeTag)
        End Function


        Friend Shared Function getGenerator(pGenTag As String, pNodeTag As String) As JaldeRio.GenModule


            ' Session values are copied again on each lookup, not just in the shared constructor,
            ' so the registry sees the current user, ACL and UI language.
            JaldeRio.C_ObneZoGenDLL.ID_USER = C_SharedData.ID_User
            JaldeRio.C_ObneZoGenDLL.ID_ACL = C_SharedData.ID_ACL
            JaldeRio.C_ObneZoGenDLL.Language = C_Loc.Language
            Return JaldeRio.GenModuleRegistry.GetModule(pGenTag, pNodeTag)
        End Function
        ''' <summary>
        ''' Validates one module's column definitions and returns readable messages; an empty list
        ''' means nothing was found. The module comes from CreateModuleUncached rather than
        ''' getGenerator. Three kinds of problem are reported: IDs defined twice, and join
        ''' dependencies or column references pointing at IDs absent from GetAllColumns. For
        ''' example, column 12 depending on a missing ID 40 yields "TAG: ID 12 DependsOn missing ID
        ''' 40".
        ''' </summary>
        Public Shared Function CheckGeneratorColumns(pGenTag As String, Optional pNodeTag As String = Nothing) As List(Of String)
            JaldeRio.C_ObneZoGenDLL.ID_USER = C_SharedData.ID_User
            JaldeRio.C_ObneZoGenDLL.ID_ACL = C_SharedData.ID_ACL
            JaldeRio.C_ObneZoGenDLL.Language = C_Loc.Language
            Dim lOutput As New List(Of String)
            Dim lGen = CreateModuleUncached(pGenTag, pNodeTag)
            For Each lDup In lGen.DuplicateColumns
                lOutput.Add($"{pGenTag}: duplicate ID {lDup.Winner.ID} - {lDup.Overwritten} overwritten by {lDup.Winner}")
            Next

            Dim lColumns = lGen.GetAllColumns()
            For Each lColumn In lColumns.Values
                For Each lDependency In lColumn.JoinDependencies
                    If Not lColumns.ContainsKey(lDependency) Then
                        lOutput.Add($"{pGenTag}: ID {lColumn.ID} DependsOn missing ID {lDependency}")
                    End If
                Next
                For Each lReferenceId In lColumn.ColumnReferences
                    If Not lColumns.ContainsKey(lReferenceId) Then
                        lOutput.Add($"{pGenTag}: ID {lColumn.ID} UsesColumns missing ID {lReferenceId}")
                    End If
                Next
            Next

            Return lOutput
        End Function
        Public Shared Function CheckGeneratorColumnsAll() As List(Of String)
            Dim lOutput As New List(Of String)
            ' An exception while building one module is recorded as a "build failed" message, so
            ' the loop still checks the remaining registered modules.
            For Each lTag In GetRegisteredModuleNames()
                Try
                    lOutput.AddRange(CheckGeneratorColumns(lTag))
                Catch ex As Exception
                    lOutput.Add($"{lTag}: build failed - {ex.Message}")
                End Try
            Next

            Return lOutput
        End Function

        ''' <summary>
        ''' Builds a ModuleConfig tagged with pNodeTag and fills its column list from whichever back
        ''' end applies. pLanguage is passed only to C_GenOld.ComboTypFill.
        ''' </summary>
        Public Shared Function FillModuleColumns(pNodeTag As String, Optional pLanguage As String = "") As ModuleConfig
            Dim lModule As New ModuleConfig With {
                .ModuleTag = pNodeTag
            }
            If useNewGenDemo(pNodeTag) Then

                Dim lGen = getGeneratorByNodeTag(pNodeTag)


                lModule.Columns.AddRange(lGen.GetColumnsList(pNodeTag))

                Return lModule
            End If
            C_GenOld.ComboTypFill(pNodeTag, lModule, pLanguage)
            Return lModule
        End Function

        ''' <summary>
        ''' Returns "Col{id}" when the module has no such column, e.g. "Col17". If pLanguage is set
        ''' and differs from the current UI language, pGen is localised into it only long enough to
        ''' read the caption and group caption. It is then localised back to C_Loc.Language on both
        ''' the found and not-found paths.
        ''' </summary>
        Public Shared Function GetColumnCaption(pIdColumn As Integer, pGen As JaldeRio.GenModule, Optional pLanguage As String = "") As String
            Dim lStr As String = String.Format("Col{0}", pIdColumn)
            Dim removeGroupName As Boolean = LanreTo.C_AppSettings.GetAppSettings(Of Boolean)("VERM_DRUCK_CAPTION_GROUP")
            Dim localized As Boolean = False
            If Not String.IsNullOrEmpty(pLanguage) AndAlso pLanguage <> C_Loc.Language Then
                JaldeRio.C_GenLocalizer.LocalizeModule(pGen, pLanguage)
                localized = True
            End If
            Dim lCol = pGen.GetColumn(pIdColumn)
            If lCol IsNot Nothing Then
                lStr = lCol.Caption
                Dim lGrpStr = Trim(lCol.CaptionGroup.LVCaption)
                If localized Then
                    JaldeRio.C_GenLocalizer.LocalizeModule(pGen, MidetorLocCore.C_Loc.Language)
                End If
                ' Group text is stripped only when VERM_DRUCK_CAPTION_GROUP reads False and the
                ' group caption is not blank. Example: caption "Address Street" with group
                ' "Address" gives "Street". Replace removes every occurrence, not just a prefix,
                ' and the result is trimmed.
                If removeGroupName Or lGrpStr = "" Then
                    Return lStr
                Else
                    Return Trim(lStr.Replace(lGrpStr, ""))
                End If
            End If
            If localized Then
                JaldeRio.C_GenLocalizer.LocalizeModule(pGen, MidetorLocCore.C_Loc.Language)
            End If
            Return lStr
        End Function


        ''' <summary>
        ''' Uses the module's tag as the node tag and always asks for the current language.
        ''' </summary>
        Public Shared Function GetColumnCaption(pIdColumn As Integer, pModule As ModuleConfig) As String
            Dim lNodeTag = pModule.ModuleTag
            If useNewGenDemo(lNodeTag) Then
                Dim lGen = getGeneratorByNodeTag(lNodeTag)
                Return GetColumnCaption(pIdColumn, lGen, "")
            End If
            Return C_GenOld.GetColumnCaption(pIdColumn, lNodeTag, "")
        End Function
        Public Shared Function GetColumnCaption(pIdColumn As Integer, pNodeTag As String, Optional pLanguage As String = "") As String

            If useNewGenDemo(pNodeTag) Then
                Dim lGen = getGeneratorByNodeTag(pNodeTag)
                Return GetColumnCaption(pIdColumn, lGen, pLanguage)
            End If
            Return C_GenOld.GetColumnCaption(pIdColumn, pNodeTag, pLanguage)


        End Function


        Public Shared Function SetDefaultColumn(pNodeTag As String) As ArrayList
            If useNewGenDemo(pNodeTag) Then
                Dim lGen = getGeneratorByNodeTag(pNodeTag)
                ' Copied into an ArrayList so both paths return the same type as
                ' C_GenOld.SetDefaultColumn.
                Return New ArrayList(lGen.GetDefaultColumnIds(pNodeTag))
            End If
            Return C_GenOld.SetDefaultColumn(pNodeTag)
        End Function


        ''' <summary>
        ''' An empty result means the node tag has no generator type, which useNewGenDemo treats as
        ''' the signal to try the tag directly.
        ''' </summary>
        Public Shared Function TypGen(pNodeTag As String) As String
            Return JaldeRio.C_Gen_Typ.getGeneratorType(pNodeTag)
        End Function
        ''' <summary>
        ''' Overload for callers that do not need the column format, which is written to a temporary
        ''' and discarded.
        ''' </summary>
        Public Shared Function GetColumn(pTyp As String, pId As Integer, Optional pAgregate As Boolean = False, Optional pInGroupBy As Boolean = False) As String
            Return GetColumn(pTyp, pId, pAgregate, pInGroupBy, "")
        End Function

        ''' <summary>
        ''' Here pTypGen serves both as the tag for useNewGenDemo and as the generator tag, with an
        ''' empty node tag. pstrFormatByRef is only overwritten when the column exists, so the
        ''' caller's value survives an unknown ID.
        ''' </summary>
        Public Shared Function GetColumn(pTypGen As String, pId As Integer, pAgregate As Boolean, pInGroupBy As Boolean, ByRef pstrFormatByRef As String) As String

            If useNewGenDemo(pTypGen) Then
                Dim lGen = getGenerator(pTypGen, "")


                Dim lOutput = lGen.GetColumnSQL(pId, pAgregate, pInGroupBy)
                Dim lCol = lGen.GetColumn(pId)
                If lCol IsNot Nothing Then
                    pstrFormatByRef = lCol.Format
                End If
                Return lOutput
            End If
            Return C_GenOld.GetColumn(pTypGen, pId, pAgregate, pInGroupBy, pstrFormatByRef)
        End Function
        Public Shared Function GetBasicTable(pNodeTag As String) As String
            If useNewGenDemo(pNodeTag) Then
                Dim pGen As JaldeRio.GenModule = getGeneratorByNodeTag(pNodeTag)
                ' Empty string when the registry returns no module.
                If pGen Is Nothing Then Return ""
                Return pGen.BaseTable
            End If
            ' The old path expects a generator type, so the node tag is converted first.
            Return C_GenOld.GetBasicTable(TypGen(pNodeTag))
        End Function

        Public Shared Function GetFrom(pTypGen As String, pId As Integer, pStrFrom As String) As String

            If useNewGenDemo(pTypGen) Then

                ' As in GetColumn, the generator is looked up by type with an empty node tag, and
                ' pStrFrom is handed to its GetFromSQL.
                Return getGenerator(pTypGen, "").GetFromSQL(pId, pStrFrom)
            End If

            Return C_GenOld.GetFrom(pTypGen, pId, pStrFrom)
        End Function

        Public Shared Function GetFormat(pTypGen As String, pId As Integer) As String

            If useNewGenDemo(pTypGen) Then
                Dim pCol = getGenerator(pTypGen, "").GetColumn(pId)
                ' Unknown column IDs give an empty format.
                If pCol Is Nothing Then Return ""
                Return pCol.Format
            End If

            Return C_GenOld.GetFormat(pTypGen, pId)

        End Function


        ''' <summary>
        ''' Finds a column ID by its field expression in two passes: an exact match first, then the
        ''' first column whose field contains the text, case-sensitively. With field "Name" and no
        ''' exact match, a column with field "FirstName" would be returned. Ties resolve by the
        ''' enumeration order of GetAllColumns, and 0 means no match. cmbMain is used only on the
        ''' old path.
        ''' </summary>
        Public Shared Function GetGenID(cmbMain As ModuleConfig, node As String, field As String) As Integer
            If useNewGenDemo(node) Then
                Dim pGen As JaldeRio.GenModule = getGeneratorByNodeTag(node)
                For Each col In pGen.GetAllColumns()
                    If col.Value.Field = field Then Return col.Value.ID
                Next
                For Each col In pGen.GetAllColumns()
                    If col.Value.Field.Contains(field) Then Return col.Value.ID
                Next
                Return 0
            End If
            Return C_GenOld.GetGenID(cmbMain, node, field)
        End Function
        ''' <summary>
        ''' Same lookup with only the exact-match pass, so partial field text returns 0 here.
        ''' </summary>
        Public Shared Function GetGenID(node As String, field As String) As Integer
            If useNewGenDemo(node) Then
                Dim pGen As JaldeRio.GenModule = getGeneratorByNodeTag(node)

                For Each col In pGen.GetAllColumns()
                    If col.Value.Field = field Then Return col.Value.ID
                Next
                Return 0
            End If
            Return C_GenOld.GetGenID(node, field)
        End Function

        ''' <summary>
        ''' From here on, the helpers do not consult useNewGenDemo; they always forward to C_GenOld
        ''' or C_SqlDataSource.
        ''' </summary>
        Public Shared Function GetSQLHabVermarktung() As ArrayList
            Return C_GenOld.GetSQLHabVermarktung()
        End Function

        Public Shared Function GetTabele() As List(Of MyList)
            Return JaldeRio.C_SqlDataSource.GetTabele()
        End Function

        Public Shared Function GetTabeleEldatSmart() As List(Of MyList)
            Return JaldeRio.C_SqlDataSource.GetTabeleEldatSmart()
        End Function

        Public Shared Function GetTabelePlanung_FBW() As List(Of MyList)
            Return JaldeRio.C_SqlDataSource.GetTabelePlanung_FBW()
        End Function

        Public Shared Function GetTabelePlanung_OBRINO() As List(Of MyList)
            Return JaldeRio.C_SqlDataSource.GetTabelePlanung_OBRINO()
        End Function

        ''' <summary>
        ''' The select, from, where and full-text parts are passed through unchanged.
        ''' </summary>
        Public Shared Function SQLAdr(pStrSelect As String, pStrFrom As String, pStrWhere As String, pFullText As String) As String
            Return C_GenOld.SQLAdr(pStrSelect, pStrFrom, pStrWhere, pFullText)
        End Function

        Public Shared Function SqlWarenKatalog(pStrSelect As String, pStrFrom As String, pStrWhere As String, pFullText As String) As String
            Return C_GenOld.SqlWarenKatalog(pStrSelect, pStrFrom, pStrWhere, pFullText)
        End Function

        Public Shared Function GetDT_ZeitErfas_MitarbeiterUbersicht(pDateFrom As Date, pDateTO As Date) As Data.DataTable
            Return C_GenOld.GetDT_ZeitErfas_MitarbeiterUbersicht(pDateFrom, pDateTO)
        End Function




        Public Shared Function SQLWPV(pStrSelect As String, pStrFrom As String, pStrWhere As String, pFullText As String) As String
            Return C_GenOld.SQLWPV(pStrSelect, pStrFrom, pStrWhere, pFullText)
        End Function

        Public Shared Function SQLHAB(pStrSelect As String, pStrFrom As String, pStrWhere As String, pFullText As String) As String
            Return C_GenOld.SQLHAB(pStrSelect, pStrFrom, pStrWhere, pFullText)
        End Function

        Public Shared Function IsStr(pColumn As String, pGetFormat As String, pValueObject As Object) As String
            Return C_GenOld.IsStr(pColumn, pGetFormat, pValueObject)
        End Function


        Public Shared Function InsertToStr(pStr As String, pvalue As String) As String
            Return C_GenOld.InsertToStr(pStr, pvalue)
        End Function

        Public Shared Function InsertToStr2(pStr As String, pValue As String) As String
            Return C_GenOld.InsertToStr2(pStr, pValue)
        End Function


#End Region

    End Class
End Namespace
