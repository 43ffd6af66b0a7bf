' Builds and checks the export of a logistics app configuration, identified by a header ID, to an
' XML file. ValidData and GenerateConfixFile both clear strError and both fill strFilePathExport
' from the header row's EXPORTPFAD when the constructor gave no path. ValidData then checks that
' the folder exists and that each stored field SQL runs, and GenerateConfixFile writes the
' document from GenerateConfixXML. ErrorMsg and IsValid show the outcome of the most recent of
' these calls. The field and address-type tables load on first access and are cached, and
' getConfigKopfData is a shared query that uses no instance state.
Partial Public Class C_LogistikAppConfig
    ''' <summary>
    ''' Holds the German error text from the last ValidData or GenerateConfixFile call, and "" when
    ''' that call succeeded.
    ''' </summary>
    Private strError As String = ""
    ''' <summary>
    ''' Target file path, not a folder. It is only filled from the database while empty, so once set
    ''' by the constructor or an earlier call it is kept for every later KopfID on this instance.
    ''' </summary>
    Private strFilePathExport As String = ""
    ''' <summary>
    ''' Kept as text, with the literal string "NULL" both as the default and as the value for any
    ''' non-numeric input.
    ''' </summary>
    Private strAdrID As String = "NULL"
    Private strDeviceID As String = "NULL"
    ''' <summary>
    ''' Lazy caches for dtFields and dtFieldsAdr; Nothing means not yet loaded.
    ''' </summary>
    Private _dtFields As DataTable = Nothing
    Private _dtFieldsAdr As DataTable = Nothing

    Public Property IdAdr As String
        Get
            Return strAdrID
        End Get
        Set(value As String)
            ' IsNumeric accepts "12" and stores it as is; "abc", "" and Nothing all fail and store
            ' the text "NULL" instead.
            If IsNumeric(value) Then
                strAdrID = value
            Else
                strAdrID = "NULL"
            End If
        End Set
    End Property
    Public Property DeviceID As String
        Get
            Return strDeviceID
        End Get
        Set(value As String)
            ' Stored without any check, unlike IdAdr.
            strDeviceID = value
        End Set
    End Property

    Public ReadOnly Property ErrorMsg As String
        Get
            Return strError
        End Get
    End Property
    ''' <summary>
    ''' ValidData and GenerateConfixFile clear strError when they start and set it on failure, so
    ''' IsValid reflects the most recent call.
    ''' </summary>
    Public ReadOnly Property IsValid As Boolean
        Get
            Return (strError = "")
        End Get
    End Property
    Public ReadOnly Property dtFields As DataTable
        Get
            ' Queried only on first access; later reads return the same table, so database changes
            ' made after that are not seen by this instance.
            If _dtFields Is Nothing Then
                ' Rows whose UNZULASSIG is NULL count as 0 and are included; only rows with a
                ' non-zero value are left out.
                _dtFields = DALLogistik.C_Data.Table("SELECT ID,FELD_NAME, TYP, ID_T_JALVEVIA_ADRESS_TYP ,DATATYPE  from T_JALVEVIA_FELDER where ISNULL(UNZULASSIG,0) =0 ")
            End If
            Return _dtFields
        End Get
    End Property
    Public ReadOnly Property dtFieldsAdr As DataTable
        Get
            If _dtFieldsAdr Is Nothing Then
                ' Same caching pattern as dtFields: one query per instance, then the cached table.
                _dtFieldsAdr = DALLogistik.C_Data.Table("SELECT ID, TYP_ENG FROM T_JALVEVIA_ADRESS_TYP ")
            End If
            Return _dtFieldsAdr
        End Get
    End Property
    ''' <summary>
    ''' Leaves the export path empty, so ValidData or GenerateConfixFile will take it from
    ''' EXPORTPFAD of the header row.
    ''' </summary>
    Public Sub New()

    End Sub
    ''' <summary>
    ''' A path given here takes precedence over EXPORTPFAD, because both methods only read the
    ''' database value while the field is empty.
    ''' </summary>
    Public Sub New(_exportPath As String)
        strFilePathExport = _exportPath
    End Sub
    Public Function ValidData(KopfID As Integer) As Boolean
        Dim dtKonfig As DataTable
        strError = ""
        ' The ID is appended after a literal 0, so KopfID 5 gives "ID=05", which compares as 5,
        ' and -3 gives "ID=0-3", which evaluates to -3.
        dtKonfig = DALLogistik.C_Data.Table(
            " SELECT K.ID, K.EXPORTPFAD " &
            "  FROM JALVEVIA_APP_KONFIG_KOPF K " &
            "WHERE ID=0" & KopfID)
        If dtKonfig.Rows.Count = 0 Then
            strError = "Logistik App Config XML - Es ist keine Konfiguration vorhanden."
            Return False
        End If
        If strFilePathExport = "" Then
            ' ToString turns a DBNull EXPORTPFAD into "", which the next check reports as an
            ' undefined path.
            strFilePathExport = dtKonfig.Rows(0).Item("EXPORTPFAD").ToString()
        End If
        If strFilePathExport = "" Then
            strError = "Logistik App Config XML - Exportpfad ist nicht definiert."
            Return False
        End If
        ' Only the containing folder is checked: "C:\exp\app.xml" checks "C:\exp". A bare file
        ' name has an empty directory part, Directory.Exists("") is False, and the path is
        ' reported as invalid.
        If Not IO.Directory.Exists(IO.Path.GetDirectoryName(strFilePathExport)) Then
            strError = "Logistik App Config XML - Pfad[" & strFilePathExport & "] ist ungültig."
            Return False
        End If

        ' The LEFT JOIN keeps configuration rows with no matching field, so FELD_NAME and TYP can
        ' be DBNull and appear as empty text in the error message.
        dtKonfig = DALLogistik.C_Data.Table(
         "SELECT T_JALVEVIA_FELDER.FELD_NAME, T_JALVEVIA_FELDER.TYP ,JALVEVIA_APP_KONFIG.SQL " &
         " FROM  JALVEVIA_APP_KONFIG  " &
         " LEFT JOIN T_JALVEVIA_FELDER ON T_JALVEVIA_FELDER.ID = JALVEVIA_APP_KONFIG.ID_T_JALVEVIA_FELDER " &
         " WHERE JALVEVIA_APP_KONFIG.ID_JALVEVIA_APP_KONFIG_KOPF =  0" & KopfID &
         " AND JALVEVIA_APP_KONFIG.SQL IS NOT NULL")
        ' Each stored statement is executed only to see whether it throws; its result is
        ' discarded. With no rows, the loop is skipped and the data counts as valid.
        For i = 0 To dtKonfig.Rows.Count - 1 Step 1
            Try
                ' The statement text goes through SpecialStrUpd before it is executed, so what
                ' runs may differ from what is stored in the SQL column.
                DALLogistik.C_Data.Table(SpecialStrUpd(dtKonfig.Rows(i).Item("SQL").ToString()))
            Catch ex As Exception
                ' The first failing statement ends validation, so any later broken statements are
                ' only reported after this one is corrected.
                strError = "Logistik App Config XML -Fehler in " & dtKonfig.Rows(i).Item("FELD_NAME").ToString() & " [" & dtKonfig.Rows(i).Item("TYP").ToString & "]" & vbCrLf & " Invalid SQL:" & vbCrLf & ex.Message
                Return False
            End Try
        Next

        Return True
    End Function
    ''' <summary>
    ''' Does not call ValidData, so the folder and the field SQL are not checked here. Returns the
    ''' written path on success and "" on failure, with the reason in ErrorMsg.
    ''' </summary>
    Public Function GenerateConfixFile(KopfID As Integer) As String
        strError = ""
        If strFilePathExport = "" Then
            ' Same lookup as in ValidData. If the header row is missing, the path stays "" and the
            ' Save below fails and is caught.
            Dim dtKonfig = DALLogistik.C_Data.Table(
            " SELECT K.ID, K.EXPORTPFAD " &
            "  FROM JALVEVIA_APP_KONFIG_KOPF K " &
            "WHERE ID=0" & KopfID)
            If dtKonfig.Rows.Count > 0 Then
                strFilePathExport = dtKonfig.Rows(0).Item("EXPORTPFAD").ToString()
            End If
        End If
        Dim doc As System.Xml.Linq.XDocument
        ' Built before the Try block, so an exception from GenerateConfixXML reaches the caller
        ' and strError stays "".
        doc = GenerateConfixXML(KopfID)
        Try
            ' Overwrites an existing file at this path.
            doc.Save(strFilePathExport)

            Return strFilePathExport
        Catch ex As Exception
            ' Any Save error, such as an empty path, a missing folder or denied access, becomes
            ' the error text, and IsValid turns False.
            strError = "Logistik App Config XML" & vbCrLf & "Fehler:" & vbCrLf & vbCrLf & ex.Message
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Returns the full header row for the given ID without touching the instance fields. It can be
    ''' called before any object exists, and it returns an empty table when the ID has no row.
    ''' </summary>
    Public Shared Function getConfigKopfData(KopfID As Integer) As DataTable
        ' Flag columns are wrapped in ISNULL so a NULL reads as 0, and LANGUAGE defaults to 'DE'.
        ' Columns without ISNULL, such as LOGO_NAME, the colour columns, TRANSPORTMITTEL_1 and _2
        ' and SQL_COMMAND_ARTIKEL, can come back as DBNull and must be checked by the caller.
        Return DALLogistik.C_Data.Table(" SELECT K.ID, K.ANZAHL_PHOTOS, K.EXPORTPFAD " &
                                       " , K.TO_SCAN_FELD, K.TDN_FELD_GEPRUEFT " &
                                       " , ISNULL(K.LANGUAGE,'DE') LANGUAGE " &
                                       ",ISNULL(K.TO_NEU,0) TO_NEU " &
                                       ",ISNULL(K.AUFTRAGSBEGINN,0) AUFTRAGSBEGINN " &
                                       ",ISNULL(K.FAHREINSREVIER,0) FAHREINSREVIER " &
                                       ",ISNULL(K.LFSERSTELLEN,0) LFSERSTELLEN " &
                                       ",ISNULL(K.UNTERSCHRIFT,0) UNTERSCHRIFT " &
                                       ",ISNULL(K.VERLASSEREVIER,0) VERLASSEREVIER " &
                                       ",ISNULL(K.AMLIEFERORTANGEKOMMEN,0) AMLIEFERORTANGEKOMMEN " &
                                       ",ISNULL(K.AUFTRAGSENDE,0) AUFTRAGSENDE " &
                                       ",ISNULL(K.TO_EDIT,0) TO_EDIT " &
                                       ",ISNULL(K.TO_LAGERORT,0) TO_LAGERORT " &
                                       ",ISNULL(K.SIN_NEU,0) SIN_NEU " &
                                       ",ISNULL(K.SIN_EDIT,0) SIN_EDIT " &
                                       ",ISNULL(K.SIN_ASSISTENT,0) SIN_ASSISTENT " &
                                       ",ISNULL(K.TO_GALERIE,0) TO_GALERIE " &
                                       ",ISNULL(K.SIN_GALERIE,0) SIN_GALERIE " &
                                       ",ISNULL(K.TDN_GALERIE,0) TDN_GALERIE " &
                                       ",ISNULL(K.KARTE_GEO,0) KARTE_GEO " &
                                       ",ISNULL(K.LFS_PROJECT_ADD_DELETE,0) LFS_PROJECT_ADD_DELETE " &
                                       ",ISNULL(K.TA_PROJECT_ADD_DELETE,0) TA_PROJECT_ADD_DELETE " &
                                       ",ISNULL(K.TDN_GPS_MANUAL,0) TDN_GPS_MANUAL " &
                                       ",ISNULL(K.TDN_REST_CALC,0) TDN_REST_CALC " &
                                       ",ISNULL(K.TO_AUFTRAGSENDE_AUTO,0) TO_AUFTRAGSENDE_AUTO " &
                                       ",ISNULL(K.TO_ZULADEN_FILTER,0) TO_ZULADEN_FILTER " &
                                       ",ISNULL(K.TDN_BLANKO_DECLINE,0) TDN_BLANKO_DECLINE " &
                                       ",ISNULL(K.TDN_STORNO_DECLINE,0) TDN_STORNO_DECLINE " &
                                       ",ISNULL(K.SIN_SPEICHERN_BTN,0) SIN_SPEICHERN_BTN " &
                                       ",ISNULL(K.SIN_LOESCHEN_BTN,0) SIN_LOESCHEN_BTN " &
                                       ",ISNULL(K.TO_SPEICHERN_BTN,0) TO_SPEICHERN_BTN " &
                                       ",ISNULL(K.TO_LOESCHEN_BTN,0) TO_LOESCHEN_BTN " &
                                       ",ISNULL(K.TDN_GPS_FORCE,0) TDN_GPS_FORCE " &
                                       ",ISNULL(K.NEWS_ANZEIGEN,0) NEWS_ANZEIGEN " &
                                       ",ISNULL(K.INFO_ANZEIGEN,0) INFO_ANZEIGEN " &
                                       ",ISNULL(K.TO_VALID,0) TO_VALID " &
                                       ",ISNULL(K.STAPEL_EDIT,0) STAPEL_EDIT " &
                                       ",ISNULL(K.SIN_CERT_EDIT,0) SIN_CERT_EDIT " &
                                       ",ISNULL(K.SIN_CERT_ADD_DELETE,0) SIN_CERT_ADD_DELETE " &
                                       ",ISNULL(K.TO_CERT_EDIT,0) TO_CERT_EDIT " &
                                       ",ISNULL(K.TO_CERT_ADD_DELETE,0) TO_CERT_ADD_DELETE " &
                                       ",ISNULL(K.TDN_CERT_EDIT,0) TDN_CERT_EDIT " &
                                       ",ISNULL(K.TDN_CERT_ADD_DELETE,0) TDN_CERT_ADD_DELETE " &
                                       ",ISNULL(K.TO_SINGLE_TDN,0) TO_SINGLE_TDN " &
                                       ",ISNULL(K.TDN_NUMBER_CENTRAL,0) TDN_NUMBER_CENTRAL " &
                                       ",ISNULL(K.TDN_INHERIT,0) TDN_INHERIT " &
                                       ",ISNULL(K.TO_ARTICLE_EDIT,0) TO_ARTICLE_EDIT " &
                                       ",ISNULL(K.TDN_ARTICLE_EDIT,0) TDN_ARTICLE_EDIT " &
                                       ",ISNULL(K.TDN_ZULADEN_DECLINE,0) TDN_ZULADEN_DECLINE " &
                                       ",ISNULL(K.PRETRANSP_TO_MENGE_IN_TDN,0) PRETRANSP_TO_MENGE_IN_TDN " &
                                       ",ISNULL(K.TDN_KENNZEICHEN_SLIDER,0) TDN_KENNZEICHEN_SLIDER " &
                                       ",ISNULL(K.CNT_VIEW,0) CNT_VIEW " &
                                       ",ISNULL(K.CNT_EDIT,0) CNT_EDIT " &
                                       ",ISNULL(K.CNT_COPY,0) CNT_COPY  " &
                                       ",K.AUFTRAGSBEGINN,K.FAHREINSREVIER   " &
                                       ",K.LFSERSTELLEN, K.UNTERSCHRIFT  " &
                                       ",K.VERLASSEREVIER, K.AMLIEFERORTANGEKOMMEN  " &
                                       ",K.AUFTRAGSENDE  " &
                                       ",ISNULL(K.STORNIERT,0) STORNIERT " &
                                       ",ISNULL(K.ANGENOMMEN,0) ANGENOMMEN " &
                                       ",ISNULL(K.ABGELEHNT,0) ABGELEHNT " &
                                       ",ISNULL(K.UNTERBROCHEN,0) UNTERBROCHEN " &
                                       ",ISNULL(K.ABGEBROCHEN,0) ABGEBROCHEN " &
                                       ",ISNULL(K.STORNIERT_MANUELL,0) STORNIERT_MANUELL " &
                                       ",ISNULL(K.ANGENOMMEN_MANUELL,0) ANGENOMMEN_MANUELL " &
                                       ",ISNULL(K.ABGELEHNT_MANUELL,0) ABGELEHNT_MANUELL " &
                                       ",ISNULL(K.AUFTRAGSBEGINN_MANUELL,0) AUFTRAGSBEGINN_MANUELL " &
                                       ",ISNULL(K.UNTERBROCHEN_MANUELL,0) UNTERBROCHEN_MANUELL " &
                                       ",ISNULL(K.ABGEBROCHEN_MANUELL,0)  ABGEBROCHEN_MANUELL " &
                                       ",ISNULL(K.FAHREINSREVIER_MANUELL,0) FAHREINSREVIER_MANUELL " &
                                       ",ISNULL(K.LFSERSTELLEN_MANUELL,0) LFSERSTELLEN_MANUELL " &
                                       ",ISNULL(K.UNTERSCHRIFT_MANUELL,0) UNTERSCHRIFT_MANUELL " &
                                       ",ISNULL(K.VERLASSEREVIER_MANUELL,0) VERLASSEREVIER_MANUELL " &
                                       ",ISNULL(K.AMLIEFERORTANGEKOMMEN_MANUELL,0) AMLIEFERORTANGEKOMMEN_MANUELL " &
                                       ",ISNULL(K.AUFTRAGSENDE_MANUELL,0) AUFTRAGSENDE_MANUELL " &
                                       ",ISNULL(K.STORNIERT_ONLINE,0) STORNIERT_ONLINE " &
                                       ",ISNULL(K.ANGENOMMEN_ONLINE,0) ANGENOMMEN_ONLINE " &
                                       ",ISNULL(K.ABGELEHNT_ONLINE,0) ABGELEHNT_ONLINE " &
                                       ",ISNULL(K.AUFTRAGSBEGINN_ONLINE,0) AUFTRAGSBEGINN_ONLINE " &
                                       ",ISNULL(K.UNTERBROCHEN_ONLINE,0) UNTERBROCHEN_ONLINE " &
                                       ",ISNULL(K.ABGEBROCHEN_ONLINE,0)  ABGEBROCHEN_ONLINE " &
                                       ",ISNULL(K.FAHREINSREVIER_ONLINE,0) FAHREINSREVIER_ONLINE " &
                                       ",ISNULL(K.LFSERSTELLEN_ONLINE,0) LFSERSTELLEN_ONLINE " &
                                       ",ISNULL(K.UNTERSCHRIFT_ONLINE,0) UNTERSCHRIFT_ONLINE " &
                                       ",ISNULL(K.VERLASSEREVIER_ONLINE,0) VERLASSEREVIER_ONLINE " &
                                       ",ISNULL(K.AMLIEFERORTANGEKOMMEN_ONLINE,0) AMLIEFERORTANGEKOMMEN_ONLINE " &
                                       ",ISNULL(K.AUFTRAGSENDE_ONLINE,0) AUFTRAGSENDE_ONLINE " &
                                       ",K.LOGO_NAME " &
                                       ",K.FARBE_HAUPT " &
                                       ",K.FARBE_HAUPT_TEXT " &
                                       ",K.FARBE_HINTERGRUND " &
                                       ",K.TRANSPORTMITTEL_1 " &
                                       ",ISNULL(K.TRANSPORTMITTEL_1_MANDATORY,0) TRANSPORTMITTEL_1_MANDATORY " &
                                       ",K.TRANSPORTMITTEL_2 " &
                                       ",ISNULL(K.TRANSPORTMITTEL_2_MANDATORY,0) TRANSPORTMITTEL_2_MANDATORY " &
                                       ",K.SQL_COMMAND_ARTIKEL " &
                                       " FROM JALVEVIA_APP_KONFIG_KOPF K " &
                                       "WHERE ID=0" & KopfID)
    End Function

End Class
