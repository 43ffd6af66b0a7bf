' Turns rows of field configuration into XML elements and builds per-configuration header elements
' for transport orders. AddField reads one metadata row and drops fields not marked as used. For
' the rest it writes caption, ordering, mandatory and barcode data, plus value lists and defaults
' taken from the row's own SQL once SpecialStrUpd has filled in the ACL, user and address
' placeholders. Fill_TO_Multiply queries the orders visible for the current address, user and ACL
' and groups their GUIDs by configuration header ID. For each positive ID it combines Fill_TO and
' Fill_TDN output into one element that starts with a GUID list.
Imports System.Xml.Linq
Imports GalleZa
Imports GalleZa.C_GeoTools
Imports CalbeTra.C_CommDefaultValue
Imports CalbeTra.C_CommTranslate
Imports CalbeTra
Imports SoltaRo.DALLogistik


Partial Public Class C_LogistikAppConfig

  ''' <summary>
  ''' Returns Nothing for an unused field, so callers must skip null results. FHPtyp decides which
  ''' elements appear: TO_FILTER and SIN_FILTER get no detail order, read-only, mandatory or barcode
  ''' data, and only TO gets the map tooltip order.
  ''' </summary>
  Private Function AddField(ByVal dr As DataRow, ByVal FHPtyp As String) As XElement

    ' not for output needed fields
    Dim IsValidField As Boolean

    '##################################################################
    Select Case dr("JALVEVIA_FIELD").ToString.ToLower
      ' in any case
      Case "MeansOfTransportation".ToLower,
           "TransportMediumNumber".ToLower
        IsValidField = True

      Case Else
        ' A DBNull in IS_USED counts as 0, so the field is dropped.
        IsValidField = FormatToInt(dr("IS_USED")) = 1

    End Select
    '##################################################################

    If Not IsValidField Then Return Nothing

    'add fields
    Dim XeField As XElement = New XElement(dr("JALVEVIA_FIELD").ToString())
    XeField.Add(New XElement("DATATYPE", dr("DATATYPE")))
    XeField.Add(New XElement("CAPTION", dr("BEZEICHNUNG")))
    If FHPtyp <> "TO_FILTER" AndAlso FHPtyp <> "SIN_FILTER" Then XeField.Add(New XElement("DETAIL_ORDER", dr("ROWNUMBER_DETAIL")))
    XeField.Add(New XElement("OVERVIEW_DETAIL_ORDER", dr("ROWNUMBER_OVERVIEW")))
    If dr("ROWNUMBER_MAP_TOOLTIP").ToString <> "" AndAlso FHPtyp = "TO" Then XeField.Add(New XElement("MAP_TOOLTIP_ORDER", dr("ROWNUMBER_MAP_TOOLTIP")))

    If FHPtyp <> "TO_FILTER" AndAlso FHPtyp <> "SIN_FILTER" Then
      XeField.Add(New XElement("READONLY", FormatToInt(dr("READONLY"))))

      ' An empty status gives MANDATORY 0 and an asterisk gives MANDATORY 1. Any other text also
      ' gives MANDATORY 1 and is passed on unchanged as MANDATORY_STATUS.
      If dr("MANDATORY_STATUS").ToString = "" Then
        XeField.Add(New XElement("MANDATORY", 0))
      ElseIf dr("MANDATORY_STATUS").ToString = "*" Then
        XeField.Add(New XElement("MANDATORY", 1))
      Else
        XeField.Add(New XElement("MANDATORY", 1))
        XeField.Add(New XElement("MANDATORY_STATUS", dr("MANDATORY_STATUS").ToString))
      End If

      XeField.Add(New XElement("BARCODE", FormatToInt(dr("BARCODE"))))
    End If

    ' USER_VALUE is written only when USER_EDIT holds something, reduced to 0 or 1 by FormatToInt.
    If dr("USER_EDIT").ToString <> "" Then XeField.Add(New XElement("USER_VALUE", FormatToInt(dr("USER_EDIT"))))

    'get field values
    If dr("SQL").ToString <> "" Then
      ' Only the first column of the result is used: its name becomes VALUE_HEADER and each row's
      ' first cell becomes one DATA entry. No rows still give an empty VALUES element, while a
      ' result without columns adds nothing.
      Dim dtValue = C_Data.Table(SpecialStrUpd(dr("SQL").ToString))
      If dtValue.Columns.Count > 0 Then
        XeField.Add(New XElement("VALUE_HEADER", dtValue.Columns(0).ColumnName))
        XeField.Add(New XElement("VALUE_XML", dr("SQL_VALUE").ToString))
        XeField.Add(New XElement("VALUE_DISPLAY", dr("VALUE_DISPLAY").ToString))
        Dim XeValues As XElement = New XElement("VALUES")
        For intRow As Integer = 0 To dtValue.Rows.Count - 1
          XeValues.Add(New XElement("DATA", dtValue.Rows(intRow)(0).ToString))
        Next

        XeField.Add(XeValues)

      End If
    End If

    If Not dr("DEFAULT_VALUE").ToString = "" Then
      Dim sDefaultValue = dr("DEFAULT_VALUE").ToString
      ' A default containing "select " in any casing is run as a query and replaced by the first
      ' cell of its result. With no rows, the query text itself stays as the default.
      If sDefaultValue <> "" AndAlso sDefaultValue.ToLower.Contains("select ") Then
        Dim dtValue = C_Data.Table(SpecialStrUpd(sDefaultValue))
        If dtValue.Rows.Count > 0 AndAlso dtValue.Columns.Count > 0 Then sDefaultValue = dtValue.Rows(0)(0).ToString

      End If
      XeField.Add(New XElement("DEFAULT_VALUE", sDefaultValue))
    End If


    Return XeField

  End Function

  Private Function Fill_TO_Multiply(ByVal dtKopf As DataTable) As List(Of XElement)

    Dim lstXeKopf = New List(Of XElement)
    Dim sSQL As String = ""

    '###################################
    Dim dtt = C_Data.Table("SELECT COUNT(*) FROM sys.parameters p WHERE p.object_id = OBJECT_ID('dbo.cust_f_service_TRANSPORTAUFTRAG_JALVEVIA') and p.name ='@DEVICE_ID'")
    ' Only when the table function has a @DEVICE_ID parameter is the device ID passed: NULL when
    ' empty, otherwise quoted with single quotes doubled.
    If dtt.Rows.Count > 0 AndAlso dtt.Rows(0)(0) = 1 Then
      sSQL = " SELECT DISTINCT fakk.ID ID_JALVEVIA_APP_KONFIG_KOPF, T.GUID  " &
             " FROM TRANSPORTAUFTRAG t " &
             " INNER JOIN JALVEVIA_APP_KONFIG_KOPF fakk ON T.ID_JALVEVIA_APP_KONFIG_KOPF = fakk.ID " &
             " WHERE T.ID IN (SELECT DISTINCT ID_TA FROM dbo.cust_f_service_TRANSPORTAUFTRAG_JALVEVIA(" & IdAdr & ", " & C_LogistikDLL.ID_USER & " , " & C_LogistikDLL.ID_ACL & "," & If(DeviceID = "", "NULL", "'" & DeviceID.Replace("'", "''") & "'") & ")) "
    Else

      sSQL = " SELECT DISTINCT fakk.ID ID_JALVEVIA_APP_KONFIG_KOPF, T.GUID  " &
             " FROM TRANSPORTAUFTRAG t " &
             " INNER JOIN JALVEVIA_APP_KONFIG_KOPF fakk ON T.ID_JALVEVIA_APP_KONFIG_KOPF = fakk.ID " &
             " WHERE T.ID IN (SELECT DISTINCT ID_TA FROM dbo.cust_f_service_TRANSPORTAUFTRAG_JALVEVIA(" & IdAdr & ", " & C_LogistikDLL.ID_USER & " , " & C_LogistikDLL.ID_ACL & ")) "


    End If
    dtt = Nothing

    '###################################

    Dim dt = C_Data.Table(sSQL)

    If dt.Rows.Count = 0 Then Return lstXeKopf

    ' Groups order rows by configuration header ID, e.g. rows (5, g1), (5, g2), (7, g3) give two
    ' entries: ID 5 with two rows and ID 7 with one.
    Dim ConfigList = dt.AsEnumerable() _
               .GroupBy(Function(g) g.Field(Of Integer)("ID_JALVEVIA_APP_KONFIG_KOPF"), Function(vCofig, a) New With {vCofig, .dataList = a, .Count = a.Count}) _
               .Select(Function(a) New With {.ConfigID = a.vCofig, .DataRows = a.dataList.ToList()}).ToList()

    '###################################
    For i As Integer = 0 To ConfigList.Count - 1

      Dim ConfigID As Integer = ConfigList(i).ConfigID
      ' Only positive header IDs produce an element.
      If ConfigID > 0 Then

        Dim sSQLValue As String = getSQL_ConfgigSource(ConfigID)


        ' The configuration SQL is a format string: {0} receives the section name TO or TDN and
        ' {1} receives 0.
        Dim XeKopf As XElement = Fill_TO(dtKopf, C_Data.Table(String.Format(sSQLValue, "TO", "0")))

        ' clear GUID
        If XeKopf.HasElements Then XeKopf.Element("GUID")?.Remove()
        ' Replaces the single GUID from Fill_TO with one child per order in this group, added as
        ' the first child of the header.
        Dim XeGUID As XElement = New XElement("GUID")
        For j As Integer = 0 To ConfigList(i).DataRows.Count - 1
          XeGUID.Add(New XElement("GUID", ConfigList(i).DataRows(j)("GUID").ToString))
        Next
        XeKopf.AddFirst(XeGUID)


        ' The TDN section is attached only when it exists and has children.
        Dim XeTDN = Fill_TDN(C_Data.Table(String.Format(sSQLValue, "TDN", "0")))
        If Not XeTDN Is Nothing AndAlso XeTDN.HasElements Then

          XeKopf.Add(XeTDN)

        End If

        lstXeKopf.Add(XeKopf)

      End If
    Next

    Return lstXeKopf

  End Function

  ''' <summary>
  ''' Returns 0 for DBNull. Otherwise the value is read as a Boolean through late binding, so True
  ''' or a non-zero number gives 1 and False or zero gives 0.
  ''' </summary>
  Private Shared Function FormatToInt(ByVal Value As Object) As Integer
    If IsDBNull(Value) Then
      Return 0
    Else
      If Value Then
        Return 1
      Else
        Return 0
      End If
    End If
  End Function

  ''' <summary>
  ''' Dates come out as day.month.year, e.g. 03.07.2024. DBNull and every non-date value give an
  ''' empty string.
  ''' </summary>
  Private Shared Function FormatToDate(ByVal Value As Object) As String
    If IsDBNull(Value) Then
      Return ""
    Else
      If TypeOf Value Is Date Then
        Return CDate(Value).ToString("dd.MM.yyyy")
      Else
        Return ""
      End If
    End If
  End Function

  ''' <summary>
  ''' Both spellings of each placeholder are replaced with the current ACL, user and address values;
  ''' empty input returns empty at once.
  ''' </summary>
  Public Function SpecialStrUpd(ByVal Value As String) As String
    If Value = "" Then
      Return ""
    End If

    Value = Replace(Value, "&al", C_LogistikDLL.ID_ACL)
    Value = Replace(Value, "@ID_ACL", C_LogistikDLL.ID_ACL)
    Value = Replace(Value, "&user", C_LogistikDLL.ID_USER)
    Value = Replace(Value, "@ID_USERS", C_LogistikDLL.ID_USER)
    Value = Replace(Value, "&IdAdr", IdAdr)
    Value = Replace(Value, "@ID_ADR", IdAdr)

    Return Value

  End Function

End Class
