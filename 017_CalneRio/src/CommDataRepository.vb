' Backs a set of catalogue, lookup and category screens: it reads rows through C_Data and
' C_SqlDataSource, maps each row into item objects for grids and help lists, and writes edited
' items back with SQL text or parameter arrays. The two save methods follow one pattern: a new
' item first gets a bare insert, then one UPDATE by ID writes every editable column, and an item
' flagged STANDART clears that flag on all other rows so only one default remains. The validation
' methods run COUNT queries in a fixed order and return at the first conflict, so a ValidItemInfo
' carries at most one error. Some methods also open modal forms, input boxes or message boxes
' instead of only touching data.
Imports DevExpress.Utils.Structures
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Customization.Native
Imports System.IO
Imports Microsoft.Data.SqlClient
Imports LanviVo
Imports CalbeTra
Imports CalbeTra.CommExtensions
Imports ObraBex
Imports DorlaVex
Imports WfpLocCore
Imports LanreTo.ModelsUni
Imports WfpNGgen
Imports JaldeRio
Imports JaldeRio.ModelsUni

''' <summary>
''' Repository - Kommunikation s tabulkami - opravene
''' </summary>
''' <remarks></remarks>
Public Class CommDataRepository
    Implements ICommDataRepository

#Region "GLOBAL"
    ''' <summary>
    ''' Creates an F_History form, hands it the record id and action through Run, and disposes the
    ''' form once Run returns.
    ''' </summary>
    Public Sub ShowHistory(ByVal pId As Integer, ByVal pAction As String) Implements ICommDataRepository.ShowHistory
        Dim f As New F_History()
        f.Run(pId, pAction)
        f.Dispose()
    End Sub

    ''' <summary>
    ''' Deletes one row by ID from the named table inside a C_Data transaction. It returns True only
    ''' after the commit. On any exception it shows message FE-GL-34 with the exception text, rolls
    ''' back and returns False. The table name is inserted into the SQL text as given, so the caller
    ''' must pass a real table name that has an ID column.
    ''' </summary>
    Public Function Delete(ByVal pId As Integer, ByVal pTableName As String) As Boolean Implements ICommDataRepository.Delete
        'poznamka takle muzu delat jine delete..pokud je to tato tabulka a takle dale pokud je to kazda tabulka muzu pouzivat toto delete...
        C_Data.BeginTransaction()
        Try
            C_Data.ExecuteSQL($"DELETE FROM {pTableName} WHERE ID=" & pId)
            C_Data.Commit()
            Return True
        Catch ex As Exception
            ' The message box comes before the rollback, so the transaction stays open while the
            ' dialog waits for the user.
            C_MssgBox.Meldung("FE-GL-34{" & vbCrLf & ex.Message & "}", ucMssgBoxTyp.OKCancelDialog, "", "")
            C_Data.Rollback()
        End Try
        ' Reached only from the Catch branch, because the Try branch returns after the commit.
        Return False

    End Function

    ''' <summary>
    ''' Najde nejvyssi ID a vrati dalsi ID tzn nove ID
    ''' </summary>
    ''' <param name="pTableName">Nazev tabulky ve ktere bude vyhledavat id</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function NewID(ByVal pTableName As String) As Integer Implements ICommDataRepository.NewID
        '==========================================================================================
        Return C_Data.Table($" SELECT " &
                          $" CASE WHEN  MAX(T.ID) IS NULL THEN 1 ELSE MAX(T.ID)+1 END AS NEW_ID " &
                          $" FROM {pTableName} T ").Rows(0)("NEW_ID")
        '==========================================================================================
    End Function

