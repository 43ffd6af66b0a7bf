' Turns a transport order, held as generic field rows, into XML. Both functions pick rows from dt
' by their TYP value and pass each row to AddField, which may return Nothing to drop that field.
' The surviving fields are collected under a TransportOrder root. Fill_TO builds the full order:
' an empty GUID placeholder, address, certificate and EUDR blocks from the sibling helpers, and
' three status groups read from the first row of dtKopf. Fill_TO_Filter passes the TO_FILTER mode
' instead and skips GUID, certificate, EUDR and status. It also emits Project, Address and each
' address section only when they have content.
Imports System.Xml.Linq
Imports Newtonsoft.Json
Imports SoltaRo.C_MARKT
Imports Microsoft.Data.SqlClient
Imports ObtaTro
Imports Google.Apis.Auth.OAuth2
Imports CalbeTra
Imports DevExpress
Imports DevExpress.Pdf
Imports MimeKit
Imports SoltaRo.C_WZNeu

Partial Public Class C_LogistikAppConfig


    ''' <summary>
    ''' dtKopf must hold at least one row containing all 36 status columns named below. Only Rows(0)
    ''' is read, and a missing row or column throws. Rows whose TYP is null match none of the
    ''' filters and are ignored.
    ''' </summary>
    Private Function Fill_TO(dtKopf As DataTable, dt As DataTable) As XElement
        Dim xeTO = New XElement("TransportOrder")

        ' genaue Positionen
        Dim lstTO = (From r In dt Select r).Where(Function(x) x.Field(Of String)("TYP") = "TO").ToList
        For i = 0 To lstTO.Count - 1
            Dim xelem = AddField(lstTO(i), "TO")
            If xelem IsNot Nothing Then xeTO.Add(xelem)
        Next

        ' TO_FREE fields always follow all TO fields, whatever their order in dt, because each
        ' type is collected in its own pass.
        Dim lstFree = (From r In dt Select r).Where(Function(x) x.Field(Of String)("TYP") = "TO_FREE").ToList
        For i = 0 To lstFree.Count - 1
            Dim xelem = AddField(lstFree(i), "TO")
            If xelem IsNot Nothing Then xeTO.Add(xelem)
        Next

        ' AddFirst runs after the TO and TO_FREE fields are in place, so GUID still becomes the
        ' first child. With fields A and B the order is GUID, A, B. The value is always written
        ' empty here.
        xeTO.AddFirst(New XElement("GUID") With {.Value = String.Empty})

        Dim xeAddress = Add_ElementAdr(dt, "TO")
        If xeAddress IsNot Nothing Then xeTO.Add(xeAddress)

        ' Kopfdaten zeigen 
        Dim lstProj = (From r In dt Select r).Where(Function(x) x.Field(Of String)("TYP") = "TO_PROJ").ToList
        ' Project and BillingInformation are added even when no row or no field survives, so the
        ' output always contains both elements, possibly empty.
        Dim xeProject = New XElement("Project")
        For i = 0 To lstProj.Count - 1
            Dim xelem = AddField(lstProj(i), "TO")
            If xelem IsNot Nothing Then xeProject.Add(xelem)
        Next
        xeTO.Add(xeProject)
        ' Kopfdaten zeigen 
        Dim lstWaren = (From r In dt Select r).Where(Function(x) x.Field(Of String)("TYP") = "TO_WAREN").ToList
        Dim xeCosts = New XElement("BillingInformation")
        For i = 0 To lstWaren.Count - 1
            Dim xelem = AddField(lstWaren(i), "TO")
            If xelem IsNot Nothing Then xeCosts.Add(xelem)
        Next
        xeTO.Add(xeCosts)

        Dim xeCert = Add_ElementCert(dt, "TO")
        If xeCert IsNot Nothing Then xeTO.Add(xeCert)

        Dim xeEudr = Add_ElementEudr(dt, "TO")
        If xeEudr IsNot Nothing Then xeTO.Add(xeEudr)

        ' Each status group maps the same twelve steps. This group reads the bare columns, and the
        ' next two read the _MANUELL and _ONLINE variants, all converted with FormatToInt.
        Dim xeStatus = New XElement("Status")
        xeStatus.Add(New XElement("Storniert", FormatToInt(dtKopf.Rows(0)("STORNIERT"))))
        xeStatus.Add(New XElement("Angenommen", FormatToInt(dtKopf.Rows(0)("ANGENOMMEN"))))
        xeStatus.Add(New XElement("Abgelehnt", FormatToInt(dtKopf.Rows(0)("ABGELEHNT"))))
        xeStatus.Add(New XElement("Auftragsbeginn", FormatToInt(dtKopf.Rows(0)("AUFTRAGSBEGINN"))))
        xeStatus.Add(New XElement("Unterbrochen", FormatToInt(dtKopf.Rows(0)("UNTERBROCHEN"))))
        xeStatus.Add(New XElement("Abgebrochen", FormatToInt(dtKopf.Rows(0)("ABGEBROCHEN"))))
        xeStatus.Add(New XElement("FahreInsRevier", FormatToInt(dtKopf.Rows(0)("FAHREINSREVIER"))))
        xeStatus.Add(New XElement("LfsErstellen", FormatToInt(dtKopf.Rows(0)("LFSERSTELLEN"))))
        xeStatus.Add(New XElement("Unterschrift", FormatToInt(dtKopf.Rows(0)("UNTERSCHRIFT"))))
        xeStatus.Add(New XElement("VerlasseRevier", FormatToInt(dtKopf.Rows(0)("VERLASSEREVIER"))))
        xeStatus.Add(New XElement("AmLieferortangekommen", FormatToInt(dtKopf.Rows(0)("AMLIEFERORTANGEKOMMEN"))))
        xeStatus.Add(New XElement("Auftragsende", FormatToInt(dtKopf.Rows(0)("AUFTRAGSENDE"))))
        xeTO.Add(xeStatus)

        Dim xeStatusMan = New XElement("Status_manuell")
        xeStatusMan.Add(New XElement("Storniert", FormatToInt(dtKopf.Rows(0)("STORNIERT_MANUELL"))))
        xeStatusMan.Add(New XElement("Angenommen", FormatToInt(dtKopf.Rows(0)("ANGENOMMEN_MANUELL"))))
        xeStatusMan.Add(New XElement("Abgelehnt", FormatToInt(dtKopf.Rows(0)("ABGELEHNT_MANUELL"))))
        xeStatusMan.Add(New XElement("Auftragsbeginn", FormatToInt(dtKopf.Rows(0)("AUFTRAGSBEGINN_MANUELL"))))
        xeStatusMan.Add(New XElement("Unterbrochen", FormatToInt(dtKopf.Rows(0)("UNTERBROCHEN_MANUELL"))))
        xeStatusMan.Add(New XElement("Abgebrochen", FormatToInt(dtKopf.Rows(0)("ABGEBROCHEN_MANUELL"))))
        xeStatusMan.Add(New XElement("FahreInsRevier", FormatToInt(dtKopf.Rows(0)("FAHREINSREVIER_MANUELL"))))
        xeStatusMan.Add(New XElement("LfsErstellen", FormatToInt(dtKopf.Rows(0)("LFSERSTELLEN_MANUELL"))))
        xeStatusMan.Add(New XElement("Unterschrift", FormatToInt(dtKopf.Rows(0)("UNTERSCHRIFT_MANUELL"))))
        xeStatusMan.Add(New XElement("VerlasseRevier", FormatToInt(dtKopf.Rows(0)("VERLASSEREVIER_MANUELL"))))
        xeStatusMan.Add(New XElement("AmLieferortangekommen", FormatToInt(dtKopf.Rows(0)("AMLIEFERORTANGEKOMMEN_MANUELL"))))
        xeStatusMan.Add(New XElement("Auftragsende", FormatToInt(dtKopf.Rows(0)("AUFTRAGSENDE_MANUELL"))))
        xeTO.Add(xeStatusMan)

        Dim xeStatusOnline = New XElement("Status_online")
        xeStatusOnline.Add(New XElement("Storniert", FormatToInt(dtKopf.Rows(0)("STORNIERT_ONLINE"))))
        xeStatusOnline.Add(New XElement("Angenommen", FormatToInt(dtKopf.Rows(0)("ANGENOMMEN_ONLINE"))))
        xeStatusOnline.Add(New XElement("Abgelehnt", FormatToInt(dtKopf.Rows(0)("ABGELEHNT_ONLINE"))))
        xeStatusOnline.Add(New XElement("Auftragsbeginn", FormatToInt(dtKopf.Rows(0)("AUFTRAGSBEGINN_ONLINE"))))
        xeStatusOnline.Add(New XElement("Unterbrochen", FormatToInt(dtKopf.Rows(0)("UNTERBROCHEN_ONLINE"))))
        xeStatusOnline.Add(New XElement("Abgebrochen", FormatToInt(dtKopf.Rows(0)("ABGEBROCHEN_ONLINE"))))
        xeStatusOnline.Add(New XElement("FahreInsRevier", FormatToInt(dtKopf.Rows(0)("FAHREINSREVIER_ONLINE"))))
        xeStatusOnline.Add(New XElement("LfsErstellen", FormatToInt(dtKopf.Rows(0)("LFSERSTELLEN_ONLINE"))))
        xeStatusOnline.Add(New XElement("Unterschrift", FormatToInt(dtKopf.Rows(0)("UNTERSCHRIFT_ONLINE"))))
        xeStatusOnline.Add(New XElement("VerlasseRevier", FormatToInt(dtKopf.Rows(0)("VERLASSEREVIER_ONLINE"))))
        xeStatusOnline.Add(New XElement("AmLieferortangekommen", FormatToInt(dtKopf.Rows(0)("AMLIEFERORTANGEKOMMEN_ONLINE"))))
        xeStatusOnline.Add(New XElement("Auftragsende", FormatToInt(dtKopf.Rows(0)("AUFTRAGSENDE_ONLINE"))))
        xeTO.Add(xeStatusOnline)

        Return xeTO

    End Function

    ''' <summary>
    ''' Uses the same row selection as Fill_TO, but every field goes through AddField with
    ''' TO_FILTER, and no header table is read.
    ''' </summary>
    Private Function Fill_TO_Filter(dt As DataTable) As XElement
        Dim xeTO = New XElement("TransportOrder")

        ' genaue Positionen
        Dim lstTO = (From r In dt Select r).Where(Function(x) x.Field(Of String)("TYP") = "TO").ToList
        For i = 0 To lstTO.Count - 1
            Dim xelem = AddField(lstTO(i), "TO_FILTER")
            If xelem IsNot Nothing Then xeTO.Add(xelem)
        Next

        Dim lstFree = (From r In dt Select r).Where(Function(x) x.Field(Of String)("TYP") = "TO_FREE").ToList
        For i = 0 To lstFree.Count - 1
            Dim xelem = AddField(lstFree(i), "TO_FILTER")
            If xelem IsNot Nothing Then xeTO.Add(xelem)
        Next

        ' Kopfdaten zeigen 
        Dim xeProject = New XElement("Project")
        Dim lstProj = (From r In dt Select r).Where(Function(x) x.Field(Of String)("TYP") = "TO_PROJ").ToList
        For i = 0 To lstProj.Count - 1
            Dim xelem = AddField(lstProj(i), "TO_FILTER")
            If xelem IsNot Nothing Then xeProject.Add(xelem)
        Next
        ' Project is kept whenever TO_PROJ rows exist, even if AddField dropped every one of them.
        ' BillingInformation below is added unconditionally.
        If lstProj.Count > 0 Then xeTO.Add(xeProject)
        ' Kopfdaten zeigen 
        Dim lstWaren = (From r In dt Select r).Where(Function(x) x.Field(Of String)("TYP") = "TO_WAREN").ToList
        Dim xeCosts = New XElement("BillingInformation")
        For i = 0 To lstWaren.Count - 1
            Dim xelem = AddField(lstWaren(i), "TO_FILTER")
            If xelem IsNot Nothing Then xeCosts.Add(xelem)
        Next
        xeTO.Add(xeCosts)

        '_____________________________________________________FILTER
        Dim hasAdr = False
        Dim xeAddress = New XElement("Address")


        ' TO_ADR rows are grouped by TYP_ENG, with groups in the order their key first appears in
        ' dt and rows within a group kept in table order.
        Dim DtDist = (From g In dt
                      Where g.Field(Of String)("TYP") = "TO_ADR"
                      Group By vAdrName = g.Field(Of String)("TYP_ENG") Into dataList = Group, Count()
                      Select AdrJALVEVIA = vAdrName, DataRows = dataList.ToList).ToList

        For i = 0 To DtDist.Count - 1
            Dim hasAdrJALVEVIA = False
            ' The group key becomes the element name, so TYP_ENG must be a valid XML name; a null
            ' or invalid name makes the XElement constructor throw. Example: TYP_ENG values
            ' Loading, Loading, Delivery give Address/Loading with up to two fields and
            ' Address/Delivery with up to one.
            Dim xeAddressJALVEVIA = New XElement(DtDist(i).AdrJALVEVIA)
            For j = 0 To DtDist(i).DataRows.Count - 1
                Dim xelem = AddField(DtDist(i).DataRows(j), "TO_FILTER")
                If xelem IsNot Nothing Then
                    xeAddressJALVEVIA.Add(xelem)
                    hasAdr = True
                    hasAdrJALVEVIA = True
                End If
            Next
            ' A section is attached only if at least one of its rows produced a field. hasAdr
            ' records whether any section did, so an address group whose fields were all dropped
            ' leaves no empty element.
            If hasAdrJALVEVIA Then xeAddress.Add(xeAddressJALVEVIA)
        Next

        ' Address itself is omitted when no section had content, unlike BillingInformation, which
        ' is always present.
        If hasAdr Then xeTO.Add(xeAddress)

        Return xeTO

    End Function

End Class
