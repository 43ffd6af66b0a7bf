' Provides the first address tab of the address form. It loads one address record into its
' editors, fills the lookup lists and switches the editors between view and edit mode for the host
' through IAdrTabControls. Run sets things up in a fixed order: screen texts, actions,
' required-field marks, lookup lists, view mode, then the record itself. Read-only state combines
' the tab's own node permission with the main form's flag. When the host closes the tab, the alert
' it holds is released.
Imports DevExpress.XtraBars.Alerter
Imports Microsoft.Data.SqlClient
Imports LanviVo
Imports DorlaVex
Imports GalleZa
Imports LanreTo
Imports JalviVia
Imports ObraBex
Imports MidetorLocCore

Partial Public Class ucAdr1
    Inherits DevExpress.XtraEditors.XtraUserControl
    Implements IAdrTabControls

#Region "Global"
    ''' <summary>
    ''' The field initializer runs before the constructor body, so these localized strings are
    ''' loaded once for each instance, before InitializeComponent.
    ''' </summary>
    Private ReadOnly ColString As Collection = C_Loc.LoadColString(0, "5349,5350,5367", "")
    Private _Id_Adr As Integer = 0
    Private _IsReadOnly As Boolean = False
    Private _AdrTab As String = ""
    Private _IsChanged As Boolean = False
    Private m_AiToastTerm As String = ""
    Private m_AiToastNearField As Boolean = False
    Private m_AiPrefillRunning As Boolean = False
    Private ReadOnly m_AiFilled As New HashSet(Of String)
#End Region


    ''' <summary>Konstruktor, übernimmt die FormParameter</summary>
    ''' <param name="pfrmParameter">FormParameter für dieses Form</param>
    ''' <remarks></remarks>
    Public Sub New(ByVal pfrmParameter As C_AdrFormParameter)
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        frmParameter = pfrmParameter
        ' Readonly über Knoten-Berechtigung setzen
        _IsReadOnly = C_Rights.IsNodeReadOnly("ADR_TAB_ADRESSE1")
    End Sub

#Region "Properties"

    ''' <summary>ADR-Nr</summary>
    ''' <value>Ist 0, wenn kein Adr direkt verbunden</value>
    ''' <returns>ADR-Nr</returns>
    ''' <remarks></remarks>
    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public Property IdAdr() As Integer Implements IAdrTabControls.IdAdr
        Get
            Return _Id_Adr
        End Get
        Set(ByVal value As Integer)
            _Id_Adr = value
        End Set
    End Property

    ''' <summary>Gibt ReadOnly Flag zurück</summary>
    ''' <value></value>
    ''' <returns>True, kann nicht geändert werden</returns>
    ''' <remarks></remarks>
    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public Property IsReadOnly() As Boolean Implements IAdrTabControls.IsReadOnly
        Set(ByVal value As Boolean)
            _IsReadOnly = value
        End Set
        Get
            ' Because of the Or with the main form's flag, setting this property to False cannot
            ' make the tab editable while IsReadOnlyMain is True. The getter needs frmParameter,
            ' which the constructor assigns.
            Return frmParameter.IsReadOnlyMain Or _IsReadOnly
        End Get
    End Property

    ''' <summary>Tabnamen</summary>
    ''' <value>Name des Tabs</value>
    ''' <returns>Name des Tabs</returns>
    ''' <remarks></remarks>
    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
   Public Property AdrTab() As String Implements IAdrTabControls.AdrTab
        Get
            Return _AdrTab
        End Get
        Set(ByVal value As String)
            _AdrTab = value
        End Set
    End Property

    ''' <summary>Gibt das IsChanged-Flag zurück</summary>
    ''' <remarks>True, es wurden Daten verändert</remarks>
    Public ReadOnly Property IsChanged() As Boolean Implements IAdrTabControls.IsChanged
        Get
            Return _IsChanged
        End Get
    End Property

    ''' <summary>
    ''' Only EnableButtons writes this flag, always as the negation of its argument.
    ''' </summary>
    Dim bolEditMode As Boolean = False
    ''' <summary>Gibt das Ediotmode-Flag zurück True/False</summary>
    ''' <remarks>True, wenn EditMode aktiv</remarks>    
    Public ReadOnly Property IsEditMode() As Boolean Implements IAdrTabControls.IsEditMode
        Get
            Return bolEditMode
        End Get
    End Property

    ''' <summary>ADR-Nr</summary>
    ''' <value>Ist 0, wenn kein Adr direkt verbunden</value>
    ''' <returns>ADR-Nr</returns>
    ''' <remarks></remarks>
    Public ReadOnly Property IdItem() As Integer Implements IAdrTabControls.IdItem
        Get
            ' Returns the same id as IdAdr; the tab has no separate item id.
            Return _Id_Adr
        End Get
    End Property

