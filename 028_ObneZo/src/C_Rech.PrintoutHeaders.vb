' Builds header pieces for invoice printouts. GetGroupHeaderText reads one HAB_KOPF row and one
' ADR row in a single query and turns them into a one-line text joined with ", ". GenTabHeaderCell
' makes report table header cells whose alignment depends on the column's format.
' setPreisColumnCaptions replaces two price captions with the invoice currency's PREIS_TEXT.
' NewWizzard is a short overload that hands on to the four-parameter version.
Imports DevExpress.XtraReports.UI
Imports MidetorAI
Imports CalbeTra
Imports ValvaLia
Imports ObraBex
Imports DorlaVex
Imports MidetorKerneltFrmCore
Imports WfpLocCore
Imports System.Drawing.Printing
Imports System.IO

Partial Public Class C_Rech
#Region "printout"


#Region "neue Liste"

    ''' <summary>
    ''' Both ids are written straight into the SQL as numbers. The result is never empty, because
    ''' header1 always carries label 432 and a name or "leer".
    ''' </summary>
    Private Function GetGroupHeaderText(pIdHabKopf As Integer, pIdAdr As Integer) As String


        Dim objLoc As Collection

        ' Every objLoc lookup below uses a key from this list, so a new label needs its key added
        ' here as well.
        objLoc = C_Loc.LoadColString(2, "342,22,710,711,24,712,432", "")

        ' The result starts empty so the join loop can tell the first kept segment and put no ", "
        ' before it.
        GetGroupHeaderText = ""

        Dim strSQL As String


        ' The derived table MAIN always yields exactly one row, and the LEFT JOINs keep it even
        ' when the record or address id does not exist, so Rows(0) below cannot fail; the missing
        ' columns come back as DBNull.
        strSQL = "SELECT HAB_KOPF.NAME  AS HAB_NAME," &
            "ADR.NUMMER ADR_NUMMER , ADR.NAME ADR_NAME , ADR.VORNAME ," &
            "ADR.FIRMA ,ADR.PLZ  ,ADR.ORT  ,ADR.STRASSE ,ADR.STEUERNUMMER ,ADR.UID_NUMMER , " &
            "CASE WHEN ADR.ID_T_MWST IS NULL THEN N'nicht vorhanden' else T_MWST.KURZ end ADR_MWST, " &
            " ZERT = stuff((select '; ' + T_ZERT_ART.LANG + ' ,' + ADR_ZERT.NUMMER " &
            " FROM ADR_ZERT  " &
            " LEFT JOIN T_ZERT_ART ON T_ZERT_ART.ID = ADR_ZERT.ID_T_ZERT_ART " &
            " WHERE ADR_ZERT.ID_ADR = MAIN.ID_ADR AND HAB_KOPF.DATUM_HAB between ISNULL(ADR_ZERT.DAT_VON, HAB_KOPF.DATUM_HAB) AND ISNULL(ADR_ZERT.DAT_BIS, HAB_KOPF.DATUM_HAB) " &
            " FOR XML PATH('')), 1, 2, '')  " &
            " FROM ( SELECT " & CStr(pIdHabKopf) & " as ID_HAB_KOPF, " &
            " " & CStr(pIdAdr) & " as ID_ADR ) MAIN " &
            " LEFT JOIN HAB_KOPF ON HAB_KOPF.ID= MAIN.ID_HAB_KOPF " &
            " LEFT JOIN ADR ON ADR.ID = MAIN.ID_ADR " &
            " LEFT JOIN T_MWST ON T_MWST.ID = ADR.ID_T_MWST"


        Dim tblHabAdr As DataTable = C_Data.Table(strSQL)


        Dim header1 = ""
        Dim header2 = ""
        Dim sp() As String

        ' Each "|" closes one segment. Segments whose value is null stay blank and are dropped
        ' when the text is joined below.
        With tblHabAdr.Rows(0)
            ' Empty name or number show "leer", so these two labels always appear.
            header1 = objLoc("432") & ": " & If(.Item("HAB_NAME").ToString = "", "leer", .Item("HAB_NAME").ToString)
            ' Label 22, the number, the name and the first name all fall into the first segment,
            ' separated by single spaces.
            header2 = objLoc("22") & ": " & If(.Item("ADR_NUMMER").ToString = "", "leer", .Item("ADR_NUMMER").ToString)
            If Not IsDBNull(.Item("ADR_NAME")) Then
                header2 = header2 & " " & .Item("ADR_NAME").ToString
            End If
            If Not IsDBNull(.Item("VORNAME")) Then
                header2 = header2 & " " & .Item("VORNAME").ToString
            End If
            header2 = header2 & "|"
            If Not IsDBNull(.Item("FIRMA")) Then
                header2 = header2 & " " & .Item("FIRMA").ToString
            End If
            header2 = header2 & "|"
            ' Postcode and town share one segment, e.g. PLZ 1010 and ORT Wien give " 1010 Wien".
            If Not IsDBNull(.Item("PLZ")) Then
                header2 = header2 & " " & .Item("PLZ").ToString
            End If
            If Not IsDBNull(.Item("ORT")) Then
                header2 = header2 & " " & .Item("ORT").ToString
            End If
            header2 = header2 & "|"
            If Not IsDBNull(.Item("STRASSE")) Then
                header2 = header2 & " " & .Item("STRASSE").ToString
            End If
            header2 = header2 & "|"
            ' A label is written only together with its value, so a missing tax number leaves an
            ' empty segment that the join drops.
            If Not IsDBNull(.Item("STEUERNUMMER")) Then
                header2 = header2 & " " & objLoc("710") & ": " & .Item("STEUERNUMMER").ToString
            End If
            header2 = header2 & "|"
            If Not IsDBNull(.Item("UID_NUMMER")) Then
                header2 = header2 & " " & objLoc("711") & ": " & .Item("UID_NUMMER").ToString
            End If
            header2 = header2 & "|"
            If Not IsDBNull(.Item("ADR_MWST")) Then
                header2 = header2 & " " & objLoc("712") & ": " & .Item("ADR_MWST").ToString
            End If
            header2 = header2 & "|"
            ' ZERT lists the certificates valid on the record date, separated by "; ". When none
            ' match, FOR XML yields NULL and stuff keeps it NULL, so label 24 is left out.
            If Not IsDBNull(.Item("ZERT")) Then
                header2 = header2 & " " & objLoc("24") & ": " & .Item("ZERT").ToString
            End If

        End With

        ' Trims the segments, skips empty ones and joins the rest with ", ". For example, "Nr: 5
        ' Huber|| 1010 Wien" becomes "Nr: 5 Huber, 1010 Wien".
        sp = Split(header1 & "|" & header2, "|")
        For i As Integer = 0 To sp.Length - 1
            If Trim(sp(i)) <> "" Then
                GetGroupHeaderText = GetGroupHeaderText & IIf(GetGroupHeaderText = "", "", ", ") & Trim(sp(i))
            End If
        Next

    End Function

