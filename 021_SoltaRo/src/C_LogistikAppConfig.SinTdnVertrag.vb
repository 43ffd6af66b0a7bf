' Builds XML sections for a supply information note, a transport delivery note and a contract from
' one DataTable whose rows are tagged by a TYP column. Each Fill_ method filters rows by TYP value
' and turns each row into a child element through AddField, passing a section key. A row is
' skipped whenever AddField returns Nothing. Add_ElementAdr, Add_ElementCert and Add_ElementEudr
' supply optional blocks that are appended only when they return an element. The order of the
' steps in each method fixes the order of the children in the result.
Imports System.Text.RegularExpressions
Imports System.Xml.XPath
Imports SoltaRo.C_WorkHistory.C_WorkItem
Imports Microsoft.Data.SqlClient
Imports MimeKit
Imports Google.Api.Gax
Imports GalleZa
Imports GalleZa.SqlHelper

Partial Public Class C_LogistikAppConfig

   ''' <summary>
   ''' Uses the key "SIN_FILTER" for every row, including address rows, and builds the Address block
   ''' itself from SIN_ADR rows. Unlike Fill_SIN it adds no certificate or EUDR blocks.
   ''' </summary>
   Private Function Fill_SIN_Filter(ByVal dt As DataTable) As XElement
      Dim xMain As New XElement("SupplyInformationNote")

      ' The query is deferred until ToList, which takes the matches in table order. A row with a
      ' null TYP matches no literal, so it is ignored.
      Dim rows = From row In dt
                 Let r = row
                 Where r.Field(Of String)("TYP") = "SIN"
                 Select r

      Dim result = rows.ToList()

      '##########################################################
      For i = 0 To result.Count - 1
         Dim xTmp = AddField(result(i), "SIN_FILTER")
         If Not xTmp Is Nothing Then xMain.Add(xTmp)
      Next
      '##########################################################

      Dim rowsSinFree = From rowSinFree In dt
                        Let r = rowSinFree
                        Where r.Field(Of String)("TYP") = "SIN_FREE"
                        Select r

      '##########################################################
      Dim resultSinFree = rowsSinFree.ToList()

      ' SIN_FREE rows are handled after all SIN rows, so their elements follow the SIN fields.
      For i = 0 To resultSinFree.Count - 1
         Dim xTmp = AddField(resultSinFree(i), "SIN_FILTER")
         If Not xTmp Is Nothing Then xMain.Add(xTmp)
      Next
      '##########################################################

      Dim bHasAddresses As Boolean = False
      Dim xAdr As New XElement("Address")

      ' Groups SIN_ADR rows by TYP_ENG, and each distinct value becomes an element name, so
      ' TYP_ENG must be a valid XML name or the XElement constructor throws. For example, TYP_ENG
      ' values "Sender", "Sender", "Receiver" give two groups: Sender with two rows and Receiver
      ' with one, in order of first appearance.
      Dim Address = (From Adress In dt
                     Where Adress.Field(Of String)("TYP") = "SIN_ADR"
                     Group By vAdrName = Adress.Field(Of String)("TYP_ENG") Into dataList = Group, Count()
                     Select AdrJALVEVIA = vAdrName, DataRows = dataList.ToList()).ToList()

      For i = 0 To Address.Count - 1
         ' bHasAddress is reset for each group, while bHasAddresses collects the result across all
         ' groups.
         Dim bHasAddress As Boolean = False
         Dim xTmp As New XElement(Address(i).AdrJALVEVIA)
         For j = 0 To Address(i).DataRows.Count - 1
            Dim xitmp = AddField(Address(i).DataRows(j), "SIN_FILTER")


            If Not xitmp Is Nothing Then
               xTmp.Add(xitmp)
               bHasAddresses = True
               bHasAddress = True
            End If
         Next
         ' A group whose rows all yield Nothing is dropped, so no empty address element is
         ' written.
         If bHasAddress Then xAdr.Add(xTmp)
      Next

      ' Address is omitted entirely when no group produced a field.
      If bHasAddresses Then xMain.Add(xAdr)

      Return xMain
   End Function

   ''' <summary>
   ''' Children appear in this order: TDN and TDN_FREE fields, the contact block, Project,
   ''' BillingInformation, certificate, EUDR and Picture.
   ''' </summary>
   Private Function Fill_TDN(ByVal dt As DataTable) As XElement

      Dim xMain As New XElement("TransportDeliveryNote")

      Dim rows = From row In dt
                 Let r = row
                 Where r.Field(Of String)("TYP") = "TDN"
                 Select r

      Dim result = rows.ToList()

      '##########################################################
      For i = 0 To result.Count - 1
         Dim xTmp = AddField(result(i), "TDN")
         If Not xTmp Is Nothing Then xMain.Add(xTmp)
      Next
      '##########################################################

      Dim rowsTDNFree = From row In dt
                        Let r = row
                        Where r.Field(Of String)("TYP") = "TDN_FREE"
                        Select r

      Dim resultTDNFree = rowsTDNFree.ToList()

      '##########################################################
      For i = 0 To resultTDNFree.Count - 1
         Dim xTmp = AddField(resultTDNFree(i), "TDN")
         If Not xTmp Is Nothing Then xMain.Add(xTmp)
      Next
      '##########################################################

      'ContactPerson
      Dim xContactPerson = Add_ElementAdr(dt, "TDN")
      ' The contact block comes from the shared address helper with key "TDN" and is skipped when
      ' the helper returns Nothing.
      If Not xContactPerson Is Nothing Then xMain.Add(xContactPerson)


      Dim rowsProject = From row In dt
                        Let r = row
                        Where r.Field(Of String)("TYP") = "TDN_PROJ"
                        Select r

      Dim resultProject = rowsProject.ToList()

      '##########################################################
      Dim xProject As New XElement("Project")
      ' Project is added even with no TDN_PROJ rows, so the output always holds an element,
      ' possibly empty, unlike Address in Fill_SIN_Filter.
      For i = 0 To resultProject.Count - 1
         Dim xTmp = AddField(resultProject(i), "TDN")
         If Not xTmp Is Nothing Then xProject.Add(xTmp)
      Next
      xMain.Add(xProject)

      '##########################################################


      '##########################################################
      Dim rowsInfoMelder = From row In dt
                           Let r = row
                           Where r.Field(Of String)("TYP") = "TDN_WAREN"
                           Select r

      Dim resultInfoMelder = rowsInfoMelder.ToList()

      ' BillingInformation is filled from TDN_WAREN rows and, like Project, is always added.
      Dim xInfoMelder As New XElement("BillingInformation")
      For i = 0 To resultInfoMelder.Count - 1
         Dim xTmp = AddField(resultInfoMelder(i), "TDN")
         If Not xTmp Is Nothing Then xInfoMelder.Add(xTmp)
      Next
      xMain.Add(xInfoMelder)
      '##########################################################

      Dim xCert = Add_ElementCert(dt, "TDN")
      If Not xCert Is Nothing Then xMain.Add(xCert)

      Dim xEudr = Add_ElementEudr(dt, "TDN")
      If Not xEudr Is Nothing Then xMain.Add(xEudr)

      ' Only the first row supplies the photo count, so Picture is added only when dt holds at
      ' least one row, and ANZAHL_PHOTOS is read as one value for the whole section. Picture is
      ' always the last child.
      If dt.Rows.Count > 0 Then xMain.Add(New XElement("Picture", New XElement("MANDATORY", dt.Rows(0).Item("ANZAHL_PHOTOS"))))

      Return xMain
   End Function

   ''' <summary>
   ''' Gives the same SIN and SIN_FREE field sequence as Fill_SIN_Filter but with key "SIN".
   ''' Addresses come from Add_ElementAdr instead of TYP_ENG grouping.
   ''' </summary>
   Private Function Fill_SIN(ByVal dt As DataTable) As XElement

      Dim xMain As New XElement("SupplyInformationNote")

      Dim rows = From row In dt
                 Let r = row
                 Where r.Field(Of String)("TYP") = "SIN"
                 Select r

      Dim result = rows.ToList()

      '##########################################################
      For i = 0 To result.Count - 1
         Dim xTmp = AddField(result(i), "SIN")
         If Not xTmp Is Nothing Then xMain.Add(xTmp)
      Next
      '##########################################################

      Dim rowsSinFree = From rowSinFree In dt
                        Let r = rowSinFree
                        Where r.Field(Of String)("TYP") = "SIN_FREE"
                        Select r

      '##########################################################
      Dim resultSinFree = rowsSinFree.ToList()

      For i = 0 To resultSinFree.Count - 1
         Dim xTmp = AddField(resultSinFree(i), "SIN")
         If Not xTmp Is Nothing Then xMain.Add(xTmp)
      Next
      '##########################################################

      Dim xTmpAdrs = Add_ElementAdr(dt, "SIN")
      If Not xTmpAdrs Is Nothing Then xMain.Add(xTmpAdrs)

      Dim xCert = Add_ElementCert(dt, "SIN")
      If Not xCert Is Nothing Then xMain.Add(xCert)

      Dim xEudr = Add_ElementEudr(dt, "SIN")
      If Not xEudr Is Nothing Then xMain.Add(xEudr)

      Return xMain
   End Function


   ''' <summary>
   ''' Builds a Contract element: VERTRAG fields first, then ContractQuantities and ContractPrices,
   ''' then the optional address, certificate and EUDR blocks.
   ''' </summary>
   Private Function Fill_Vertrag(ByVal dt As DataTable) As XElement

      Dim xMain As New XElement("Contract")

      Dim rows = From row In dt
                 Let r = row
                 Where r.Field(Of String)("TYP") = "VERTRAG"
                 Select r

      Dim result = rows.ToList()

      '##########################################################
      For i = 0 To result.Count - 1
         Dim xTmp = AddField(result(i), "VERTRAG")
         If Not xTmp Is Nothing Then xMain.Add(xTmp)
      Next
      '##########################################################

      Dim rowsVertragMenge = From row In dt
                             Let r = row
                             Where r.Field(Of String)("TYP") = "VERTRAG_MENGE"
                             Select r

      Dim resultVertragMenge = rowsVertragMenge.ToList()

      '##########################################################
      Dim xContractQuantities As New XElement("ContractQuantities")
      For i = 0 To resultVertragMenge.Count - 1
         Dim xTmp = AddField(resultVertragMenge(i), "VERTRAG")
         If Not xTmp Is Nothing Then xContractQuantities.Add(xTmp)
      Next
      xMain.Add(xContractQuantities)
      '##########################################################

      Dim rowsVertragPreis = From row In dt
                             Let r = row
                             Where r.Field(Of String)("TYP") = "VERTRAG_PREIS"
                             Select r

      Dim resultVertragPreis = rowsVertragPreis.ToList()

      '##########################################################
      Dim xContractPrices As New XElement("ContractPrices")
      For i = 0 To resultVertragPreis.Count - 1
         Dim xTmp = AddField(resultVertragPreis(i), "VERTRAG")
         If Not xTmp Is Nothing Then xContractPrices.Add(xTmp)
      Next
      xMain.Add(xContractPrices)

      '##########################################################

      Dim xAdrs = Add_ElementAdr(dt, "VERTRAG")
      If Not xAdrs Is Nothing Then xMain.Add(xAdrs)

      Dim xCert = Add_ElementCert(dt, "VERTRAG")
      If Not xCert Is Nothing Then xMain.Add(xCert)

      Dim xEudr = Add_ElementEudr(dt, "VERTRAG")
      If Not xEudr Is Nothing Then xMain.Add(xEudr)

      Return xMain
   End Function

End Class