#End Region

    ''' <summary>Formular anzeigen</summary>
    ''' <remarks></remarks>
    Public Sub Run() Implements IAdrTabControls.Run
        ' Loads the screen texts first, so the tooltip and editor setup below work on localized
        ' controls.
        C_Loc.LoadFormStrings(Me, "ucAdr1", True)

        Dim frmAction As New C_FormAction(Me)
        frmAction.InitCustomActionMenu()
        ' The lambda is evaluated each time the ribbon action runs, so the action uses whatever
        ' IdAdr holds then, not its value during Run.
        frmAction.CustomRibbonAction("ADR", Function() IdAdr)

        ' Marks required fields from the address id and the category type of the current role.
        C_Adr.RefreshEingabePlicht(IdAdr, frmParameter.AdrKatTyp, Me)

        uctJALVEVIAPassword.valuePasswordChar = "*"
        ' One localized message serves as the tooltip for all four e-mail error icons.
        peErrorEmail.ToolTip = C_Loc.MeldungText("FE-G1-64")
        peErrorEmailBM.ToolTip = peErrorEmail.ToolTip
        peErrorEmailRech.ToolTip = peErrorEmail.ToolTip
        peErrorEmailTech.ToolTip = peErrorEmail.ToolTip
        ' The lookup lists are filled before RefreshData assigns ValueID and Value to the same
        ' controls.
        ValueData()
        ' Passing True leaves edit mode off, so the tab opens in view mode.
        EnableButtons(True)
        ' RefreshData looks the row up by the IdAdr property.
        RefreshData(frmParameter.ID_Item)
    End Sub

    ''' <summary>Editierfelder freigeben</summary>
    ''' <param name="Value">TRUE=ändern freigeben</param>
    ''' <remarks></remarks>
    Public Sub EnableButtons(ByVal Value As Boolean) Implements IAdrTabControls.EnableButtons
        ' Value True turns edit mode off and Value False turns it on. The group box and the logo
        ' menu below follow the negated value.
        bolEditMode = Not Value
        'ControlDx
        JalviVia.C_Layout.EnabledGroupBoxDX(Not Value, gcAdresse1)
        ' The logo's context menu is only offered while editing.
        peLogo.Properties.ShowMenu = Not Value 'Erlauben des Foto-DropDowns
    End Sub

    ''' <summary>Inhalte der Auswahllisten laden</summary>    
    ''' <remarks></remarks>
    Public Sub ValueData() Implements IAdrTabControls.ValueData
        ' UNZULASSIG=0 drops rows where it is NULL, because SQL never treats NULL as equal to 0.
        ' The reason list below uses ISNULL(...,0), so it keeps NULL rows.
        C_Comm.uchSQL(uchNationen, "SELECT T_NATIONEN.ID,T_NATIONEN.KURZ_NATIO,T_NATIONEN.LANG FROM T_NATIONEN WHERE T_NATIONEN.UNZULASSIG=0 ORDER BY T_NATIONEN.LDNR")
        C_Comm.uchSQL(uchACLOrg, C_Uni.SQL_ACL_USER_ALL(False))
        C_Comm.uchSQL(uchUnzulassigGrund, "SELECT T_UNZULASSIG_GRUND.ID ,T_UNZULASSIG_GRUND.KURZ, T_UNZULASSIG_GRUND.LANG FROM T_UNZULASSIG_GRUND WHERE ISNULL(T_UNZULASSIG_GRUND.UNZULASSIG,0)=0 ORDER BY T_UNZULASSIG_GRUND.LDNR")

    End Sub

    ''' <summary>Adressdaten laden und in die Felder schreiben</summary>
    ''' <remarks></remarks>
    Public Sub RefreshData(ByVal IdItem As Integer) Implements IAdrTabControls.RefreshData
        ' The stored procedure receives IdAdr as its only parameter, ID_ADR.
        Dim sSQL As String = "midetor_ADR_SEL"
        Dim pa(0) As SqlParameter : pa(0) = C_Data.ParBindInt32("ID_ADR", IdAdr)
        ' Rows(0) is read without checking the row count, so midetor_ADR_SEL must return a row for
        ' IdAdr. An unknown or zero id with no row throws here instead of showing empty fields.
        With C_Data.Table(sSQL, pa).Rows(0)

            ucnNummer.Value = .Item("NUMMER").ToString
            uctMatchCode.Value = .Item("MATCHCODE").ToString
            uctKurzbezeichnung.Value = .Item("KURZBEZEICHNUNG").ToString
            ucrFirma.Value = .Item("FIRMA").ToString
            uctAnrede.Value = .Item("ANREDE").ToString
            uctLeitwegID.Value = .Item("LEITWEG_ID").ToString
            ' DBNull.ToString gives "", so AndAlso stops before the value is converted to Boolean.
            ' A NULL column unticks the box; a stored 1 ticks it.
            uccXRechnungErhalten.ValueChecked = (.Item("XRECH_ERHALTEN").ToString <> "" AndAlso .Item("XRECH_ERHALTEN"))
            uccBelegErhalten.ValueChecked = (.Item("BELEG_ELDAT_ERHALTEN").ToString <> "" AndAlso .Item("BELEG_ELDAT_ERHALTEN"))
            uccBMErhalten.ValueChecked = (.Item("BM_ELDAT_ERHALTEN").ToString <> "" AndAlso .Item("BM_ELDAT_ERHALTEN"))
            uctAkademischerTitel.Value = .Item("AKADEMISCHER_TITEL").ToString
            uctVorName.Value = .Item("VORNAME").ToString
            uctNamenszusatz.Value = .Item("NAMENSZUSATZ").ToString
            uctName.Value = .Item("NAME").ToString
            uctOrtteil.Value = .Item("ORTTEIL").ToString
            uctStrasse.Value = .Item("STRASSE").ToString
            uctPostfach.Value = .Item("POSTFACH").ToString
            uctPLZ.Value = .Item("PLZ").ToString
            uctORT.Value = .Item("ORT").ToString

            ' Each lookup gets its id, short text and long text, so the editor can show the saved
            ' entry without searching its list.
            uchNationen.ValueID = .Item("ID_T_NATIONEN").ToString
            uchNationen.Value = .Item("T_NATIONENKURZ_NATIO").ToString
            uchNationen.ValueLong = .Item("T_NATIONENLANG").ToString

            uchBundesland.ValueID = .Item("ID_T_BUNDESLAND").ToString
            uchBundesland.Value = .Item("T_BUNDESLANDKURZ").ToString
            uchBundesland.ValueLong = .Item("T_BUNDESLANDLANG").ToString

            uchLandkreis.ValueID = .Item("ID_T_LANDKREIS").ToString
            uchLandkreis.Value = .Item("T_LANDKREISNUMMER").ToString
            uchLandkreis.ValueLong = .Item("T_LANDKREISLANG").ToString

            uchGemeinde.ValueID = .Item("ID_T_GEMEINDE").ToString
            uchGemeinde.Value = .Item("T_GEMEINDE_NR").ToString
            uchGemeinde.ValueLong = .Item("T_GEMEINDE_LANG").ToString
            ' Cleared first so that a record without coordinates does not keep the position shown
            ' for the previous record.
            uctGeoPositionLat.Value = ""
            uctGeoPositionLong.Value = ""
            ' Both coordinates must be present. If only one is filled, the fields stay empty.
            If .Item("LATITUDE").ToString <> "" And .Item("LONGITUDE").ToString <> "" Then
                ' Converts the stored pair from the row's own SRID to WGS84, using the
                ' STANDART_SRID option to build the converter. CInt throws if SRID is empty while
                ' coordinates are present.
                Dim pt As GeoPoint = (New C_GeoData(C_Optionen.GetNumber("STANDART_SRID"))).ConvertToWGS84(New GeoPoint(CStr(.Item("LATITUDE")), CStr(.Item("LONGITUDE"))), CInt(.Item("SRID").ToString))
                ' If the conversion returns an empty point, the fields stay blank.
                If Not pt.IsEmpty Then
                    uctGeoPositionLat.Value = CStr(pt.Wgs84_Latit)
                    uctGeoPositionLong.Value = CStr(pt.Wgs84_Longit)
                End If
            End If
            ' Called directly once both fields hold their final values, whether converted or
            ' empty.
            uctGeoPosition_ValueChanged()

            uccUnzulassig.ValueChecked = (.Item("UNZULASSIG").ToString <> "" AndAlso .Item("UNZULASSIG"))
            uchUnzulassigGrund.ValueID = .Item("ID_T_UNZULASSIG_GRUND").ToString
            uchUnzulassigGrund.Value = .Item("T_UNZULASSIG_GRUND_KURZ").ToString
            uchUnzulassigGrund.ValueLong = .Item("T_UNZULASSIG_GRUND_LANG").ToString
            ' Called after the flag and the reason are both set, so the handler sees a consistent
            ' pair.
            uccUnzulassig_ValueChanged()
            ucrBemerkung.Value = .Item("BEMERKUNG").ToString

            uctTelefon.Value = .Item("TELEFON").ToString
            uctTelefonPrivat.Value = .Item("TELEFON_PRIVAT").ToString
            uctTelefonGesch.Value = .Item("TELEFON_GESCH").ToString
            uctTelefax.Value = .Item("TELEFAX").ToString
            uctMobil.Value = .Item("MOBIL").ToString
            uctMobilPrivat.Value = .Item("MOBIL_PRIVAT").ToString
            uctMobilGesch.Value = .Item("MOBIL_GESCH").ToString
            uctEmail.Value = .Item("EMAIL").ToString
            uctEmailTech.Value = .Item("TECH_EMAIL").ToString
            uctEmailRech.Value = .Item("RECHNUNG_EMAIL").ToString
            uctEmailBM.Value = .Item("BM_EMAIL").ToString
            ' An empty stored password skips decryption and leaves the field blank.
            If .Item("JALVEVIA_PASSWORT").ToString = "" Then
                uctJALVEVIAPassword.Value = ""
            Else
                ' The stored value is decrypted with the fixed key and vector arguments, then
                ' shown masked with the "*" character set in Run.
                uctJALVEVIAPassword.Value = C_Password.PasswordDecryptGet(.Item("JALVEVIA_PASSWORT").ToString, "<PASSWORD_KEY>", "<PASSWORD_VECTOR>")
            End If
            uccIstLogistikKoord.ValueChecked = (.Item("IST_LOGISTIKKOORDINATOR").ToString <> "" AndAlso .Item("IST_LOGISTIKKOORDINATOR"))
            uccIstAnlieferung.ValueChecked = (.Item("IST_ANLIEFERBESTAETIGUNG").ToString <> "" AndAlso .Item("IST_ANLIEFERBESTAETIGUNG"))

            uchACLOrg.ValueID = .Item("ID_ACL_ORG").ToString
            uchACLOrg.Value = .Item("ACL_ORGKURZ").ToString
            uchACLOrg.ValueLong = .Item("ACL_ORGLANG").ToString

            ' The raw column value is assigned, so a NULL logo reaches the editor as DBNull.
            peLogo.EditValue = .Item("LOGO")

            'Kategorien der Adresse in der aktuellen Rolle
            itemAdrKategorie = C_AdrItemKategorie.GetAdrKategorie(CStr(IdAdr), frmParameter.AdrKatTyp)

            ' Email-Fehlersymbole nach dem Laden aktualisieren
            ValidateEmails()
        End With
    End Sub

    ''' <summary>Beim Schließen den Hinweis-Alert freigeben</summary>
    ''' <returns>True, Schließen erlaubt</returns>
    Public Function Closing() As Boolean Implements IAdrTabControls.Closing
        ' The null-conditional call means a missing alert is skipped. Setting the field to Nothing
        ' makes a second Closing call a no-op.
        m_AlertAI?.Dispose()
        m_AlertAI = Nothing
        ' Always returns True, so this tab never blocks closing.
        Return True
    End Function

    ''' <summary>Löschen ist in diesem Tab nicht möglich</summary>
    ''' <returns>Immer False</returns>
    Public Function ActionDelete() As Boolean Implements IAdrTabControls.ActionDelete
        ' Always returns False, so the host cannot delete anything through this tab.
        Return False
    End Function

End Class