#End Region

    ''' <summary>
    ''' Converts the category filter entries that C_SqlDataSource.GetAdrKatFilter returns for the
    ''' given SQL type into T_KatAdrItemFilter items. The source order is kept, and an empty filter
    ''' list yields an empty result list.
    ''' </summary>
    Public Function AdrKatHelpSuchen_Datasource(pTypSQL As String) As IList(Of T_KatAdrItemFilter) Implements ICommDataRepository.AdrKatHelpSuchen_Datasource
        Dim pList As New List(Of T_KatAdrItemFilter)

        Dim lstKatFilter As List(Of SearchFilterKat) = C_SqlDataSource.GetAdrKatFilter(pTypSQL)
        '=============================
        For k As Integer = 0 To lstKatFilter.Count - 1
            Dim itm As New T_KatAdrItemFilter
            itm.ID = lstKatFilter(k).Id
            itm.KURZ = lstKatFilter(k).Name
            ' KURZ and LANG both take the single Name, because the filter entry has no separate
            ' short and long text.
            itm.LANG = lstKatFilter(k).Name
            itm.TYP = lstKatFilter(k).Type
            itm.UNZULASSIG = lstKatFilter(k).IsUnzulassig
            itm.IsChecked = lstKatFilter(k).IsChecked
            pList.Add(itm)
        Next

        Return pList
    End Function

    ''' <summary>
    ''' Packs the form parameters into a SearchParam, with ActionName used as the SQL type and
    ''' IdRechKopf as the item id, and then maps each ware-group filter entry into a T_WarenGrItem.
    ''' </summary>
    Public Function WarenGrHelpSuchen_Datasource(ByVal param As FormParameterWarenSuchen) As IList(Of T_WarenGrItem) Implements ICommDataRepository.WarenGrHelpSuchen_Datasource

        Dim pSearchParam As New SearchParam With {
            .IdAcl = param.AclID,
            .IdUser = param.UserID,
            .IdItem = param.IdRechKopf,
            .TypSQL = param.ActionName
        }

        Dim lstWaGrItem = New List(Of T_WarenGrItem)

        Dim lstKatFilter As List(Of SearchFilterKat) = C_SqlDataSource.GetWarenKatFilter(pSearchParam)
        '=============================
        For k As Integer = 0 To lstKatFilter.Count - 1
            Dim itm As New T_WarenGrItem
            itm.ID = lstKatFilter(k).Id
            itm.KURZ = lstKatFilter(k).Name
            itm.LANG = lstKatFilter(k).Name
            ' Unlike the address variant, no TYP is copied. Each item gets only id, name,
            ' UNZULASSIG and checked state.
            itm.UNZULASSIG = lstKatFilter(k).IsUnzulassig
            itm.IsChecked = lstKatFilter(k).IsChecked
            lstWaGrItem.Add(itm)
        Next
        Return lstWaGrItem

    End Function

    ''' <summary>
    ''' Loads catalogue rows limited to the ware groups in param.WarenGrIDs. The comma-separated ids
    ''' become checked SearchFilterKat entries, C_SqlDataSource builds the search SQL from them and
    ''' the search parameters, and each result row is mapped by positional column names into a
    ''' WarenKatalogItemSuchen. Returns an empty list when the query gives no rows.
    ''' </summary>
    Public Function WarenKatalogSuchen_Datasource(ByVal param As FormParameterWarenSuchen) As IList(Of WarenKatalogItemSuchen) Implements ICommDataRepository.WarenKatalogSuchen_Datasource

        '====================================================================================================================================
        Dim GrIDs As String() = Split(param.WarenGrIDs, ",")
        Dim lstKatFilter As New List(Of SearchFilterKat)
        '=============================
        For k As Integer = 0 To GrIDs.Count - 1
            ' Blank pieces are skipped, so "3,,7," yields only ids 3 and 7. A non-blank piece that
            ' is not an integer makes the CType conversion throw.
            If ((Trim(CType(GrIDs(k), String)) = "")) Then Continue For
            ' Each id becomes a filter entry marked as checked, with fixed Name and Type texts.
            lstKatFilter.Add(New SearchFilterKat With {.Id = CType(GrIDs(k), Integer), .Name = "XXX", .Type = "YYY", .IsChecked = True})
        Next
        '=============================

        Dim lst As List(Of WarenKatalogItemSuchen)

        ' HighlightSQLIds and FulltextTerm are passed empty, so this search depends only on the
        ' group filter and the ACL, user, item and action values.
        Dim pTable As DataTable = C_Data.Table(C_SqlDataSource.GetWarenSearchSQL(New SearchParam With {.TypSQL = param.ActionName,
                                                                                                        .IdAcl = param.AclID,
                                                                                                        .IdUser = param.UserID,
                                                                                                        .IdItem = param.IdRechKopf,
                                                                                                        .HighlightSQLIds = "",
                                                                                                        .FulltextTerm = ""}, lstKatFilter))
        If (pTable.Rows.Count > 0) Then
            ' The generated SQL exposes its values as COL_1, COL_2 and so on, so every field below
            ' is read by position. For example, genColId(71) gives "COL_71", which is read as the
            ' ware group NUMMER. Reordering the columns of the generated SQL shifts every mapping
            ' here.
            Dim genColId = Function(i As Integer) $"COL_{i}"
            ' ID is read with Field(Of Integer), which throws on DBNull, while every other column
            ' goes through ToFieldValue. The ware group ID is fixed at 0, UNZULASSIG is always
            ' False, and QUASATOR takes both KURZ and LANG from the same column COL_64.
            lst = (From x In pTable.AsEnumerable()
                   Select New WarenKatalogItemSuchen With {.ID = x.Field(Of Integer)("ID"),
                                                           .NUMMER = x.ToFieldValue(Of Decimal)(genColId(2)),
                                                           .KURZ = x.ToFieldValue(Of String)(genColId(3)),
                                                           .WAREN_GR = New TableItemBase With {.ID = 0,
                                                                                               .NUMMER = x.ToFieldValue(Of String)(genColId(71)),
                                                                                               .LANG = x.ToFieldValue(Of String)(genColId(10))
                                                           },
                                                           .LANG = x.ToFieldValue(Of String)(genColId(4)),
                                                           .BEZEICHNUNG = x.ToFieldValue(Of String)(genColId(11)),
                                                           .BEMERKUNG = x.ToFieldValue(Of String)(genColId(12)),
                                                           .FREITEXT1 = x.ToFieldValue(Of String)(genColId(34)),
                                                           .FREITEXT2 = x.ToFieldValue(Of String)(genColId(35)),
                                                           .FREITEXT3 = x.ToFieldValue(Of String)(genColId(36)),
                                                           .FREITEXT4 = x.ToFieldValue(Of String)(genColId(37)),
                                                           .FREITEXT5 = x.ToFieldValue(Of String)(genColId(38)),
                                                           .FREINUM1 = x.ToFieldValue(Of Decimal?)(genColId(39)),
                                                           .FREINUM2 = x.ToFieldValue(Of Decimal?)(genColId(40)),
                                                           .UNZULASSIG = False,
                                                           .MWST = New TableItemBase With {.KURZ = x.ToFieldValue(Of String)(genColId(13))},
                                                           .EINHEIT = New TableItemBase With {.KURZ = x.ToFieldValue(Of String)(genColId(33))},
                                                           .QUASATOR = New TableItemBase With {.KURZ = x.ToFieldValue(Of String)(genColId(64)),
                                                                                             .LANG = x.ToFieldValue(Of String)(genColId(64))}
                  }
                   ).ToList
            ' The query result is copied item by item into a fresh list, which is what the caller
            ' receives.
            Dim lst1 As New List(Of WarenKatalogItemSuchen)
            For Each item As WarenKatalogItemSuchen In lst
                lst1.Add(item)
            Next
            Return lst1
        End If


        ' No matching rows end here with an empty list rather than Nothing.
        Return New List(Of WarenKatalogItemSuchen)

    End Function

    ''' <summary>
    ''' Asks the user for a full-text term and returns the IDs of catalogue rows that match it
    ''' within the WARENKATALOG selection for the ACL and the optional ware-group list. It returns
    ''' an empty list without querying in three cases: isFullTextInstalled is False (after message
    ''' FE-GL-19), the input box is cancelled, or no term was entered.
    ''' </summary>
    Public Function WarenKatalogFullTextSearch_Datasource(ByVal param As FormParameterWarenSuchen) As IList(Of Integer) Implements ICommDataRepository.WarenKatalogFullTextSearch_Datasource

        Dim lstIds As New List(Of Integer)
        If Not isFullTextInstalled Then
            'Na serveru neni  FullText
            C_MssgBox.Meldung("FE-GL-19", ucMssgBoxTyp.OKCancelDialog, "", "")
            Return lstIds
        End If

        Dim inp As New F_InputBox()
        Dim inpVal As String = ""
        ' inpVal is read after Run returns, so the entered text is expected to come back through
        ' this argument. The Boolean result tells whether the user confirmed.
        Dim inpOk As Boolean = inp.Run("", "Volltextsuche$", inpVal, "")
        inp.Dispose()
        If Not inpOk Then Return lstIds
        If inpVal = "" Then Return lstIds

        ' Both strings start empty and are handed to C_Selection.MainFromWhere together with the
        ' node name and ACL. likeArt is then extended here with the group filter before the SQL is
        ' built.
        Dim fromArt As String = ""
        Dim likeArt As String = ""
        C_Selection.MainFromWhere("WARENKATALOG", fromArt, likeArt, param.AclID)

        If (param.WarenGrIDs <> "") Then
            Dim grIdList As New List(Of String)
            For Each grId As String In Split(param.WarenGrIDs, ",")
                If (Trim(grId) = "") Then Continue For
                ' Each group id is parsed to Integer and written back in invariant culture, so
                ' only plain numbers reach the IN list. "4,9," becomes the list 4,9.
                grIdList.Add(CType(grId, Integer).ToString(System.Globalization.CultureInfo.InvariantCulture))
            Next
            If (grIdList.Count > 0) Then
                ' AND is inserted only when likeArt already holds a condition. An empty likeArt
                ' becomes just the IN clause on WARENKATALOG.ID_T_WAREN_GR.
                likeArt += If(likeArt = "", "", " AND ") & "  WARENKATALOG.ID_T_WAREN_GR IN (" & String.Join(",", grIdList) & ")"
            End If
        End If
        ' C_Gen.SqlWarenKatalog combines the selection parts with the entered term. Only the ID
        ' column of its result is used.
        Dim pTable As DataTable = C_Data.Table(C_Gen.SqlWarenKatalog("", fromArt, likeArt, inpVal))
        '=============================
        For k As Integer = 0 To pTable.Rows.Count - 1
            ' The "0" prefix keeps the text numeric for CInt. An ID of 42 becomes "042", which
            ' reads as 42.
            lstIds.Add(CInt(String.Concat("0", pTable.Rows(k)("ID").ToString())))
        Next
        Return lstIds
    End Function


    ''' <summary>
    ''' Opens F_Warenkatalog for an existing item (IdItem &gt; 0) or for a new one, and both
    ''' branches do the same steps. If the WARENKATALOG node is read-only, message FE-G1-25 is shown
    ''' and False is returned without opening the form. Otherwise the result of RunModal is returned
    ''' after the form is disposed.
    ''' </summary>
    Public Function WarenKatalog_OpenForm(ByVal IdItem As Integer) As Boolean Implements ICommDataRepository.WarenKatalog_OpenForm

        If (IdItem > 0) Then
            Dim [readonly] As Boolean = C_Rights.IsNodeReadOnly("WARENKATALOG")
            If ([readonly]) Then
                C_MssgBox.Meldung("FE-G1-25", ucMssgBoxTyp.OKCancelDialog, "", "")
                Return False
            End If

            Dim f As New F_Warenkatalog
            ' Because read-only rights return earlier, RunModal always receives False for its
            ' read-only argument here.
            Dim ret As Boolean = f.RunModal([readonly], IdItem, ID_ACL)
            f.Dispose()
            Return ret
        Else
            ' An IdItem of 0 or below reaches RunModal unchanged, together with the global ID_ACL.
            Dim [readonly] As Boolean = C_Rights.IsNodeReadOnly("WARENKATALOG")
            If ([readonly]) Then
                C_MssgBox.Meldung("FE-G1-25", ucMssgBoxTyp.OKCancelDialog, "", "")
                Return False
            End If

            Dim f As New F_Warenkatalog
            Dim ret As Boolean = f.RunModal([readonly], IdItem, ID_ACL)
            f.Dispose()
            Return ret
        End If
    End Function

    ''' <summary>
    ''' Loads every T_LANDKREIS row, UNZULASSIG ones included, together with short and long texts
    ''' from T_NATIONEN and T_BUNDESLAND through LEFT JOINs, and maps each row into a
    ''' T_LandkreisItem.
    ''' </summary>
    Public Function LandkreisForm_Datasource() As IList(Of T_LandkreisItem) Implements ICommDataRepository.LandkreisForm_Datasource

        ' The joined text columns are aliased as T_NATIONEN_LANG, T_BUNDESLAND_KURZ and
        ' T_BUNDESLAND_LANG, so they don't clash with T.KURZ and T.LANG in the DataTable.
        Dim query As String = "SELECT T.*
        , T_NATIONEN.KURZ_NATIO ,T_NATIONEN.LANG T_NATIONEN_LANG 
        , T_BUNDESLAND.KURZ T_BUNDESLAND_KURZ ,T_BUNDESLAND.LANG T_BUNDESLAND_LANG 
        FROM T_LANDKREIS T 
        LEFT JOIN T_NATIONEN ON T_NATIONEN.ID= T.ID_T_NATIONEN
        LEFT JOIN T_BUNDESLAND ON T_BUNDESLAND.ID= T.ID_T_BUNDESLAND "

        Dim pTable As DataTable = C_Data.Table(query)

        ' Both foreign keys are read with .Value, so each row needs ID_T_NATIONEN and
        ' ID_T_BUNDESLAND set; a NULL there throws InvalidOperationException. STANDART and
        ' UNZULASSIG likewise must be non-NULL for Convert.ToBoolean.
        Return New List(Of T_LandkreisItem)(From row As DataRow In pTable.Rows
                Select New T_LandkreisItem With {
                    .ID = Convert.ToInt32(row("ID")),
                    .NUMMER = row("NUMMER").ToString(),
                    .KURZ = row("KURZ").ToString(),
                    .LANG = row("LANG").ToString(),
                    .LDNR = row.ToFieldValue(Of Integer?)("LDNR"),
                    .NATIONEN = New ValueDataHelp With {
                            .ValueID = row.Field(Of Integer?)("ID_T_NATIONEN").Value,
                            .Value = row.Field(Of String)("KURZ_NATIO"),
                            .ValueLong = row.Field(Of String)("T_NATIONEN_LANG")
                    },
                    .BUNDESLAND = New ValueDataHelp With {
                            .ValueID = row.Field(Of Integer?)("ID_T_BUNDESLAND").Value,
                            .Value = row.Field(Of String)("T_BUNDESLAND_KURZ"),
                            .ValueLong = row.Field(Of String)("T_BUNDESLAND_LANG")
                    },
                    .STANDART = Convert.ToBoolean(row("STANDART")),
                    .UNZULASSIG = Convert.ToBoolean(row("UNZULASSIG"))
                })

    End Function

    ''' <summary>
    ''' Saves a T_LANDKREIS item. For a new item the row is first inserted with the item's own ID,
    ''' and then one UPDATE by ID writes all editable columns, including LDNR and STANDART, which
    ''' the insert leaves out. Returns item.ID as given, because no ID is generated here.
    ''' </summary>
    Public Function LandkreisForm_Save(item As T_LandkreisItem, IsNewItem As Boolean) As Integer Implements ICommDataRepository.LandkreisForm_Save

        With item
            ' Or, not OrElse, evaluates both sides. Either an ID of 0 or the IsNewItem flag alone
            ' leads to the insert.
            If (.ID = 0 Or IsNewItem) Then
                'new item

                C_Data.Table($"INSERT INTO T_LANDKREIS (ID,NUMMER,KURZ,LANG,ID_T_NATIONEN,ID_T_BUNDESLAND,UNZULASSIG) VALUES ({.ID},{.NUMMER.ToSQL},{.KURZ.ToSQL},{.LANG.ToSQL},{.ID_T_NATIONEN.ToSQL_FK},{.ID_T_BUNDESLAND.ToSQL_FK},{.UNZULASSIG.ToSQL}) ")

            End If

            'update item
            C_Data.ExecuteSQL($"UPDATE T_LANDKREIS SET
            [NUMMER] ={.NUMMER.ToSQL} 
            ,[KURZ] = {.KURZ.ToSQL}  
            ,[LANG]= {.LANG.ToSQL}
            ,[LDNR]= {.LDNR.ToSQL}
            ,[ID_T_BUNDESLAND]= {.ID_T_BUNDESLAND.ToSQL}
            ,[ID_T_NATIONEN]= {.ID_T_NATIONEN.ToSQL}
            ,[STANDART]= {.STANDART.ToSQL} 
            ,[UNZULASSIG]= {.UNZULASSIG.ToSQL} 
            WHERE ID= {item.ID}")

            ' After the update has written this row's STANDART value, setting the flag clears it
            ' on every other row, leaving this row as the only default. An unflagged item leaves
            ' the other rows untouched.
            If (.STANDART) Then C_Data.ExecuteSQL("UPDATE T_LANDKREIS SET STANDART = 0 WHERE ID <> " & .ID)

        End With
        Return item.ID
    End Function

    ''' <summary>
    ''' Returns a ValidItemInfo with at most one error. First it counts rows with the same LANG,
    ''' nation, Bundesland and UNZULASSIG value, excluding the item's own ID when editing. Then it
    ''' counts rows with the same ID. An empty ValidItemInfo means the item passed.
    ''' </summary>
    Public Function LandkreisForm_Validation(item As T_LandkreisItem, IsNewItem As Boolean) As ValidItemInfo Implements ICommDataRepository.LandkreisForm_Validation

        Dim result As New ValidItemInfo()
        Dim pTableA As DataTable
        'Check1
        pTableA = C_Data.Table("SELECT COUNT(TBL.LANG) AS CNT " &
                               " FROM T_LANDKREIS  TBL" &
                               " WHERE TBL.LANG = " & item.LANG.ToSQL() &
                               " AND TBL.ID_T_NATIONEN = " & item.ID_T_NATIONEN.ToSQL_FK() &
                               " AND TBL.ID_T_BUNDESLAND = " & item.ID_T_BUNDESLAND.ToSQL_FK() &
                               " AND TBL.UNZULASSIG = " & item.UNZULASSIG.ToSQL() &
                               If(IsNewItem, "", " AND TBL.ID <> " & item.ID))


        ' COUNT always returns one row, and Rows(0)(0) is an Object compared with 0 through late
        ' binding. A count of 1 means another row already has this combination, so LANG gets
        ' message FE-GL-83 and the ID check is skipped.
        If (pTableA.Rows.Count > 0 AndAlso pTableA.Rows(0)(0) > 0) Then
            result.SetError("LANG", C_Loc.MeldungText("FE-GL-83"))

            Return result
        End If

        'Check2
        pTableA = Nothing
        ' For a new item this counts rows already holding the chosen ID. When editing, the item's
        ' own row is excluded.
        pTableA = C_Data.Table("SELECT COUNT(TBL.ID) AS POCET " &
                               " FROM T_LANDKREIS TBL " &
                               " WHERE TBL.ID =" & item.ID &
                               If(IsNewItem, "", " AND TBL.ID <> " & item.ID))
        If (pTableA.Rows.Count > 0 AndAlso pTableA.Rows(0)(0) > 0) Then
            result.SetError("ID", C_Loc.MeldungText("FE-GL-03"))
            Return result
        End If

        pTableA = Nothing

        Return result

    End Function

    ''' <summary>
    ''' Loads all address categories through wfp_T_KAT_ADRESS_SEL and maps each row into a
    ''' T_KatAdrItem. It then fills the derived fields: the three UPD_RECH_* texts become
    ''' ValueDataHelp choices 1 to 4 with localized captions, and each template path becomes a
    ''' ValueDataHelp only if the file exists on disk.
    ''' </summary>
    Public Function AdrKatForm_Datasource() As IList(Of T_KatAdrItem) Implements ICommDataRepository.AdrKatForm_Datasource
        Dim pTable As DataTable = C_Data.Table("wfp_T_KAT_ADRESS_SEL")
        ' Texts 730 to 733 are loaded once and keyed by their number as a string. They serve as
        ' captions for the Liste, Los, Polter and Einzel choices below.
        Dim colTexts As Collection = C_Loc.LoadColString(0, "730,731,732,733", "")

        ' Nullable foreign keys are boxed to Object for the ValueDataHelp constructor, so a
        ' missing STEUERART, HABART or BAHN_KAT id is passed on as Nothing.
        Dim lst As New List(Of T_KatAdrItem)(From row As DataRow In pTable.Rows
                                             Select New T_KatAdrItem With {
                                             .ID = row.ToFieldValue(Of Integer)("ID"),
                                             .NUMMER = row.ToFieldValue(Of String)("NUMMER"),
                                             .KURZ = row.ToFieldValue(Of String)("KURZ"),
                                             .LANG = row.ToFieldValue(Of String)("LANG"),
                                             .LDNR = row.ToFieldValue(Of Integer?)("LDNR"),
                                             .STANDART = row.ToFieldValue(Of Boolean)("STANDART"),
                                             .TYP = row.ToFieldValue(Of String)("TYP"),
                                             .UNZULASSIG = row.ToFieldValue(Of Boolean)("UNZULASSIG"),
                                             .STEUERART = New ValueDataHelp(
                                             CType(row.ToFieldValue(Of Integer?)("ID_T_STEUERART"), Object),
                                             row.ToFieldValue(Of String)("STEUERARTKURZ"),
                                             row.ToFieldValue(Of String)("STEUERARTLONG")),
                                             .IST_AUSGANGSRECHNUNG = row.ToFieldValue(Of Boolean)("IST_AUSGANGSRECHNUNG"),
                                             .IST_BEARBEITBAR = row.ToFieldValue(Of Boolean)("IST_BEARBEITBAR"),
                                             .IST_RECHNUNG = row.ToFieldValue(Of Boolean)("IST_RECHNUNG"),
                                             .BEZEICHNUNG_RECH = row.ToFieldValue(Of String)("BEZEICHNUNG_RECH"),
                                             .BEZEICHNUNG_VERTRAG = row.ToFieldValue(Of String)("BEZEICHNUNG_VERTRAG"),
                                             .UPD_RECH_KUNDE = row.ToFieldValue(Of String)("UPD_RECH_KUNDE"),
                                             .UPD_RECH_PREIS = row.ToFieldValue(Of String)("UPD_RECH_PREIS"),
                                             .UPD_RECH_MWST = row.ToFieldValue(Of String)("UPD_RECH_MWST"),
                                             .IST_WALDBESITZER = row.ToFieldValue(Of Boolean)("IST_WALDBESITZER"),
                                             .ADR_NUMMER_VON = row.ToFieldValue(Of Integer?)("ADR_NUMMER_VON"),
                                             .ADR_NUMMER_BIS = row.ToFieldValue(Of Integer?)("ADR_NUMMER_BIS"),
                                             .BEZEICHNUNG_ANGEBOT = row.ToFieldValue(Of String)("BEZEICHNUNG_ANGEBOT"),
                                             .IST_LIEFERANT = row.ToFieldValue(Of Boolean)("IST_LIEFERANT"),
                                             .HABART = New ValueDataHelp(
                                             CType(row.ToFieldValue(Of Integer?)("ID_T_HABART"), Object),
                                             row.ToFieldValue(Of String)("T_HABART_KURZ"),
                                             row.ToFieldValue(Of String)("T_HABART_LANG")
                                             ),
                                             .TEMPLATE_PATH_STANDART = row.ToFieldValue(Of String)("TEMPLATE_PATH_STANDART"),
                                             .TEMPLATE_PATH_LIEFER_REP_STANDART = row.ToFieldValue(Of String)("TEMPLATE_PATH_LIEFER_REP_STANDART"),
                                             .IST_VERTRAG_PREIS_SONSTIGE = row.ToFieldValue(Of Boolean)("IST_VERTRAG_PREIS_SONSTIGE"),
                                             .TEMPLATE_PATH_VERTRAG_STANDART = row.ToFieldValue(Of String)("TEMPLATE_PATH_VERTRAG_STANDART"),
                                             .BAHN_KAT = New ValueDataHelp(
                                             CType(row.ToFieldValue(Of Integer?)("ID_T_BAHN_KAT"), Object),
                                             row.ToFieldValue(Of String)("T_BAHN_KAT_KURZ"),
                                             row.ToFieldValue(Of String)("T_BAHN_KAT_LANG")
                                             ),
                                             .IST_PREISKALK_NICHT_ANZEIGEN = row.ToFieldValue(Of Boolean)("IST_PREISKALK_NICHT_ANZEIGEN"),
                                             .IST_HDS_GRID_ANZEIGEN = row.ToFieldValue(Of Boolean)("IST_HDS_GRID_ANZEIGEN"),
                                             .IST_KALK_AUSSCHLIESSEN = row.ToFieldValue(Of Boolean)("IST_KALK_AUSSCHLIESSEN"),
                                             .IST_AUSFUHRENDE = row.ToFieldValue(Of Boolean)("IST_AUSFUHRENDE"),
                                             .IST_RECHNUNG2 = row.ToFieldValue(Of Boolean)("IST_RECHNUNG2"),
                                             .IST_GUTSCHRIFT2 = row.ToFieldValue(Of Boolean)("IST_GUTSCHRIFT2"),
                                             .IST_LEER_HABART = row.ToFieldValue(Of Boolean)("IST_LEER_HABART")
     })


        ' Maps a stored text to a ValueDataHelp without regard to case. For example, "polter"
        ' gives ID 3 with caption text 732, and an unknown text gives a default ValueDataHelp.
        ' AdrKatForm_Save maps IDs 1 to 4 back to the same four words, so both tables must stay in
        ' step.
        Dim GetUpdValueDataHelp =
            Function(typ As String) As ValueDataHelp
                Select Case typ.ToUpper
                    Case "Liste".ToUpper : Return New ValueDataHelp(1, CStr(colTexts("730")), "")
                    Case "Los".ToUpper : Return New ValueDataHelp(2, CStr(colTexts("731")), "")
                    Case "Polter".ToUpper : Return New ValueDataHelp(3, CStr(colTexts("732")), "")
                    Case "Einzel".ToUpper : Return New ValueDataHelp(4, CStr(colTexts("733")), "")
                    Case Else : Return New ValueDataHelp
                End Select
            End Function

        ' Returns a ValueDataHelp holding the full path as ID and the file name as text only when
        ' a path is given and the file exists. A moved or deleted template gives a default
        ' ValueDataHelp instead.
        Dim GetDataHelpFromIO = Function(pTemplatePath As String) As ValueDataHelp
                                    If pTemplatePath <> "" Then

                                        Dim fiTemplate As New FileInfo(pTemplatePath)
                                        '======================================
                                        If fiTemplate.Exists Then
                                            '======================================
                                            Return New ValueDataHelp(pTemplatePath, fiTemplate.Name, "")

                                        End If
                                    End If
                                    Return New ValueDataHelp
                                End Function

        ' Runs after the list is built, because it needs colTexts and file checks per item. Each
        ' item costs at most three file-system lookups.
        For Each item As T_KatAdrItem In lst
            item.RECH_KUNDE = GetUpdValueDataHelp(item.UPD_RECH_KUNDE.ToUpper)
            item.RECH_MWST = GetUpdValueDataHelp(item.UPD_RECH_MWST.ToUpper)
            item.RECH_PREIS = GetUpdValueDataHelp(item.UPD_RECH_PREIS.ToUpper)

            ' AdrKatForm_Save writes the template paths from these ValueID values, not from the
            ' raw TEMPLATE_PATH_* fields, so the stored path follows what the file check found.
            item.TEMPLATE_VERTRAG = GetDataHelpFromIO(item.TEMPLATE_PATH_VERTRAG_STANDART)
            item.TEMPLATE_RECHNUNG = GetDataHelpFromIO(item.TEMPLATE_PATH_STANDART)
            item.TEMPLATE_LIEFERSCHEIN = GetDataHelpFromIO(item.TEMPLATE_PATH_LIEFER_REP_STANDART)


        Next
        Return lst


    End Function

    ''' <summary>
    ''' Returns the T_BAHN_KAT rows with UNZULASSIG = 0 as id, short and long items in LDNR order,
    ''' or an empty list when there are none.
    ''' </summary>
    Public Function KatBahnHelp_Datasource() As IList(Of T_TableItemBase) Implements ICommDataRepository.KatBahnHelp_Datasource

        Dim pTable As DataTable = C_Data.Table("SELECT T_BAHN_KAT.ID, T_BAHN_KAT.KURZ, T_BAHN_KAT.LANG " &
                                 " FROM T_BAHN_KAT" &
                                 " WHERE T_BAHN_KAT.UNZULASSIG = 0" &
                                 " ORDER BY T_BAHN_KAT.LDNR")

        If (pTable.Rows.Count > 0) Then
            Return (From x In pTable.AsEnumerable()
                    Select New T_TableItemBase With {.ID = x.Field(Of Integer)("ID"),
                                                     .KURZ = x.Field(Of String)("KURZ"),
                                                     .LANG = x.Field(Of String)("LANG")}
                 ).ToList()
        End If


        Return New List(Of T_TableItemBase)


    End Function
    ''' <summary>
    ''' Saves an address category. A new item is created through wfp_T_KAT_ADRESS_INS with ID, KURZ,
    ''' TYP, current user and tax type, while an existing one first gets an ALTER_T_KAT_ADRESS
    ''' history entry through C_History. In both cases the full UPDATE by ID then writes every
    ''' column and stamps ID_User and GETDATE() as change data. A STANDART item clears the flag on
    ''' all other rows. Returns item.ID as given.
    ''' </summary>
    Public Function AdrKatForm_Save(item As T_KatAdrItem, IsNewItem As Boolean) As Integer Implements ICommDataRepository.AdrKatForm_Save

        ' Inverse of GetUpdValueDataHelp in AdrKatForm_Datasource. ValueID "3" is stored as
        ' "Polter", and any other ValueID is stored as an empty text.
        Dim GetValueDataHelp As Func(Of String, String) =
            Function(valueID As String) As String
                Select Case valueID
                    Case "1" : Return "Liste"
                    Case "2" : Return "Los"
                    Case "3" : Return "Polter"
                    Case "4" : Return "Einzel"
                    Case Else : Return ""
                End Select
            End Function

        With item
            If (.ID = 0 Or IsNewItem) Then
                'new item
                Dim query As String = "wfp_T_KAT_ADRESS_INS"
                ' Binds KURZ as NVARCHAR of 15 and TYP as NVARCHAR of 10. AdrKatForm_Validation
                ' checks uniqueness but not these lengths.
                Dim pParamArr As SqlParameter() = New SqlParameter() {C_Data.ParBindInt32("ID", .ID),
                                                                      C_Data.ParBindNVarCh("KURZ", 15, .KURZ),
                                                                      C_Data.ParBindNVarCh("TYP", 10, .TYP),
                                                                      C_Data.ParBindInt32("ID_USERS", ID_User),
                                                                      C_Data.ParBindInt32("ID_T_STEUERART", item.ID_T_STEUERART)}
                ' The insert only creates the row. The UPDATE that follows fills all remaining
                ' columns, so new and edited items end up written the same way.
                C_Data.Table(query, pParamArr)
            Else
                'ALTER insert
                C_History.CreateHistory("ALTER_T_KAT_ADRESS", "T_KAT_ADRESS", item.ID)
            End If

            'update item
            C_Data.ExecuteSQL($"UPDATE T_KAT_ADRESS SET
            [NUMMER] ={.NUMMER.ToSQL} 
            ,[KURZ] = {.KURZ.ToSQL}  
            ,[LANG]= {.LANG.ToSQL}
            ,[LDNR]= {.LDNR.ToSQL}
            ,[STANDART]= {.STANDART.ToSQL} 
            ,[UNZULASSIG]= {.UNZULASSIG.ToSQL}
            ,[ID_USERS_ANDERUNG]= {ID_User.ToSQL} 
            ,[DATUM_ANDERUNG]= GETDATE()
            ,[TYP]= {.TYP.ToSQL} 
            ,[ID_T_STEUERART]= {.ID_T_STEUERART.ToSQL_FK} 
            ,[ID_T_BAHN_KAT]= {.ID_T_BAHN_KAT.ToSQL_FK} 
            ,[ADR_NUMMER_VON]= {.ADR_NUMMER_VON.ToSQL} 
            ,[ADR_NUMMER_BIS]= {.ADR_NUMMER_BIS.ToSQL} 
            ,[IST_AUSGANGSRECHNUNG]= {.IST_AUSGANGSRECHNUNG.ToSQL} 
            ,[IST_RECHNUNG2]= {.IST_RECHNUNG2.ToSQL} 
            ,[IST_GUTSCHRIFT2]= {.IST_GUTSCHRIFT2.ToSQL} 
            ,[IST_LEER_HABART]={.IST_LEER_HABART.ToSQL} 
            ,[IST_RECHNUNG]= {.IST_RECHNUNG.ToSQL} 
            ,[IST_BEARBEITBAR]= {.IST_BEARBEITBAR.ToSQL} 
            ,[IST_WALDBESITZER]= {.IST_WALDBESITZER.ToSQL} 
            ,[IST_LIEFERANT]= {.IST_LIEFERANT.ToSQL} 
            ,[IST_AUSFUHRENDE]= {.IST_AUSFUHRENDE.ToSQL} 
            ,[BEZEICHNUNG_RECH]= {.BEZEICHNUNG_RECH.ToSQL} 
            ,[BEZEICHNUNG_ANGEBOT]= {.BEZEICHNUNG_ANGEBOT.ToSQL} 
            ,[ID_T_HABART]= {.ID_T_HABART.ToSQL_FK} 
            ,[IST_VERTRAG_PREIS_SONSTIGE]= {.IST_VERTRAG_PREIS_SONSTIGE.ToSQL} 
            ,[IST_PREISKALK_NICHT_ANZEIGEN]= {.IST_PREISKALK_NICHT_ANZEIGEN.ToSQL} 
            ,[IST_HDS_GRID_ANZEIGEN]= {.IST_HDS_GRID_ANZEIGEN.ToSQL} 
            ,[IST_KALK_AUSSCHLIESSEN]= {.IST_KALK_AUSSCHLIESSEN.ToSQL} 
            ,[BEZEICHNUNG_VERTRAG]= {.BEZEICHNUNG_VERTRAG.ToSQL} 
            ,[TEMPLATE_PATH_STANDART]= {.TEMPLATE_RECHNUNG.ValueID.ToSQL} 
            ,[TEMPLATE_PATH_LIEFER_REP_STANDART]= {.TEMPLATE_LIEFERSCHEIN.ValueID.ToSQL} 
            ,[TEMPLATE_PATH_VERTRAG_STANDART]= {.TEMPLATE_VERTRAG.ValueID.ToSQL} 
            ,[UPD_RECH_KUNDE]= {GetValueDataHelp(.RECH_KUNDE.ValueID).ToSQL} 
            ,[UPD_RECH_PREIS]= {GetValueDataHelp(.RECH_PREIS.ValueID).ToSQL} 
            ,[UPD_RECH_MWST]= {GetValueDataHelp(.RECH_MWST.ValueID).ToSQL} 
            WHERE ID= {item.ID}")

            ' Runs after the update so that this row's flag is already stored. It leaves exactly
            ' this row as STANDART among all categories.
            If (.STANDART) Then C_Data.ExecuteSQL("UPDATE T_KAT_ADRESS SET STANDART = 0 WHERE ID <> " & .ID)

        End With
        Return item.ID
    End Function

    ''' <summary>
    ''' Checks, in order, duplicate KURZ, duplicate TYP, duplicate ID, the ADR_NUMMER range, and
    ''' then duplicate ID_T_BAHN_KAT. Each duplicate check counts rows with the same value and the
    ''' same UNZULASSIG state, excluding the item's own ID when editing. The first failure is
    ''' returned as the only error.
    ''' </summary>
    Public Function AdrKatForm_Validation(item As T_KatAdrItem, IsNewItem As Boolean) As ValidItemInfo Implements ICommDataRepository.AdrKatForm_Validation
        Dim result As New ValidItemInfo()
        Dim pTableA As DataTable
        'Check1
        pTableA = C_Data.Table("SELECT COUNT(TBL.KURZ) AS CNT " &
                               " FROM T_KAT_ADRESS  TBL" &
                               " WHERE TBL.KURZ = " & item.KURZ.ToSQL() &
                               " AND TBL.UNZULASSIG = " & item.UNZULASSIG.ToSQL() &
                               If(IsNewItem, "", " AND TBL.ID <> " & item.ID))

        ' Because UNZULASSIG is part of the filter, the same KURZ may exist once among active rows
        ' and once among UNZULASSIG rows.
        If (pTableA.Rows.Count > 0 AndAlso pTableA.Rows(0)(0) > 0) Then
            result.SetError("KURZ", C_Loc.MeldungText("FE-GL-05"))
            Return result
        End If
        'Check2
        pTableA = Nothing
        pTableA = C_Data.Table("SELECT COUNT(TBL.TYP) AS CNT " &
                               " FROM T_KAT_ADRESS  TBL" &
                               " WHERE TBL.TYP = " & item.TYP.ToSQL() &
                               " AND TBL.UNZULASSIG = " & item.UNZULASSIG.ToSQL() &
                               If(IsNewItem, "", " AND TBL.ID <> " & item.ID))

        If (pTableA.Rows.Count > 0 AndAlso pTableA.Rows(0)(0) > 0) Then
            result.SetError("TYP", C_Loc.MeldungText("FE-SD-01{Typ}"))
            Return result
        End If
        'Check3
        pTableA = Nothing
        ' For a new item this counts rows already holding the chosen ID. When editing, the item's
        ' own row is excluded.
        pTableA = C_Data.Table("SELECT COUNT(TBL.ID) AS POCET " &
                               " FROM T_KAT_ADRESS TBL " &
                               " WHERE TBL.ID =" & item.ID &
                               If(IsNewItem, "", " AND TBL.ID <> " & item.ID))
        If (pTableA.Rows.Count > 0 AndAlso pTableA.Rows(0)(0) > 0) Then
            result.SetError("ID", C_Loc.MeldungText("FE-GL-03"))
            Return result
        End If

        pTableA = Nothing
        'Check Des Ums Fest
        If (item.ADR_NUMMER_VON IsNot Nothing AndAlso item.ADR_NUMMER_BIS IsNot Nothing AndAlso item.ADR_NUMMER_BIS <= item.ADR_NUMMER_VON) Then
            ' The range is checked only when both bounds are set, and BIS must be strictly greater
            ' than VON. VON 100 with BIS 100 fails, while BIS 101 passes.
            result.SetError("ADR_NUMMER_BIS", C_Loc.MeldungText("FE-GL-35{ADR_NUMMER_BIS}"))
            Return result
        End If

        pTableA = Nothing
        ' A category without ID_T_BAHN_KAT skips this check, so any number of categories may leave
        ' it empty. A set value may appear once per UNZULASSIG state.
        If (item.ID_T_BAHN_KAT IsNot Nothing) Then
            pTableA = C_Data.Table("SELECT COUNT(TBL.ID_T_BAHN_KAT) AS CNT " &
                              " FROM T_KAT_ADRESS  TBL" &
                              " WHERE TBL.ID_T_BAHN_KAT = " & item.ID_T_BAHN_KAT.ToSQL_FK() &
                              " AND TBL.UNZULASSIG = " & item.UNZULASSIG.ToSQL() &
                              If(IsNewItem, "", " AND TBL.ID <> " & item.ID))

            If (pTableA.Rows.Count > 0 AndAlso pTableA.Rows(0)(0) > 0) Then
                result.SetError("ID_T_BAHN_KAT", C_Loc.MeldungText("FE-SD-01{ID_T_BAHN_KAT}"))
                Return result
            End If
            pTableA = Nothing
        End If

        Return result

    End Function

    ''' <summary>
    ''' Returns users with UNZULASSIG = 0, ordered by KURZ, as id and short items, keeping only
    ''' those the optional filter accepts. Without a filter every such user is returned. Though
    ''' Private, the method is reachable through ICommDataRepository.Users_Datasource.
    ''' </summary>
    Private Function Users_Datasource(Optional filter As Func(Of T_TableItemBase, Boolean) = Nothing) As IList(Of T_TableItemBase) Implements ICommDataRepository.Users_Datasource


        Dim pTable As DataTable = C_Data.Table("SELECT USERS.ID, USERS.KURZ FROM USERS WHERE USERS.UNZULASSIG=0 ORDER BY USERS.KURZ")

        If (pTable.Rows.Count > 0) Then
            Dim pLstTi As List(Of T_TableItemBase) =
              (From x In pTable.AsEnumerable()
               Select New T_TableItemBase With {
                  .ID = x.Field(Of Integer)("ID"),
                  .KURZ = x.Field(Of String)("KURZ")
               }
             ).ToList()


            Dim pLst As New List(Of T_TableItemBase)
            For Each item As T_TableItemBase In pLstTi
                ' OrElse avoids invoking a Nothing filter. For example, Function(x) x.ID > 1 drops
                ' the user with ID 1 and keeps the order of the rest.
                If filter Is Nothing OrElse filter.Invoke(item) Then
                    pLst.Add(item)
                End If
            Next

            Return pLst
        End If

        ' No user rows give an empty list, and the filter is never called.
        Return New List(Of T_TableItemBase)

    End Function

End Class
