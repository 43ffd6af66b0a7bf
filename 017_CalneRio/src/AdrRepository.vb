' Supplies address data and actions for the address search screen through IAdrRepository.
' AdrSuchen_Datasource turns the category filters and form parameters into a search SQL statement.
' It runs that statement through C_Data.Table and maps each row to an AddressItemSuchen by reading
' the generated COL_n columns that getColName names. AdrFullTextSearch_Datasource asks the user
' for a term and returns only the matching IDs, while OpenAdrFrom checks read-only rights before
' it shows the address form modally. The class keeps no state of its own: every call goes straight
' to the shared helpers C_Data, C_Loc, C_Rights and C_MssgBox.
Imports System.Linq
Imports DevExpress.XtraGrid.Members
Imports LanviVo
Imports CalbeTra
Imports CalbeTra.CommExtensions
Imports DorlaVex
Imports WfpLocCore
Imports WfpNGgen
Imports JaldeRio


Public Class AdrRepository
    Implements IAdrRepository

    ''' <summary>
    ''' Columns in the generated search SQL are named COL_ plus a numeric column id, so
    ''' getColName(2) gives "COL_2"; the mapping in AdrSuchen_Datasource depends on this exact
    ''' format.
    ''' </summary>
    Public Function getColName(genColId As Integer) As String
        Return $"COL_{genColId}"
    End Function
  ''' <summary>
  ''' Turns a raw cell into a Guid without throwing. Nothing or DBNull gives Guid.Empty, and a boxed
  ''' Guid is returned as it is. Any other value is parsed from its text, with Guid.Empty when
  ''' parsing fails.
  ''' </summary>
  Private Shared Function SafeGuid(value As Object) As Guid
        If value Is Nothing OrElse Convert.IsDBNull(value) Then Return Guid.Empty
        If TypeOf value Is Guid Then Return DirectCast(value, Guid)
        Dim g As Guid
        Return If(Guid.TryParse(value.ToString, g), g, Guid.Empty)
    End Function

    ''' <summary>
    ''' Builds and runs the address search and returns one AddressItemSuchen per result row, or an
    ''' empty list when the query finds nothing.
    ''' </summary>
    Public Function AdrSuchen_Datasource(param As FormParameterAdresseSuchen, adrKatFilter As List(Of T_KatAdrItemFilter)) As IList(Of AddressItemSuchen) Implements IAdrRepository.AdrSuchen_Datasource
        Dim searchFilteKat As New List(Of ModelsUni.SearchFilterKat)


        ' Every category filter is copied into the search model, checked or not, so
        ' GetAdrSearchSQL receives the checked state along with ID, text and type.
        For i As Integer = 0 To adrKatFilter.Count - 1
            searchFilteKat.Add(New ModelsUni.SearchFilterKat() With {
                               .Id = adrKatFilter(i).ID,
                               .Name = adrKatFilter(i).LANG,
                               .Type = adrKatFilter(i).TYP,
                               .IsChecked = adrKatFilter(i).IsChecked})
        Next

        ' The full-text term is always empty here, so only the type, ACL and highlight settings
        ' and the category filters shape this query.
        Dim sql = C_SqlDataSource.GetAdrSearchSQL(New ModelsUni.SearchParam() With {
                                                  .TypSQL = param.TypSQL,
                                                  .IdAcl = param.AclID,
                                                  .HighlightSQLIds = param.ColorSQL,
                                                   .FulltextTerm = ""}, searchFilteKat)

        Dim dataTable As DataTable = C_Data.Table(sql)
        If dataTable.Rows.Count > 0 Then
            ' Each field is read by its generated column id. Lookup values such as NATIONEN,
            ' BUNDESLAND, LANDKREIS, ACL and the KONTO_ fields are wrapped in a TableItemBase with
            ' ID 0, and both of its text properties get the same column text. GUID goes through
            ' SafeGuid, so an empty or malformed value becomes Guid.Empty.
            Return dataTable.AsEnumerable().Select(Function(x) New AddressItemSuchen() With {
                             .ID = x.Field(Of Integer)("ID"),
                             .COLOR = CommExtensions.ToFieldValue(Of Boolean)(x, "COLOR", True),
                             .NUMMER = CommExtensions.ToFieldValue(Of String)(x, getColName(2), False),
                             .KURZBEZEICHNUNG = CommExtensions.ToFieldValue(Of String)(x, getColName(5), False),
                             .MATCHCODE = CommExtensions.ToFieldValue(Of String)(x, getColName(4), False),
                             .FIRMA = CommExtensions.ToFieldValue(Of String)(x, getColName(6), False),
                             .ANREDE = CommExtensions.ToFieldValue(Of String)(x, getColName(7), False),
                             .NAME = CommExtensions.ToFieldValue(Of String)(x, getColName(9), False),
                             .VORNAME = CommExtensions.ToFieldValue(Of String)(x, getColName(8), False),
                             .ORTTEIL = CommExtensions.ToFieldValue(Of String)(x, getColName(33), False),
                             .STRASSE = CommExtensions.ToFieldValue(Of String)(x, getColName(10), False),
                             .PLZ = CommExtensions.ToFieldValue(Of String)(x, getColName(11), False),
                             .ORT = CommExtensions.ToFieldValue(Of String)(x, getColName(12), False),
                             .ADR_WBFBG_KURZBEZEICHNUNG = CommExtensions.ToFieldValue(Of String)(x, getColName(435), False),
                             .NATIONEN = New TableItemBase With {.ID = 0, .KURZ = CommExtensions.ToFieldValue(Of String)(x, getColName(13), False), .LANG = CommExtensions.ToFieldValue(Of String)(x, getColName(13), False)},
                             .BUNDESLAND = New TableItemBase With {.ID = 0, .KURZ = CommExtensions.ToFieldValue(Of String)(x, getColName(14), False), .LANG = CommExtensions.ToFieldValue(Of String)(x, getColName(14), False)},
                             .LANDKREIS = New TableItemBase With {.ID = 0, .NUMMER = CommExtensions.ToFieldValue(Of String)(x, getColName(15), False), .LANG = CommExtensions.ToFieldValue(Of String)(x, getColName(15), False)},
                             .BEMERKUNG = CommExtensions.ToFieldValue(Of String)(x, getColName(31), False),
                             .TELEFON = CommExtensions.ToFieldValue(Of String)(x, getColName(18), False),
                             .TELEFAX = CommExtensions.ToFieldValue(Of String)(x, getColName(19), False),
                             .MOBIL = CommExtensions.ToFieldValue(Of String)(x, getColName(20), False),
                             .EMAIL = CommExtensions.ToFieldValue(Of String)(x, getColName(21), False),
                             .ACL = New TableItemBase With {.ID = 0, .KURZ = CommExtensions.ToFieldValue(Of String)(x, getColName(25), False), .LANG = CommExtensions.ToFieldValue(Of String)(x, getColName(25), False)},
                             .ACL_ORG = New TableItemBase With {.ID = 0, .KURZ = CommExtensions.ToFieldValue(Of String)(x, getColName(22), False), .LANG = CommExtensions.ToFieldValue(Of String)(x, getColName(22), False)},
                             .DATUM = CommExtensions.ToFieldValue(Of Date)(x, getColName(28), False),
                             .DATUM_ANDERUNG = CommExtensions.ToFieldValue(Of Date)(x, getColName(30), False),
                             .GUID = SafeGuid(x(getColName(3))),
                             .STRASSE_LI = CommExtensions.ToFieldValue(Of String)(x, getColName(50), False),
                             .PLZ_LI = CommExtensions.ToFieldValue(Of String)(x, getColName(51), False),
                             .ORT_LI = CommExtensions.ToFieldValue(Of String)(x, getColName(52), False),
                             .NATIONEN_LI = New TableItemBase With {.ID = 0, .KURZ = CommExtensions.ToFieldValue(Of String)(x, getColName(53), False), .LANG = CommExtensions.ToFieldValue(Of String)(x, getColName(53), False)},
                             .INTERNET = CommExtensions.ToFieldValue(Of String)(x, getColName(55), False),
                             .SOCIALMEDIA = CommExtensions.ToFieldValue(Of String)(x, getColName(56), False),
                             .VOIP = CommExtensions.ToFieldValue(Of String)(x, getColName(57), False),
                             .GEBURTSDATUM = CommExtensions.ToFieldValue(Of Date?)(x, getColName(58), False),
                             .KONTO_DEBITOR = New TableItemBase With {.ID = 0, .NUMMER = CommExtensions.ToFieldValue(Of String)(x, getColName(66), False), .LANG = CommExtensions.ToFieldValue(Of String)(x, getColName(66), False)},
                             .KONTO_KREDITOR = New TableItemBase With {.ID = 0, .NUMMER = CommExtensions.ToFieldValue(Of String)(x, getColName(68), False), .LANG = CommExtensions.ToFieldValue(Of String)(x, getColName(68), False)},
                             .FIBU_DEBITORKONTO = CommExtensions.ToFieldValue(Of String)(x, getColName(70), False),
                             .FIBU_KREDITORKONTO = CommExtensions.ToFieldValue(Of String)(x, getColName(71), False),
                             .SKONTOTAGE1 = CommExtensions.ToFieldValue(Of Decimal?)(x, getColName(72), False),
                             .SKONTO1 = CommExtensions.ToFieldValue(Of Decimal?)(x, getColName(73), False),
                             .SKONTOTAGE2 = CommExtensions.ToFieldValue(Of Decimal?)(x, getColName(74), False),
                             .SKONTO2 = CommExtensions.ToFieldValue(Of Decimal?)(x, getColName(75), False),
                             .NETTOTAGE = CommExtensions.ToFieldValue(Of Decimal?)(x, getColName(76), False),
                             .NAMENSZUSATZ = CommExtensions.ToFieldValue(Of String)(x, getColName(35), False)
        }).ToList


        End If

        ' Reached only when the query returned no rows, so callers always get a list, never
        ' Nothing.
        Return New List(Of AddressItemSuchen)
    End Function

    ''' <summary>
    ''' Returns the IDs of addresses matching a full-text term typed by the user; every early exit
    ''' returns the same empty list.
    ''' </summary>
    Public Function AdrFullTextSearch_Datasource(param As FormParameterAdresseSuchen) As IList(Of Integer) Implements IAdrRepository.AdrFullTextSearch_Datasource

        Dim idList As New List(Of Integer)

        ' Without full-text support the search cannot run, so the user sees message FE-GL-19 and
        ' gets no IDs.
        If C_SharedData.isFullTextInstalled = False Then
            'hier nicht abfrage auf Rolle nötig, weil hier im menü aktive Knoten nicht sichbar sind , wenn keine Rechte, aber vorsicht
            C_MssgBox.Meldung("FE-GL-19", ucMssgBoxTyp.Critical, "", "")
            Return idList
        End If

        ' Loads localized string 338; the collection is indexed by the same key to get the input
        ' box title.
        Dim titleLoc As Collection = C_Loc.LoadColString(0, "338", "")

        Dim searchString As String = "" ' Return Parameter
        ' The input box writes the typed term into searchString, and a False result means the
        ' dialog was cancelled. The Using block disposes the dialog on every path, including the
        ' early return.
        Using dia As New F_InputBox()
            If dia.Run("", titleLoc("338"), searchString, "") = False Then
                Return idList
            End If
        End Using

        ' An empty term yields no IDs and no query is run.
        If searchString = "" Then
            Return idList
        End If

        Dim where As String = ""
        Dim from As String = ""
        ' The FROM and WHERE parts are built from the form's type and ACL and then passed,
        ' together with the term, to C_Gen.SQLAdr.
        C_Selection.MainFromWhere(param.TypSQL, from, where, param.AclID)

        Dim sql = C_Gen.SQLAdr("", from, where, searchString)
        Dim dataTable As DataTable = C_Data.Table(sql)

        For i As Integer = 0 To dataTable.Rows.Count - 1

            ' Prefixing "0" keeps CInt from failing on an empty value. A DBNull ID gives "", so
            ' "0" becomes 0, while "42" becomes "042", which is 42.
            idList.Add(CInt("0" & dataTable.Rows(i)("ID").ToString))
        Next
        Return idList

    End Function

    ''' <summary>
    ''' Opens the address form modally and returns its result; a non-modal call does nothing and
    ''' returns False.
    ''' </summary>
    Public Function OpenAdrFrom(IdItem As Integer, Typ As String, Modal As Boolean) As Boolean Implements IAdrRepository.OpenAdrFrom
        If Modal Then
            If IdItem > 0 Then
                ' Rights are checked on node "ADR_" plus the type, for example Typ "K" checks
                ' "ADR_K"; an empty type checks the empty node name.
                Dim isRORight As Boolean = C_Rights.IsNodeReadOnly(IIf(Typ = "", "", "ADR_" & Typ))
                ' A read-only user is stopped here with FE-G1-25, so the form is reached only with
                ' isRORight False.
                If isRORight Then
                    C_MssgBox.Meldung("FE-G1-25", ucMssgBoxTyp.Critical, "", "")
                    Return False
                End If


                Using dia As New F_Adresse()
                    Return dia.RunModal(IdItem, isRORight, Typ)
                End Using
            Else
                ' The same rights check runs for an IdItem of zero or less.
                Dim isRORight As Boolean = C_Rights.IsNodeReadOnly(IIf(Typ = "", "", "ADR_" & Typ))
                If isRORight Then
                    C_MssgBox.Meldung("FE-G1-25", ucMssgBoxTyp.Critical, "", "")
                    Return False
                End If
                Using dia As New F_Adresse()
                    Return dia.RunModal(IdItem, isRORight, Typ)
                End Using
            End If
        End If
        Return False

    End Function

End Class
