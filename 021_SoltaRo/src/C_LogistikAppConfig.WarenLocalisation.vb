' Builds XElement fragments for the logistics app configuration XML from database rows. Fill_Waren
' runs the article query stored on a configuration header and then loads those catalogue articles
' as DS elements under BILLING_INFORMATION. Fill_Localisation turns the header's text rows into
' STRING elements that carry only the requested language columns. Add_ElementAdr, Add_ElementEudr
' and Add_ElementCert filter a DataTable on its TYP_ENG column and pass each matching row to
' AddField, keeping only the fields it returns. Fill_Waren and the three Add_Element functions
' return Nothing when there is nothing to write, while Fill_Localisation returns an empty
' LOCALISATION element instead.
Imports SoltaRo.DALLogistik
Imports ObtaTro
Imports <xmlns:ns="http://SVCServices.OLS">
Imports System.Xml
Imports System.Xml.Linq
Imports DevExpress.XtraRichEdit.Model

Partial Public Class C_LogistikAppConfig


#Region "XML Import "


    ''' <summary>
    ''' Works in two queries: the SQL text stored on the header yields the article IDs, and a fixed
    ''' catalogue query then turns those IDs into one DS element per article.
    ''' </summary>
    Private Function Fill_Waren(KopfID As Integer) As XElement

        Dim OrderInfo As New XElement("BILLING_INFORMATION")

        Dim sqlCmd_Artikelliste As String = ""
        ' The header row holds an SQL statement, not the IDs themselves; KopfID is concatenated
        ' straight into this lookup.
        Dim tblArtikelid As DataTable = C_Data.Table(" SELECT SQL_COMMAND_ARTIKEL  FROM JALVEVIA_APP_KONFIG_KOPF  WHERE ID =" & KopfID)
        If tblArtikelid.rows.count > 0 Then

            sqlCmd_Artikelliste = tblArtikelid.rows(0)("SQL_COMMAND_ARTIKEL").ToString
        End If
        tblArtikelid = Nothing

        ' A missing header row and an empty command both end here with Nothing, and strError is
        ' left untouched.
        If sqlCmd_Artikelliste = "" Then

            Fill_Waren = Nothing
            Exit Function
        End If

        Dim ArtikelIDs As String = ""
        Try
            ' The stored statement goes through SpecialStrUpd before it runs, and its result must
            ' have a column named ID; a failed query or a missing ID column both land in the Catch
            ' below.
            Dim tblArtikelid2 As DataTable = C_Data.Table(SpecialStrUpd(sqlCmd_Artikelliste))
            For i As Integer = 0 To tblArtikelid2.rows.count - 1
                ' Ueber Komma getrennte IDs des SQL String als Query
                ArtikelIDs = ArtikelIDs & If(ArtikelIDs = "", "", ",") & tblArtikelid2.rows(i)("ID").ToString

            Next

            tblArtikelid2 = Nothing
        Catch ex As Exception
            ' The message goes to strError while the function returns Nothing, so Nothing alone
            ' does not tell a failed statement from one that found no articles.
            strError = "Logistik App Config XML -Fehler in [Artikelkatalog aus DB laden] " & vbCrLf & " Invalid SQL:" & vbCrLf & ex.Message

            Fill_Waren = Nothing
            Exit Function
        End Try
        ' A statement that ran but returned no rows leaves the list empty, and no catalogue query
        ' is sent.
        If ArtikelIDs = "" Then
            Fill_Waren = Nothing
            Exit Function
        End If


        ' The 0 is written directly in front of the first ID, so the list "12,15" gives "IN
        ' (012,15)", which SQL Server reads as 12 and 15. ORDER BY 2 sorts on LDNR, which falls
        ' back to the article ID when it is NULL. DEF_KAT is a one-row subquery joined ON 1=1 that
        ' supplies the billing category for articles without their own ID_T_KAT_ADRESS. Because it
        ' is a LEFT JOIN, articles are still returned when no such category exists. MENGE, PREIS
        ' and ADR_KURZBEZEICHNUNG are selected as NULL.
        Const SQLSelectGut = "SELECT WARENKATALOG.ID 
            ,ISNULL(WARENKATALOG.LDNR,WARENKATALOG.ID ) LDNR
            ,WARENKATALOG.LANG 
            ,NULL MENGE
            ,T_ME.KURZ T_ME_KURZ
            ,NULL PREIS
            ,WARENKATALOG.FAKTURA
            ,WARENKATALOG.FREITEXT1,WARENKATALOG.FREITEXT2,WARENKATALOG.FREITEXT3,WARENKATALOG.FREITEXT4,WARENKATALOG.FREITEXT5
            ,WARENKATALOG.FREIBIT1,WARENKATALOG.FREIBIT2,WARENKATALOG.FREIBIT3,WARENKATALOG.FREIBIT4
            ,WARENKATALOG.FREIDATUM1,WARENKATALOG.FREIDATUM2
            ,WARENKATALOG.FREINUM1,WARENKATALOG.FREINUM2
            ,NULL ADR_KURZBEZEICHNUNG
            ,T_KAT_ADRESS.KURZ T_KAT_ADRESS_KURZ
            from WARENKATALOG
            LEFT JOIN T_ME ON T_ME.ID = WARENKATALOG.ID_T_ME
            LEFT JOIN ( SELECT TOP 1 ID FROM T_KAT_ADRESS WHERE IST_RECHNUNG =1 ) DEF_KAT ON 1=1
            LEFT JOIN T_KAT_ADRESS ON T_KAT_ADRESS.ID = ISNULL(WARENKATALOG.ID_T_KAT_ADRESS,DEF_KAT.ID)
            WHERE WARENKATALOG.ID IN (0{0})
            ORDER BY 2 "

        ' Trim removes only the outer whitespace; the IDs reach the statement exactly as the
        ' stored query returned them.
        Dim tblArtikel_Mengeneinheiten As DataTable = DALLogistik.C_Data.Table(String.Format(SQLSelectGut, Trim(ArtikelIDs)))

        ' Articles keep the order of the query. Quantity, Preis and Adresse are built from the
        ' NULL columns, so those elements come out with no value in every DS element.
        For i As Integer = 0 To tblArtikel_Mengeneinheiten.Rows.Count - 1
            OrderInfo.Add(<DS>
                              <PositionNumber><%= tblArtikel_Mengeneinheiten.Rows(i)("LDNR").ToString %></PositionNumber>
                              <ArticleDescription><%= tblArtikel_Mengeneinheiten.Rows(i)("LANG").ToString %></ArticleDescription>
                              <Quantity><%= tblArtikel_Mengeneinheiten.Rows(i)("MENGE") %></Quantity>
                              <QuantityUnit><%= tblArtikel_Mengeneinheiten.Rows(i)("T_ME_KURZ").ToString %></QuantityUnit>
                              <Preis><%= tblArtikel_Mengeneinheiten.Rows(i)("PREIS") %></Preis>
                              <Verrechenbar><%= FormatToInt(tblArtikel_Mengeneinheiten.Rows(i)("FAKTURA")) %></Verrechenbar>
                              <Adresse><%= tblArtikel_Mengeneinheiten.Rows(i)("ADR_KURZBEZEICHNUNG").ToString %></Adresse>
                              <Abrechnungskreis><%= tblArtikel_Mengeneinheiten.Rows(i)("T_KAT_ADRESS_KURZ").ToString %></Abrechnungskreis>
                              <ArtikelID><%= tblArtikel_Mengeneinheiten.Rows(i)("ID").ToString %></ArtikelID>
                              <Freitext1><%= tblArtikel_Mengeneinheiten.Rows(i)("FREITEXT1").ToString %></Freitext1>
                              <Freitext2><%= tblArtikel_Mengeneinheiten.Rows(i)("FREITEXT2").ToString %></Freitext2>
                              <Freitext3><%= tblArtikel_Mengeneinheiten.Rows(i)("FREITEXT3").ToString %></Freitext3>
                              <Freitext4><%= tblArtikel_Mengeneinheiten.Rows(i)("FREITEXT4").ToString %></Freitext4>
                              <Freitext5><%= tblArtikel_Mengeneinheiten.Rows(i)("FREITEXT5").ToString %></Freitext5>
                              <Freidatum1><%= FormatToDate(tblArtikel_Mengeneinheiten.Rows(i)("FREIDATUM1")) %></Freidatum1>
                              <Freidatum2><%= FormatToDate(tblArtikel_Mengeneinheiten.Rows(i)("FREIDATUM2")) %></Freidatum2>
                              <Freinum1><%= tblArtikel_Mengeneinheiten.Rows(i)("FREINUM1") %></Freinum1>
                              <Freinum2><%= tblArtikel_Mengeneinheiten.Rows(i)("FREINUM2") %></Freinum2>
                              <Freibit1><%= FormatToInt(tblArtikel_Mengeneinheiten.Rows(i)("FREIBIT1")) %></Freibit1>
                              <Freibit2><%= FormatToInt(tblArtikel_Mengeneinheiten.Rows(i)("FREIBIT2")) %></Freibit2>
                              <Freibit3><%= FormatToInt(tblArtikel_Mengeneinheiten.Rows(i)("FREIBIT3")) %></Freibit3>
                              <Freibit4><%= FormatToInt(tblArtikel_Mengeneinheiten.Rows(i)("FREIBIT4")) %></Freibit4>
                          </DS>)
        Next


        ' Reached only when the ID list was non-empty. If the catalogue matched none of the IDs,
        ' the returned BILLING_INFORMATION element has no children.
        Fill_Waren = OrderInfo


    End Function

    ''' <summary>
    ''' Reads the header's text rows sorted by NAME and emits one STRING element per row with NAME,
    ''' QUELLE and TEXT, plus only the language columns chosen by LanguageCode.
    ''' </summary>
    Private Function Fill_Localisation(KopfID As Integer, LanguageCode As String) As XElement

        Dim LocalisationInfo As New XElement("LOCALISATION")

        Dim dtbLoc As DataTable = DALLogistik.C_Data.Table(" SELECT T.ID " &
     " , T.NAME , T.QUELLE , T.TEXT" &
      " , T.TEXT_EN , T.TEXT_CS , T.TEXT_SK , T.TEXT_HR , T.TEXT_SL , T.TEXT_HU , T.TEXT_RU , T.TEXT_PL , T.TEXT_IT , T.TEXT_NL , T.TEXT_BG , T.TEXT_RS , T.TEXT_MK , T.TEXT_BA , T.TEXT_RO " &
     " FROM JALVEVIA_APP_KONFIG_TEXT T " &
     " WHERE T.ID_JALVEVIA_APP_KONFIG_KOPF =" & KopfID &
     " ORDER BY T.NAME ")

        ' Unlike Fill_Waren, no rows gives an empty LOCALISATION element rather than Nothing.
        If dtbLoc.Rows.Count = 0 Then

            Return LocalisationInfo
        End If

        For i As Integer = 0 To dtbLoc.Rows.Count - 1

            ' Each language is a substring test, so LanguageCode "EN,IT" adds TEXT_EN and TEXT_IT,
            ' whatever separator is used. An embedded Nothing adds no node, so languages that were
            ' not asked for are left out entirely rather than written empty. LanguageCode must not
            ' be Nothing here, because Contains on Nothing throws.
            LocalisationInfo.Add(<STRING>
                                     <NAME><%= dtbLoc.Rows(i)("NAME").ToString %></NAME>
                                     <QUELLE><%= dtbLoc.Rows(i)("QUELLE").ToString %></QUELLE>
                                     <TEXT><%= dtbLoc.Rows(i)("TEXT").ToString %></TEXT>
                                     <%= If(LanguageCode.Contains("EN"), <TEXT_EN><%= dtbLoc.Rows(i)("TEXT_EN").ToString %></TEXT_EN>, Nothing) %>
                                     <%= If(LanguageCode.Contains("CS"), <TEXT_CS><%= dtbLoc.Rows(i)("TEXT_CS").ToString %></TEXT_CS>, Nothing) %>
                                     <%= If(LanguageCode.Contains("SK"), <TEXT_SK><%= dtbLoc.Rows(i)("TEXT_SK").ToString %></TEXT_SK>, Nothing) %>
                                     <%= If(LanguageCode.Contains("HR"), <TEXT_HR><%= dtbLoc.Rows(i)("TEXT_HR").ToString %></TEXT_HR>, Nothing) %>
                                     <%= If(LanguageCode.Contains("SL"), <TEXT_SL><%= dtbLoc.Rows(i)("TEXT_SL").ToString %></TEXT_SL>, Nothing) %>
                                     <%= If(LanguageCode.Contains("HU"), <TEXT_HU><%= dtbLoc.Rows(i)("TEXT_HU").ToString %></TEXT_HU>, Nothing) %>
                                     <%= If(LanguageCode.Contains("RU"), <TEXT_RU><%= dtbLoc.Rows(i)("TEXT_RU").ToString %></TEXT_RU>, Nothing) %>
                                     <%= If(LanguageCode.Contains("PL"), <TEXT_PL><%= dtbLoc.Rows(i)("TEXT_PL").ToString %></TEXT_PL>, Nothing) %>
                                     <%= If(LanguageCode.Contains("IT"), <TEXT_IT><%= dtbLoc.Rows(i)("TEXT_IT").ToString %></TEXT_IT>, Nothing) %>
                                     <%= If(LanguageCode.Contains("NL"), <TEXT_NL><%= dtbLoc.Rows(i)("TEXT_NL").ToString %></TEXT_NL>, Nothing) %>
                                     <%= If(LanguageCode.Contains("BG"), <TEXT_BG><%= dtbLoc.Rows(i)("TEXT_BG").ToString %></TEXT_BG>, Nothing) %>
                                     <%= If(LanguageCode.Contains("RS"), <TEXT_RS><%= dtbLoc.Rows(i)("TEXT_RS").ToString %></TEXT_RS>, Nothing) %>
                                     <%= If(LanguageCode.Contains("MK"), <TEXT_MK><%= dtbLoc.Rows(i)("TEXT_MK").ToString %></TEXT_MK>, Nothing) %>
                                     <%= If(LanguageCode.Contains("BA"), <TEXT_BA><%= dtbLoc.Rows(i)("TEXT_BA").ToString %></TEXT_BA>, Nothing) %>
                                     <%= If(LanguageCode.Contains("RO"), <TEXT_RO><%= dtbLoc.Rows(i)("TEXT_RO").ToString %></TEXT_RO>, Nothing) %>
                                 </STRING>)
        Next


        Return LocalisationInfo
    End Function

    ''' <summary>
    ''' Returns an Address element holding one child per address type, containing the fields that
    ''' AddField built, or Nothing when no field was produced.
    ''' </summary>
    Private Function Add_ElementAdr(dt As DataTable, typ As String) As XElement


        Dim adrFound As Boolean = False
        Dim Addrs As XElement = <Address></Address>

        ' The Where keeps only rows whose TYP_ENG equals typ, so grouping on that same column
        ' yields at most one group, carrying that TYP_ENG value.
        Dim grpbyAdr = dt.AsEnumerable.Where(Function(f) f.Field(Of String)("TYP_ENG") = typ).
                    GroupBy(Function(g) g.Field(Of String)("TYP_ENG"), Function(vAdrName, dataList) New With {vAdrName, dataList, .Count = dataList.Count}).
                    Select(Function(iAdrName) New With {.AdrJALVEVIA = iAdrName.vAdrName, .DataRows = iAdrName.dataList.ToList()}).ToList
        For iii As Integer = 0 To grpbyAdr.Count - 1
            Dim adrfoundPerAdrId As Boolean = False
            ' The TYP_ENG text becomes an element name, so it must be a valid XML name or the
            ' XElement constructor throws.
            Dim oneAddr As New XElement(grpbyAdr(iii).AdrJALVEVIA)
            ' Adresstyp
            For i As Integer = 0 To grpbyAdr(iii).DataRows.Count - 1
                ' AddField can return Nothing for a row; such rows add nothing and do not count as
                ' found.
                Dim oneAddrField As XElement = Me.AddField(grpbyAdr(iii).DataRows(i), typ)
                ' adressfelder
                If Not oneAddrField Is Nothing Then
                    oneAddr.Add(oneAddrField)
                    adrFound = True
                    adrfoundPerAdrId = True
                End If
            Next
            ' A type element that received no fields is not appended, so Address never holds an
            ' empty type element.
            If adrfoundPerAdrId = True Then
                Addrs.Add(oneAddr)
            End If
        Next

        ' adrFound covers every group, so an Address element without children is never returned.
        If adrFound = False Then
            Add_ElementAdr = Nothing
        Else

            Add_ElementAdr = Addrs
        End If

    End Function
    ''' <summary>
    ''' Same filtering as Add_ElementAdr, but each field from AddField goes directly under EUDR
    ''' without a wrapper element per type.
    ''' </summary>
    Private Function Add_ElementEudr(dt As DataTable, typ As String) As XElement

        ' 1. Waehhle die Adresstypen
        Dim grpbyAddressTyp As List(Of DataRow) = dt.AsEnumerable.Select(Function(r) r).
                                                        Where(Function(f) f.Field(Of String)("TYP_ENG") = typ).ToList

        ' 2. schreibe alle Infos in das XML
        Dim Eudr As XElement = <EUDR></EUDR>
        ' No row with this TYP_ENG means no EUDR section at all.
        If grpbyAddressTyp.Count = 0 Then
            Return Nothing
        End If
        Dim eudr_Found As Boolean = False
        For i As Integer = 0 To grpbyAddressTyp.Count - 1
            Dim adrfield As XElement = Me.AddField(grpbyAddressTyp(i), typ)
            ' adressfelder
            If Not adrfield Is Nothing Then
                eudr_Found = True
                Eudr.Add(adrfield)
            End If
        Next
        ' Rows matched but AddField built nothing for any of them, so Nothing is returned instead
        ' of an empty EUDR.
        If eudr_Found = False Then
            Return Nothing
        Else
            Return Eudr
        End If

    End Function
    ''' <summary>
    ''' Same pattern as Add_ElementEudr, collecting the AddField results for the matching rows under
    ''' Zertifikate.
    ''' </summary>
    Private Function Add_ElementCert(dt As DataTable, typ As String) As XElement

        ' 1. Waehhle die Adresstypen
        Dim grpbyAddressTyp As List(Of DataRow) = dt.AsEnumerable.Select(Function(r) r).
                                                        Where(Function(f) f.Field(Of String)("TYP_ENG") = typ).ToList

        ' 2. schreibe alle Infos in das XML
        Dim certificat As XElement = <Zertifikate></Zertifikate>
        ' No row with this TYP_ENG means no Zertifikate section at all.
        If grpbyAddressTyp.Count = 0 Then
            Return Nothing
        End If
        Dim cert_found As Boolean = False
        For i As Integer = 0 To grpbyAddressTyp.Count - 1
            Dim adrfield As XElement = Me.AddField(grpbyAddressTyp(i), typ)
            ' adressfelder
            If Not adrfield Is Nothing Then
                cert_found = True
                certificat.Add(adrfield)
            End If
        Next
        ' Rows matched but AddField built nothing for any of them, so Nothing is returned instead
        ' of an empty Zertifikate.
        If cert_found = False Then
            Return Nothing
        Else
            Return certificat
        End If

    End Function


#End Region

End Class