#End Region

    ''' <summary>
    ''' pStrFormat is the column's format string and is empty for text columns. Header alignment
    ''' therefore follows the same rule as the data cells.
    ''' </summary>
    Private Shared Function GenTabHeaderCell(pCap As String, pStrFormat As String, pFirstCell As Boolean) As XRTableCell

        Dim cell As XRTableCell

        cell = New XRTableCell
        cell.Text = pCap

        With cell
            ' The first column and text columns (no format) are left-aligned; formatted value
            ' columns are right-aligned.
            If pFirstCell Or pStrFormat = "" Then
                .TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
            Else
                .TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
            End If
            .WidthF = 50
        End With

        GenTabHeaderCell = cell
    End Function

    ''' <summary>
    ''' Changes the two captions only through ByRef. For example, a PREIS_TEXT of "Preis EUR" gives
    ''' "Preis EUR" and "Preis EUR " followed by the text of key 4433.
    ''' </summary>
    Public Shared Sub setPreisColumnCaptions(
        pIdRechKopf As Integer,
        ByRef pColCaptionPreisByRef As String,
        ByRef pColCaptionPreisEinhByRef As String
    )

        ' The id is appended after a literal "0". For example, id 15 gives "ID= 015", which SQL
        ' Server reads as 15.
        Dim sql As String = "select T_WAEHRUNG.PREIS_TEXT from RECH_KOPF inner join T_WAEHRUNG on T_WAEHRUNG.ID = RECH_KOPF.ID_T_WAEHRUNG WHERE RECH_KOPF.ID= 0" &
                pIdRechKopf

        Dim tbl As DataTable = C_Data.Table(sql)
        ' With no matching invoice or no currency text, both captions keep the caller's values.
        If tbl.Rows.Count > 0 AndAlso tbl.Rows(0).Item("PREIS_TEXT").ToString <> "" Then
            ' The localized string is loaded only when the captions will actually be set.
            Dim objLoc As Collection = C_Loc.LoadColString(2, "4433", "")
            pColCaptionPreisByRef = tbl.Rows(0).Item("PREIS_TEXT").ToString
            pColCaptionPreisEinhByRef = tbl.Rows(0).Item("PREIS_TEXT").ToString & " " & objLoc("4433")
        End If
        tbl = Nothing

    End Sub

#Region "Neue Rechnung aus Auto"
    ''' <summary>
    ''' Forwards to the four-parameter NewWizzard with 0 as the last argument and returns its result
    ''' unchanged. pFormByRef and pIdRechKopf are passed on as received.
    ''' </summary>
    Public Shared Function NewWizzard(ByRef pFormByRef As DevExpress.XtraBars.Ribbon.RibbonForm, ByRef pIdRechKopf As Integer, pTyp As String) As Boolean
        Return NewWizzard(pFormByRef, pIdRechKopf, pTyp, 0)
    End Function


#End Region

#End Region


End Class
