' Edits one tab of an address record. The tab covers the delivery address, web and contact fields,
' birth date, payment and delivery methods, debtor and creditor accounts and payment terms, tax
' and registration numbers, VAT, price category, currency, language, map symbol and colours, and
' three RTF report texts. It also holds an editable grid of per-nation rows (nation, UID,
' currency, texts) stored in ADR_FISKALVERTRETUNG. The host calls Run first: it registers the
' lookup queries, then RefreshData loads the address row, the category and the grid, and then
' EnableButtons puts the tab into view mode or edit mode. ActionEdit and ActionEditCancel switch
' between the two modes. ActionSave writes the ADR row, merges the grid rows, and then reloads
' everything through RefreshData. IdAdr, IdAclOrg and itemAdrKategorie are state that the methods
' share.
Option Explicit On

Imports System.ComponentModel
Imports LanviVo.C_Comm
Imports LanviVo.C_Layout
Imports LanviVo.C_Position
Imports LanviVo.C_Rights
Imports LanviVo.C_SharedData
Imports CalbeTra.MySharedFunctions
Imports JalviVia.C_Layout
Imports JalviVia.C_GridDX
Imports WfpLocCore.C_Loc
Imports DorlaVex.C_Data
Imports WfpNGgen.C_Selection

''' <summary>
''' The host drives this tab only through the IAdrTabControls members. The public methods below are
''' those entry points, and the private handlers respond to events from the controls.
''' </summary>
Public Class ucAdr2
    Implements IAdrTabControls
#Region "fields"
    'private variables
    Private _Id_Adr As Integer = 0 'gibt es diese Id (primary key into Database), zeigt die Form den zugehörigen Dateninhalt an
    ''' <summary>
    ''' The IsReadOnly property combines this flag with the host's main read-only flag, so the
    ''' setter can only add restrictions and cannot lift the host's.
    ''' </summary>
    Private _IsReadOnly As Boolean = False 'Variable used to determine if form is in READ-ONLY mode
    Private _AdrTab As String = "" 'Kennzeichnet ob es sich um den Ziel (Main)- oder Quell (Other)-Tab einer Korrespondenz handelt
    Private _IsChanged As Boolean = False 'wird auf true gesetzt, wenn im Formular minimal eingabaen erfolgt sind.
    ''' <summary>
    ''' Filled in Run from the address and added as an access filter to the debtor and creditor
    ''' account lookups. It stays 0 until Run has executed.
    ''' </summary>
    Private IdAclOrg As Integer = 0
    ''' <summary>
    ''' Supplied by the host. It provides the category type, the action name checked in ActionEdit,
    ''' the item id passed to RefreshData, and the main read-only flag.
    ''' </summary>
    Private frmParameter As C_AdrFormParameter
    ''' <summary>
    ''' Assigned at the end of RefreshData. EnableButtons and EnableGrid dereference it, so neither
    ''' may run before the first RefreshData.
    ''' </summary>
    Private itemAdrKategorie As C_AdrItemKategorie
    ''' <summary>
    ''' Text collection loaded once per instance and indexed with the same id strings that appear in
    ''' this list. It supplies grid captions, the row validation message and the symbol dialog
    ''' title.
    ''' </summary>
    Private ReadOnly ColStringGrid As Collection = LoadColString(2, "11,45,265,618,3312,2698,4743,3814")

    'events
    Public Event OnButtonCancelEditClick As IAdrTabControls.OnButtonCancelEditClickEventHandler Implements IAdrTabControls.OnButtonCancelEditClick
    Public Event OnButtonCloseClick As IAdrTabControls.OnButtonCloseClickEventHandler Implements IAdrTabControls.OnButtonCloseClick
    Public Event OnButtonSaveClick As IAdrTabControls.OnButtonSaveClickEventHandler Implements IAdrTabControls.OnButtonSaveClick
    Public Event OnCustomAction As LanreTo.DataAction Implements IAdrTabControls.OnCustomAction

    'constructor
    Public Sub New(ByVal pfrmParameter As C_AdrFormParameter)
        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()
        frmParameter = pfrmParameter
        ' Rights are read once, when the instance is built. Later changes arrive only through the
        ' IsReadOnly setter.
        _IsReadOnly = IsNodeReadOnly("ADR_TAB_ADRESSE2")
    End Sub

    'properties

    'Property to access the ID of the database object that this form displays
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Public Property IdAdr() As Integer Implements IAdrTabControls.IdAdr
        Get
            Return _Id_Adr
        End Get
        Set(ByVal ID As Integer)
            _Id_Adr = ID
        End Set
    End Property

    'Property to access READ-ONLY mode
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Public Property IsReadOnly() As Boolean Implements IAdrTabControls.IsReadOnly
        Get
            ' Or is used on two plain booleans, so the result is True whenever either the host or
            ' this tab is read-only.
            Return frmParameter.IsReadOnlyMain Or _IsReadOnly
        End Get
        Set(ByVal IsReadOnly As Boolean)
            _IsReadOnly = IsReadOnly
        End Set
    End Property

    'Property to access the ID of an element selected in a tab
    Public ReadOnly Property IdItem() As Integer Implements IAdrTabControls.IdItem
        Get
            ' Reports the address id itself, the same value as IdAdr. A focused grid row is not
            ' reported through this property.
            Return _Id_Adr
        End Get
    End Property

    'Property to access whether the form's corresponding object is displayed on the target of a correspondence object ("Main") or the source ("Other")
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Public Property AdrTab() As String Implements IAdrTabControls.AdrTab
        Get
            Return _AdrTab
        End Get
        Set(ByVal strAdrTab As String)
            _AdrTab = strAdrTab
        End Set
    End Property

    'Property that returns TRUE if the form has been changed by the user
    Public ReadOnly Property IsChanged() As Boolean Implements IAdrTabControls.IsChanged
        Get
            Return _IsChanged
        End Get
    End Property

    Public ReadOnly Property IsEditMode As Boolean Implements IAdrTabControls.IsEditMode
        Get
            ' Always False. Edit state is set through EnableButtons and ActionEdit rather than
            ' reported here.
            Return False
        End Get
    End Property
#End Region
    'methods
    Public Sub Run() Implements IAdrTabControls.Run
        ' Loads the localised control texts for this tab before any data is shown.
        LoadFormStrings(Me, "ucAdr2")

        'z.B: für individuelles Menü
        Dim cFA As New C_FormAction(Me)
        cFA.InitCustomActionMenu()
        ' The lambda reads IdAdr each time the ribbon action invokes it, so it sees the current id
        ' rather than the id at setup time.
        cFA.CustomRibbonAction("ADR", Function() IdAdr)

        ' Must run before the account lookups are opened, because their data-source handlers add a
        ' filter built from this value.
        IdAclOrg = C_Adr.getAclOrg_ID(IdAdr)

        ' Applies the mandatory-field marking for this address and category type to the controls
        ' of this tab.
        C_Adr.RefreshEingabePlicht(IdAdr, frmParameter.AdrKatTyp, Me)
        ' The lookup queries are registered first; RefreshData then fills each lookup's id, short
        ' text and long text.
        ValueData()
        ' Besides filling the fields, RefreshData assigns itemAdrKategorie, which the
        ' EnableButtons call below dereferences, so these two calls cannot be swapped.
        RefreshData(frmParameter.ID_Item)
        ' Column widths are fitted only after RefreshData has bound the grid rows, so the widths
        ' reflect the loaded content.
        gvFiskalvertretungData.BestFitColumns()
        ' A new address (IdAdr 0) gets False and opens with its inputs enabled; an existing
        ' address gets True and opens in view mode.
        EnableButtons(IdAdr <> 0)
    End Sub

    ''' <summary>
    ''' Value True means view mode: the group box and colour pickers are disabled and the grid is
    ''' locked. False unlocks them for editing. The report-text tab visibility follows istMandant
    ''' alone, whatever the mode.
    ''' </summary>
    Public Sub EnableButtons(ByVal Value As Boolean) Implements IAdrTabControls.EnableButtons
        EnabledGroupBoxDX(Not Value, gcAdresse2)
        cpeFarbeBackground.Enabled = Not Value
        cpeFarbeText.Enabled = Not Value

        EnableGrid(gvFiskalvertretungData, Value)

        xtcRftInfo.Visible = itemAdrKategorie.istMandant
    End Sub

    ''' <summary>
    ''' Every lookup selects ID, a short column and a long column, ordered by LDNR. Rows flagged
    ''' UNZULASSIG are excluded; ISNULL(...,0) treats a missing flag as allowed. The nations query
    ''' compares UNZULASSIG=0 directly, so a nation with a NULL flag is left out. Delivery modes are
    ''' split by IST_VK and IST_EK, and payment modes by FUR_AUSGANGSRECHNUNG and
    ''' FUR_EINGANGSRECHNUNG.
    ''' </summary>
    Public Sub ValueData() Implements IAdrTabControls.ValueData
        'Befüllung der Hilfefelder (Automatik Teil 1)
        uchSQL(uchLieferart_VK, "SELECT T_LIEFERART.ID, T_LIEFERART.KURZ, T_LIEFERART.LANG FROM T_LIEFERART WHERE ISNULL(T_LIEFERART.UNZULASSIG,0)=0 AND ISNULL(T_LIEFERART.IST_VK,0)=1 ORDER BY T_LIEFERART.LDNR")
        uchSQL(uchLieferart_EK, "SELECT T_LIEFERART.ID, T_LIEFERART.KURZ, T_LIEFERART.LANG FROM T_LIEFERART WHERE ISNULL(T_LIEFERART.UNZULASSIG,0)=0 AND ISNULL(T_LIEFERART.IST_EK,0)=1 ORDER BY T_LIEFERART.LDNR")
        uchSQL(uchNationen_LI, "SELECT T_NATIONEN.ID,T_NATIONEN.KURZ_NATIO,T_NATIONEN.LANG FROM T_NATIONEN WHERE T_NATIONEN.UNZULASSIG=0 ORDER BY T_NATIONEN.LDNR")
        uchSQL(uchMWST, "SELECT T_MWST.ID ,T_MWST.KURZ, T_MWST.LANG FROM T_MWST WHERE ISNULL(T_MWST.UNZULASSIG,0)=0 ORDER BY T_MWST.LDNR")
        uchSQL(uchKatPreise, "SELECT T_KAT_PREISE.ID, T_KAT_PREISE.KURZ, T_KAT_PREISE.LANG FROM T_KAT_PREISE WHERE ISNULL (T_KAT_PREISE.UNZULASSIG,0) = 0 ORDER BY LDNR")
        uchSQL(uchWahrung, "SELECT T_WAEHRUNG.ID, T_WAEHRUNG.KURZ, T_WAEHRUNG.LANG, ISNULL(T_WAEHRUNG.STANDART,0) _STANDART FROM T_WAEHRUNG WHERE ISNULL (T_WAEHRUNG.UNZULASSIG,0) = 0 ORDER BY T_WAEHRUNG.LDNR")
        uchSQL(uchZahlartAusgang, "SELECT T_ZAHLART.ID ,T_ZAHLART.KURZ, T_ZAHLART.LANG FROM T_ZAHLART WHERE ISNULL(T_ZAHLART.UNZULASSIG,0)=0 AND FUR_AUSGANGSRECHNUNG = 1 ORDER BY T_ZAHLART.LDNR")
        uchSQL(uchZahlartEingang, "SELECT T_ZAHLART.ID ,T_ZAHLART.KURZ, T_ZAHLART.LANG FROM T_ZAHLART WHERE ISNULL(T_ZAHLART.UNZULASSIG,0)=0 AND FUR_EINGANGSRECHNUNG = 1 ORDER BY T_ZAHLART.LDNR")
        uchSQL(uchLanguage, C_Uni.SQL_Language())
    End Sub

    ''' <summary>
    ''' Reads the single row returned for IdAdr. Rows(0) assumes the address exists; an empty result
    ''' throws before any control is changed. After filling the controls it reloads the category,
    ''' recomputes the payment-term locks and rebinds the grid.
    ''' </summary>
    Public Sub RefreshData(ByVal IdItem As Integer) Implements IAdrTabControls.RefreshData

        ' The address id is passed as a typed SQL parameter rather than concatenated into the
        ' text.
        With Table("midetor_ADR_SEL", New Microsoft.Data.SqlClient.SqlParameter() {ParBindInt32("ID_ADR", IdAdr)}).Rows(0)

            'Adreszeile 3 = C_Const.AdrZeile3 bis C_Const.AdrZeile4 (Liefer-Adresse)
            uctStrasse_LI.Value = .Item("STRASSE_LI").ToString
            uctPLZ_LI.Value = .Item("PLZ_LI").ToString
            uctORT_LI.Value = .Item("ORT_LI").ToString
            ' Each lookup is filled with its id, short text and long text from the joined columns.
            ' ToString turns DBNull into "", and ActionSave turns "" back into NULL.
            uchNationen_LI.ValueID = .Item("ID_T_NATIONEN_LI").ToString
            uchNationen_LI.Value = .Item("T_NATIONEN_LIKURZ_NATIO").ToString
            uchNationen_LI.ValueLong = .Item("T_NATIONEN_LILANG").ToString

            'Adreszeile 4 = C_Const.AdrZeile4 (Daten zur Fa Anschrift) 
            uctInternet.Value = .Item("INTERNET").ToString
            uctSocialMedia.Value = .Item("SOCIALMEDIA").ToString
            uctVOIP.Value = .Item("VOIP").ToString
            'Geburtsdatum  hinterlegt
            ucdGeburtsDatum.Value = .Item("GEBURTSDATUM")

            uchZahlartAusgang.ValueID = .Item("ID_T_ZAHLART_AUSGANGSRECH").ToString
            uchZahlartAusgang.Value = .Item("T_ZAHLART_AUSGANGSRECH_KURZ").ToString
            uchZahlartAusgang.ValueLong = .Item("T_ZAHLART_AUSGANGSRECH_LANG").ToString
            uchZahlartEingang.ValueID = .Item("ID_T_ZAHLART_EINGANGSRECH").ToString
            uchZahlartEingang.Value = .Item("T_ZAHLART_EINGANGSRECH_KURZ").ToString
            uchZahlartEingang.ValueLong = .Item("T_ZAHLART_EINGANGSRECH_LANG").ToString

            uchLieferart_VK.ValueID = .Item("ID_T_LIEFERART_VK").ToString
            uchLieferart_VK.Value = .Item("LIEFERART_VKKURZ").ToString
            uchLieferart_VK.ValueLong = .Item("LIEFERART_VKLANG").ToString

            uchLieferart_EK.ValueID = .Item("ID_T_LIEFERART_EK").ToString
            uchLieferart_EK.Value = .Item("LIEFERART_EKKURZ").ToString
            uchLieferart_EK.ValueLong = .Item("LIEFERART_EKLANG").ToString

            ' A NULL flag gives "" and short-circuits to False before CBool, which would throw on
            ' DBNull. Any stored value that converts to True checks the box.
            uccIst_KleinMengen.ValueChecked = .Item("IST_KLEINMENGEN").ToString <> "" AndAlso CBool(.Item("IST_KLEINMENGEN"))
            uccMSPO.ValueChecked = .Item("IST_MSPO").ToString <> "" AndAlso CBool(.Item("IST_MSPO"))

            uctNL_Guid_Webfirma.Value = .Item("NL_GUID_WEBFIRMA").ToString
            ucnNL_Id_Webfirma.Value = .Item("NL_ID_WEBFIRMA").ToString

            uchKontoDebitor.ValueID = .Item("ID_KONTO_DEBITOR").ToString
            uchKontoDebitor.Value = .Item("KONTO_DEBITORNUMMER").ToString
            uchKontoDebitor.ValueLong = .Item("KONTO_DEBITORLANG").ToString
            uchKontoKreditor.ValueID = .Item("ID_KONTO_KREDITOR").ToString
            uchKontoKreditor.Value = .Item("KONTO_KREDITORNUMMER").ToString
            uchKontoKreditor.ValueLong = .Item("KONTO_KREDITORLANG").ToString
            uctFibuDebitorKonto.Value = .Item("FIBU_DEBITORKONTO").ToString
            uctFibuKreditorKonto.Value = .Item("FIBU_KREDITORKONTO").ToString

            ucnSkontoTage1.Value = .Item("SKONTOTAGE1").ToString
            ucnSkonto1.Value = .Item("SKONTO1").ToString
            ucnSkontoTage2.Value = .Item("SKONTOTAGE2").ToString
            ucnSkonto2.Value = .Item("SKONTO2").ToString
            ucnNettoTage.Value = .Item("NETTOTAGE").ToString
            ucnNettoTageLong.Text = .Item("T_NETTOTAGELANG").ToString
            ' Tag keeps the id of the chosen T_NETTOTAGE template. It is assigned after Value, so
            ' if setting Value raises ValueChanged (whose handler clears Tag), the loaded id is
            ' still what remains.
            ucnNettoTage.Tag = .Item("ID_T_NETTOTAGE").ToString

            ucnSkontoTage1Kreditor.Value = .Item("SKONTOTAGE1_KREDITOR").ToString
            ucnSkonto1Kreditor.Value = .Item("SKONTO1_KREDITOR").ToString
            ucnSkontoTage2Kreditor.Value = .Item("SKONTOTAGE2_KREDITOR").ToString
            ucnSkonto2Kreditor.Value = .Item("SKONTO2_KREDITOR").ToString
            ucnNettoTageKreditor.Value = .Item("NETTOTAGE_KREDITOR").ToString
            ucnNettoTageKreditorLong.Text = .Item("T_NETTOTAGEKREDITORLANG").ToString
            ' The creditor terms follow the same order: Value first, then the template id in Tag.
            ucnNettoTageKreditor.Tag = .Item("ID_T_NETTOTAGE_KREDITOR").ToString

            uctSteuerNr.Value = .Item("STEUERNUMMER").ToString
            uctUID_Nr.Value = .Item("UID_NUMMER").ToString
            uctDUNS_Nr.Value = .Item("DUNS_NUMMER").ToString
            uctBetriebsnummer.Value = .Item("BETRIEBSNUMMER").ToString
            uchMWST.ValueID = .Item("ID_T_MWST").ToString
            uchMWST.Value = .Item("T_MWST_KURZ").ToString
            uchMWST.ValueLong = .Item("T_MWST_LANG").ToString
            uchKatPreise.ValueID = .Item("ID_T_KAT_PREISE").ToString
            uchKatPreise.Value = .Item("T_KAT_PREISE_KURZ").ToString
            uchKatPreise.ValueLong = .Item("T_KAT_PREISE_LANG").ToString
            uchWahrung.ValueID = .Item("ID_T_WAEHRUNG").ToString
            uchWahrung.Value = .Item("T_WAEHRUNG_KURZ").ToString
            uchWahrung.ValueLong = .Item("T_WAEHRUNG_LANG").ToString

            uctSymbol.Value = .Item("KARTE_SYMBOL").ToString
            ' Colours are stored as HTML colour text such as "#FF8000", which
            ' ColorTranslator.FromHtml parses. An empty value clears the picker, and ActionSave
            ' then writes NULL.
            If .Item("KARTE_FARBE_TEXT").ToString = "" Then
                cpeFarbeText.EditValue = Nothing
            Else
                Dim Color = ColorTranslator.FromHtml(.Item("KARTE_FARBE_TEXT").ToString)
                cpeFarbeText.EditValue = Color
            End If
            If .Item("KARTE_FARBE_HINTERGRUND").ToString = "" Then
                cpeFarbeBackground.EditValue = Nothing
            Else
                Dim Color = ColorTranslator.FromHtml(.Item("KARTE_FARBE_HINTERGRUND").ToString)
                cpeFarbeBackground.EditValue = Color
            End If

            ' LANGUAGE holds a key that getLanguagebyKey resolves. An unknown or empty key returns
            ' Nothing, and then all three lookup parts are cleared.
            Dim Language = C_Uni.getLanguagebyKey(.Item("LANGUAGE").ToString)
            If Language IsNot Nothing Then
                uchLanguage.ValueID = Language.ID
                uchLanguage.Value = Language.Name
                uchLanguage.ValueLong = Language.Tag
            Else
                uchLanguage.ValueID = ""
                uchLanguage.Value = ""
                uchLanguage.ValueLong = ""
            End If
            ' An empty stored text clears the editor through Text instead of passing an empty
            ' string to RtfText. The header and footer texts below follow the same rule.
            If .Item("RTF_BERICHTINFO").ToString = "" Then
                recBerichtInfo.Text = ""
            Else
                recBerichtInfo.RtfText = .Item("RTF_BERICHTINFO").ToString
            End If
            If .Item("RTF_BERICHTINFO_KOPF").ToString = "" Then
                recBerichtInfoKopf.Text = ""
            Else
                recBerichtInfoKopf.RtfText = .Item("RTF_BERICHTINFO_KOPF").ToString
            End If
            If .Item("RTF_BERICHTINFO_FUSS").ToString = "" Then
                recBerichtInfoFuss.Text = ""
            Else
                recBerichtInfoFuss.RtfText = .Item("RTF_BERICHTINFO_FUSS").ToString
            End If
        End With

        ' Re-read on every refresh, so a category change after a save is seen by the next
        ' EnableButtons call.
        itemAdrKategorie = C_AdrItemKategorie.GetAdrKategorie(IdAdr, frmParameter.AdrKatTyp)


        ' The locks depend on the Tags just loaded: a stored template id locks its skonto fields,
        ' and without one, empty skonto day fields lock and blank their percentage fields.
        Locked_Skonto()
        Locked_Skonto2()
        RefreshFiskalvertretung()
    End Sub

#Region "Fiskalvertretung"
    ''' <summary>
    ''' Rebinds the grid to this address's rows. The text "0" &amp; IdAdr turns id 42 into "042", a
    ''' literal that still equals 42, and a new address into "00", which matches no rows. Each
    ''' column is then configured by field name.
    ''' </summary>
    Private Sub RefreshFiskalvertretung()
        gcFiskalvertretungData.DataSource = Table("SELECT ID, LDNR, ID_T_NATIONEN, UID, ID_T_WAEHRUNG, BELEGTEXT, BEMERKUNG FROM ADR_FISKALVERTRETUNG WHERE ID_ADR=0" & IdAdr & " ORDER BY LDNR")
        With gvFiskalvertretungData
            For Index = 0 To .Columns.Count - 1
                Select Case .Columns(Index).FieldName
                    Case "ID"
                        .Columns(Index).Caption = ColStringGrid("11")
                        ' The ID column shows a delete button instead of the key. It cannot
                        ' receive focus or tab stops, so keyboard navigation skips it.
                        .Columns(Index).ColumnEdit = FormatButtonEdit("DELETE", AddressOf DeleteFiskalvertretung)
                        .Columns(Index).OptionsColumn.AllowFocus = False
                        .Columns(Index).OptionsColumn.TabStop = False
                    Case "ID_T_NATIONEN"
                        .Columns(Index).Caption = ColStringGrid("618")
                        Dim SqlTxt As String = "SELECT T_NATIONEN.ID, T_NATIONEN.KURZ_NATIO + ', ' + T_NATIONEN.LANG LANG  FROM T_NATIONEN"
                        ' Unlike the nation lookup in ValueData, this list applies no UNZULASSIG
                        ' filter. It shows "short, long" text for each stored nation id.
                        .Columns(Index).ColumnEdit = FormatLookUpGridEdit(Table(SqlTxt), "LANG")
                    Case "LDNR"
                        .Columns(Index).Caption = ColStringGrid("265")
                        .Columns(Index).ColumnEdit = FormatColNum("#")
                    Case "UID"
                        .Columns(Index).Caption = "UID"
                        .Columns(Index).ColumnEdit = FormatColText(50)
                    Case "ID_T_WAEHRUNG"
                        .Columns(Index).Caption = ColStringGrid("3312")
                        Dim SqlTxt As String = "SELECT T_WAEHRUNG.ID, T_WAEHRUNG.KURZ + ', ' + T_WAEHRUNG.LANG LANG  FROM T_WAEHRUNG WHERE UNZULASSIG = 0 ORDER BY LDNR"
                        ' The currency list does exclude disallowed currencies and shows "short,
                        ' long" text.
                        .Columns(Index).ColumnEdit = FormatLookUpGridEdit(Table(SqlTxt), "LANG")
                    Case "BELEGTEXT"
                        .Columns(Index).Caption = ColStringGrid("4743")
                        .Columns(Index).ColumnEdit = FormatColText(50)
                    Case "BEMERKUNG"
                        .Columns(Index).Caption = ColStringGrid("45")
                        .Columns(Index).ColumnEdit = FormatColText(150)
                    ' Any column outside the handled names is hidden and kept out of the column
                    ' customization form.
                    Case Else
                        .Columns(Index).Visible = False
                        .Columns(Index).OptionsColumn.ShowInCustomizationForm = False
                End Select
            Next
        End With
        gvFiskalvertretungData.ClearGrouping()

        ' The grid finishes initialising with the new data source before the focused-cell
        ' appearance option is set.
        gcFiskalvertretungData.ForceInitialize() 'initialisieren
        gvFiskalvertretungData.OptionsSelection.EnableAppearanceFocusedCell = False
    End Sub

    ''' <summary>
    ''' Wired to the delete button in the ID column. It acts only while the view is editable, which
    ''' EnableGrid ties to edit mode. A negative focused handle is the new-item row still being
    ''' typed, so that entry is cancelled instead of deleted. Otherwise the focused row leaves the
    ''' bound table, and the database follows only when ActionSave calls Save_Ausfuhrende.
    ''' </summary>
    Private Function DeleteFiskalvertretung()
        If gvFiskalvertretungData.OptionsBehavior.Editable Then
            If gvFiskalvertretungData.FocusedRowHandle < 0 Then
                gvFiskalvertretungData.CloseEditor() 'hide the inplaceEditor
                gvFiskalvertretungData.CancelUpdateCurrentRow() 'close the insert
                Return True
            Else
                gvFiskalvertretungData.DeleteRow(gvFiskalvertretungData.FocusedRowHandle)
                Return True
            End If
        End If
    End Function
#End Region

    'Function to call before closing a form
    Public Function Closing() As Boolean Implements IAdrTabControls.Closing
        ' Always True, so this tab never holds up closing.
        Return True
    End Function

    Public Function ActionDelete() As Boolean Implements IAdrTabControls.ActionDelete
        ' Always True; the tab performs no delete work of its own.
        Return True
    End Function

    ''' <summary>
    ''' Returns IdAdr on success and 0 when any step fails. The checks run before any database
    ''' write, so a failed check leaves the stored data unchanged.
    ''' </summary>
    Public Function ActionSave() As Integer Implements IAdrTabControls.ActionSave
        If Not ValidateChildren() Then Return 0
        ' Checks the required fields inside the group box only; the grid rows are checked
        ' separately below.
        If Not RequiredCheckDX("", gcAdresse2) Then Return 0

        ' Commits the value still open in a grid cell editor to its row, so the row validation and
        ' the save both see it.
        gvFiskalvertretungData.PostEditor()

        If uctUID_Nr.Value <> "" Then
            ' Only a non-empty UID is checked. On failure, focus returns to the field so the user
            ' can correct it.
            If Not C_Adr.CheckUID(ParentForm, IdAdr, uctUID_Nr.Value) Then
                uctUID_Nr.Focus()
                Return 0
            End If
        End If

        ' Validates and commits the focused grid row, which raises ValidateRow. A row missing its
        ' nation or UID returns False and stops the save before anything is written.
        If Not gvFiskalvertretungData.UpdateCurrentRow() Then
            Return 0
        End If

        'Konto abfragen, ob es ein  IST_SEPA Zahlart hat

        Dim IsSEPA_Zahlart_Debitor = Table("SELECT ID FROM T_ZAHLART WHERE ID = 0" & uchZahlartAusgang.ValueID & " AND IST_SEPA =1").Rows.Count > 0
        Dim IsSEPA_Zahlart_Kreditor = Table("SELECT ID FROM T_ZAHLART WHERE ID = 0" & uchZahlartEingang.ValueID & " AND IST_SEPA =1").Rows.Count > 0

        ' The UPDATE is assembled as text. Empty text fields become NULL. Other text becomes
        ' N'...' with each quote doubled, so O'Neil is written as N'O''Neil'. Lookup ids are
        ' inserted bare.
        Dim dr As String = "UPDATE ADR SET ID_USERS_ANDERUNG = " & ID_User & ", " &
                                "DATUM_ANDERUNG  = GETDATE(), " &
                                "STRASSE_LI = " & If(uctStrasse_LI.Value = "", "NULL", "N'" & Replace(uctStrasse_LI.Value, "'", "''") & "'") & ", " &
                                "PLZ_LI = " & If(uctPLZ_LI.Value = "", "NULL", "N'" & Replace(uctPLZ_LI.Value, "'", "''") & "'") & ", " &
                                "ORT_LI = " & If(uctORT_LI.Value = "", "NULL", "N'" & Replace(uctORT_LI.Value, "'", "''") & "'") & ", " &
                               "ID_T_NATIONEN_LI = " & IIf(uchNationen_LI.ValueID = "", "NULL", uchNationen_LI.ValueID) & "," &
                               " INTERNET = " & If(uctInternet.Value = "", "NULL", "N'" & Replace(uctInternet.Value, "'", "''") & "'") & ","
        dr &= " SOCIALMEDIA = " & If(uctSocialMedia.Value = "", "NULL", "N'" & Replace(uctSocialMedia.Value, "'", "''") & "'") & ","
        dr &= " VOIP = " & If(uctVOIP.Value = "", "NULL", "N'" & Replace(uctVOIP.Value, "'", "''") & "'") & ","
        ' Numeric fields replace a decimal comma with a point, so "2,5" is written as 2.5.
        ' LANGUAGE stores the displayed Value, which RefreshData maps back through
        ' getLanguagebyKey. An empty colour writes NULL. The final WHERE limits the update to
        ' IdAdr.
        dr &= " GEBURTSDATUM = " & IIf(ucdGeburtsDatum.Value = "", "NULL", CalbeTra.c_format.TransDate_toSQL(ucdGeburtsDatum.Value)) & "," &
                             " ID_T_ZAHLART_AUSGANGSRECH = " & If(uchZahlartAusgang.ValueID = "", "NULL", uchZahlartAusgang.ValueID) & "," &
                             " ID_T_ZAHLART_EINGANGSRECH = " & If(uchZahlartEingang.ValueID = "", "NULL", uchZahlartEingang.ValueID) & "," &
                             " ID_T_LIEFERART_VK = " & If(uchLieferart_VK.ValueID = "", "NULL", uchLieferart_VK.ValueID) & "," &
                             " ID_T_LIEFERART_EK = " & If(uchLieferart_EK.ValueID = "", "NULL", uchLieferart_EK.ValueID) & "," &
                             " IST_KLEINMENGEN = " & If(uccIst_KleinMengen.ValueChecked, 1, 0) & "," &
                             " IST_MSPO = " & If(uccMSPO.ValueChecked, 1, 0) & "," &
                             " NL_ID_WEBFIRMA = " & If(ucnNL_Id_Webfirma.Value = "", "NULL", ucnNL_Id_Webfirma.Value) & "," &
                             " ID_KONTO_DEBITOR = " & If(uchKontoDebitor.ValueID = "", "NULL", uchKontoDebitor.ValueID) & "," &
                             " ID_KONTO_KREDITOR = " & If(uchKontoKreditor.ValueID = "", "NULL", uchKontoKreditor.ValueID) & "," &
                             " FIBU_DEBITORKONTO = " & If(uctFibuDebitorKonto.Value = "", "NULL", "N'" & Replace(uctFibuDebitorKonto.Value, "'", "''") & "'") & "," &
                             " FIBU_KREDITORKONTO = " & If(uctFibuKreditorKonto.Value = "", "NULL", "N'" & Replace(uctFibuKreditorKonto.Value, "'", "''") & "'") & "," &
                             " ID_T_NETTOTAGE = " & If(ucnNettoTage.Tag = "", "NULL", Replace(ucnNettoTage.Tag, ",", ".")) & "," &
                             " SKONTOTAGE1 = " & If(ucnSkontoTage1.Value = "", "NULL", Replace(ucnSkontoTage1.Value, ",", ".")) & "," &
                             " SKONTO1 = " & If(ucnSkonto1.Value = "", "NULL", Replace(ucnSkonto1.Value, ",", ".")) & "," &
                             " SKONTOTAGE2 = " & If(ucnSkontoTage2.Value = "", "NULL", Replace(ucnSkontoTage2.Value, ",", ".")) & "," &
                             " SKONTO2 = " & If(ucnSkonto2.Value = "", "NULL", Replace(ucnSkonto2.Value, ",", ".")) & "," &
                             " NETTOTAGE = " & If(ucnNettoTage.Value = "", "NULL", Replace(ucnNettoTage.Value, ",", ".")) & "," &
                             " ID_T_NETTOTAGE_KREDITOR = " & If(ucnNettoTageKreditor.Tag = "", "NULL", Replace(ucnNettoTageKreditor.Tag, ",", ".")) & "," &
                             " SKONTOTAGE1_KREDITOR = " & If(ucnSkontoTage1Kreditor.Value = "", "NULL", Replace(ucnSkontoTage1Kreditor.Value, ",", ".")) & "," &
                             " SKONTO1_KREDITOR = " & If(ucnSkonto1Kreditor.Value = "", "NULL", Replace(ucnSkonto1Kreditor.Value, ",", ".")) & "," &
                             " SKONTOTAGE2_KREDITOR = " & If(ucnSkontoTage2Kreditor.Value = "", "NULL", Replace(ucnSkontoTage2Kreditor.Value, ",", ".")) & "," &
                             " SKONTO2_KREDITOR = " & If(ucnSkonto2Kreditor.Value = "", "NULL", Replace(ucnSkonto2Kreditor.Value, ",", ".")) & "," &
                             " NETTOTAGE_KREDITOR = " & If(ucnNettoTageKreditor.Value = "", "NULL", Replace(ucnNettoTageKreditor.Value, ",", ".")) & "," &
                             " STEUERNUMMER = " & If(uctSteuerNr.Value = "", "NULL", "N'" & Replace(uctSteuerNr.Value, "'", "''") & "'") & "," &
                             " UID_NUMMER = " & If(uctUID_Nr.Value = "", "NULL", "N'" & Replace(uctUID_Nr.Value, "'", "''") & "'") & "," &
                             " DUNS_NUMMER = " & If(uctDUNS_Nr.Value = "", "NULL", "N'" & Replace(uctDUNS_Nr.Value, "'", "''") & "'") & "," &
                             " BETRIEBSNUMMER = " & If(uctBetriebsnummer.Value = "", "NULL", "N'" & Replace(uctBetriebsnummer.Value, "'", "''") & "'") & "," &
                             " ID_T_MWST = " & If(uchMWST.ValueID = "", "NULL", uchMWST.ValueID) & "," &
                             " ID_T_KAT_PREISE = " & If(uchKatPreise.ValueID = "", "NULL", uchKatPreise.ValueID) & "," &
                             " ID_T_WAEHRUNG = " & If(uchWahrung.ValueID = "", "NULL", uchWahrung.ValueID) & "," &
                             " LANGUAGE = " & If(uchLanguage.ValueID = "", "NULL", "'" & Replace(uchLanguage.Value, "'", "''") & "'") & "," &
                             " KARTE_SYMBOL = " & If(uctSymbol.Value = "", "NULL", "'" & uctSymbol.Value.Replace("'", "''") & "'") & "," &
                             " KARTE_FARBE_TEXT = " & If(cpeFarbeText.Color.IsEmpty, "NULL", "'" & ColorToHEX(cpeFarbeText.Color) & "'") & "," &
                             " KARTE_FARBE_HINTERGRUND = " & If(cpeFarbeBackground.Color.IsEmpty, "NULL", "'" & ColorToHEX(cpeFarbeBackground.Color) & "'") & "," &
                             " IST_BANK_EINZUG = " & If(IsSEPA_Zahlart_Debitor, 1, 0) & "," &
                             " IST_BANK_UEBERW = " & If(IsSEPA_Zahlart_Kreditor, 1, 0) &
                             " WHERE ID = " & IdAdr
        ExecuteSQL(dr)

        ' The grid rows are synchronised after the address row has been written.
        Save_Ausfuhrende()

        ' Set before the custom check, so IsChanged reports True even if that check makes this
        ' method return 0 after both writes have run.
        _IsChanged = True
        ' Runs any custom validation for the saved address. A False result makes ActionSave return
        ' 0 even though both writes have already run.
        If Not C_Adr.RunCustSpeichernPruf(IdAdr, AdrTab) Then Return 0

        ' Returns the tab to view mode and reloads, so the controls show the stored values, with
        ' NULLs shown as empty.
        EnableButtons(True)
        RefreshData(IdAdr)

        ' Custom add-on code runs last, after the reload, and sees the saved state.
        C_Adr.ExecuteCustomAddon(Me, IdAdr, AdrTab, "SAVE")

        Return IdAdr
    End Function

    ''' <summary>
    ''' Makes ADR_FISKALVERTRETUNG for this address match the grid exactly: rows are inserted,
    ''' updated or deleted as needed.
    ''' </summary>
    Private Sub Save_Ausfuhrende()
        ' With no data rows left in the grid, every stored row of the address is deleted; Table is
        ' used here just to execute the statement.
        If gvFiskalvertretungData.DataRowCount = 0 Then
            Table("DELETE FROM ADR_FISKALVERTRETUNG WHERE ID_ADR = 0" & IdAdr)
        Else
            Dim Add As New List(Of String)

            ' RowCount can include handles without a data row, such as the new-item row. Those
            ' handles give Nothing from GetDataRow and are skipped.
            For Index = 0 To gvFiskalvertretungData.RowCount - 1
                Dim RowHandle = gvFiskalvertretungData.GetRowHandle(Index)
                If gvFiskalvertretungData.GetDataRow(RowHandle) Is Nothing Then Continue For
                ' Builds one literal SELECT per grid row. A row added in the grid has an empty ID,
                ' which becomes 0 and matches no stored row. Text values are quoted with doubled
                ' quotes, and lookup ids have any comma replaced by a point.
                Add.Add("SELECT " & If(gvFiskalvertretungData.GetRowCellValue(RowHandle, "ID").ToString = "", "0", Replace(gvFiskalvertretungData.GetRowCellValue(RowHandle, "ID").ToString, "'", "''")) & " AS ID, " &
                                        IdAdr & " AS ID_ADR, " &
                                        If(gvFiskalvertretungData.GetRowCellValue(RowHandle, "LDNR").ToString = "", "NULL", "'" & Replace(gvFiskalvertretungData.GetRowCellValue(RowHandle, "LDNR").ToString, "'", "''") & "'") & " AS LDNR, " &
                                        If(gvFiskalvertretungData.GetRowCellValue(RowHandle, "ID_T_NATIONEN").ToString = "", "NULL", Replace(gvFiskalvertretungData.GetRowCellValue(RowHandle, "ID_T_NATIONEN").ToString, ",", ".")) & " AS ID_T_NATIONEN, " &
                                        If(gvFiskalvertretungData.GetRowCellValue(RowHandle, "UID").ToString = "", "NULL", "'" & Replace(gvFiskalvertretungData.GetRowCellValue(RowHandle, "UID").ToString, "'", "''") & "'") & " AS UID, " &
                                        If(gvFiskalvertretungData.GetRowCellValue(RowHandle, "ID_T_WAEHRUNG").ToString = "", "NULL", Replace(gvFiskalvertretungData.GetRowCellValue(RowHandle, "ID_T_WAEHRUNG").ToString, ",", ".")) & " AS ID_T_WAEHRUNG, " &
                                        If(gvFiskalvertretungData.GetRowCellValue(RowHandle, "BELEGTEXT").ToString = "", "NULL", "'" & Replace(gvFiskalvertretungData.GetRowCellValue(RowHandle, "BELEGTEXT").ToString, "'", "''") & "'") & " AS BELEGTEXT, " &
                                        If(gvFiskalvertretungData.GetRowCellValue(RowHandle, "BEMERKUNG").ToString = "", "NULL", "'" & Replace(gvFiskalvertretungData.GetRowCellValue(RowHandle, "BEMERKUNG").ToString, "'", "''") & "'") & " AS BEMERKUNG, " &
                                        ID_User & " AS ID_USERS, " &
                                        ID_User & " AS ID_USERS_ANDERUNG, " &
                                        "GETDATE() AS DATUM, " &
                                        "GETDATE() AS DATUM_ANDERUNG")
            Next

            ' Guards against an empty list, which would leave the USING clause without a source.
            If Add.Count > 0 Then
                Dim addText = String.Join(" UNION ALL ", Add.ToList)

                ' The CTE restricts the MERGE target to this address, so the NOT MATCHED BY Source
                ' branch deletes only this address's rows. For example, with IDs 5 and 7 stored
                ' and the grid holding 5 plus a new row: 5 is updated, the new row (ID 0) is
                ' inserted and 7 is deleted.
                Dim SQLTxt As String = "WITH T AS ( " &
                                            "SELECT ID, ID_ADR, LDNR, ID_T_NATIONEN, UID, ID_T_WAEHRUNG, BELEGTEXT, BEMERKUNG, ID_USERS, ID_USERS_ANDERUNG, DATUM, DATUM_ANDERUNG " &
                                            "FROM ADR_FISKALVERTRETUNG " &
                                            "WHERE ID_ADR = 0" & IdAdr &
                                        " ) " &
                                        "MERGE T AS target " &
                                        "USING ( " & addText & " ) AS Source ON (target.ID_ADR = Source.ID_ADR AND target.ID = Source.ID) " &
                                        "WHEN NOT MATCHED BY target " &
                                            "THEN INSERT (ID_ADR, LDNR, ID_T_NATIONEN, UID, ID_T_WAEHRUNG, BELEGTEXT, BEMERKUNG, ID_USERS, ID_USERS_ANDERUNG, DATUM, DATUM_ANDERUNG) VALUES (Source.ID_ADR, Source.LDNR, Source.ID_T_NATIONEN, Source.UID, Source.ID_T_WAEHRUNG, Source.BELEGTEXT, Source.BEMERKUNG, Source.ID_USERS, Source.ID_USERS_ANDERUNG, Source.DATUM, Source.DATUM_ANDERUNG) " &
                                        "WHEN MATCHED THEN " &
                                            "UPDATE SET " &
                                                "target.ID_T_NATIONEN = Source.ID_T_NATIONEN, " &
                                                "target.LDNR = Source.LDNR, " &
                                                "target.UID = Source.UID, " &
                                                "target.ID_T_WAEHRUNG = Source.ID_T_WAEHRUNG, " &
                                                "target.BELEGTEXT = Source.BELEGTEXT, " &
                                                "target.BEMERKUNG = Source.BEMERKUNG, " &
                                                "target.ID_USERS_ANDERUNG = " & ID_User & ", " &
                                                "target.DATUM_ANDERUNG = GETDATE() " &
                                        "WHEN NOT MATCHED BY Source THEN DELETE;"
                ExecuteSQL(SQLTxt)
            End If
        End If
    End Sub

    ''' <summary>
    ''' An existing record runs its custom EDIT add-on first. Then the tab switches to edit mode.
    ''' For the NEW action, an empty currency gets its default value before the cursor is placed in
    ''' the first field.
    ''' </summary>
    Public Function ActionEdit(ByVal isNew As Boolean) As Boolean Implements IAdrTabControls.ActionEdit
        If Not isNew Then C_Adr.ExecuteCustomAddon(Me, IdAdr, AdrTab, "EDIT")
        EnableButtons(False)

        If frmParameter.ActionName = "NEW" AndAlso uchWahrung.Value = "" Then uchWahrung.ValueFillDefault()
        uctStrasse_LI.Focus()
        Return True
    End Function

    ''' <summary>
    ''' Discards unsaved input by returning to view mode and reloading the stored row, grid
    ''' included.
    ''' </summary>
    Public Sub ActionEditCancel() Implements IAdrTabControls.ActionEditCancel
        EnableButtons(True)
        RefreshData(IdAdr)
    End Sub
    ''' <summary>
    ''' Double-clicking the net-days field opens the same template picker as its Ctrl key.
    ''' </summary>
    Private Sub ucnNettoTage_DoubleClick(sender As Object, e As EventArgs) Handles ucnNettoTage.DoubleClick
        ucnNettoTage_ValuePressCtrl()
    End Sub
    ''' <summary>
    ''' Lets the user pick a T_NETTOTAGE template, with the current Tag preselected and column
    ''' titles taken from the field captions. After confirmation it copies the net days, description
    ''' and both skonto pairs, and the template id goes into Tag. The locks are recomputed whether
    ''' or not a template was chosen.
    ''' </summary>
    Private Sub ucnNettoTage_ValuePressCtrl() Handles ucnNettoTage.ValuePressCtrl
        Dim SprachColString As Collection = LoadColString(0, "264")

        Dim SQLText As String = "SELECT ID, NETTOTAGE as '" & ucnNettoTage.ValueCaption & "', LANG as '" & SprachColString("264") & "', SKONTOTAGE1 as '" & ucnSkontoTage1.ValueCaption & "', SKONTO1 as '" & ucnSkonto1.ValueCaption & "', " &
            "SKONTOTAGE2 as '" & ucnSkontoTage2.ValueCaption & "', SKONTO2 as '" & ucnSkonto2.ValueCaption & "', NETTOTAGE as '" & ucnNettoTage.ValueCaption & "'" &
            " FROM T_NETTOTAGE" &
            " WHERE ISNULL(UNZULASSIG,0) = 0 ORDER BY LDNR "
        ' An empty Tag gives "0", so nothing is preselected; Tag "12" gives "012", which is 12.
        Dim idzahlart As Integer = CInt("0" & ucnNettoTage.Tag)
        If LanviVo.C_Position.GridHelp(Me.ParentForm, ucnNettoTage.ValueCaption, idzahlart, SQLText) Then
            ' idzahlart is read again after GridHelp returns. Rows(0) assumes that id still exists
            ' in T_NETTOTAGE.
            Dim Data = Table("SELECT ID, NETTOTAGE,SKONTOTAGE1, SKONTO1, SKONTOTAGE2, SKONTO2,LANG FROM T_NETTOTAGE WHERE ID = " & idzahlart)
            ucnNettoTage.Tag = Data.Rows(0)("ID").ToString
            ucnNettoTage.Value = Data.Rows(0)("NETTOTAGE").ToString
            ucnNettoTageLong.Text = Data.Rows(0)("LANG").ToString
            ucnSkontoTage1.Value = Data.Rows(0)("SKONTOTAGE1").ToString
            ucnSkonto1.Value = Data.Rows(0)("SKONTO1").ToString
            ucnSkontoTage2.Value = Data.Rows(0)("SKONTOTAGE2").ToString
            ucnSkonto2.Value = Data.Rows(0)("SKONTO2").ToString
        End If
        Locked_Skonto()
    End Sub
    ''' <summary>
    ''' The skonto percentage lock follows its day field, so it is recomputed whenever a day field
    ''' changes.
    ''' </summary>
    Private Sub ucnSkontoTage_ValueChanged() Handles ucnSkontoTage1.ValueChanged, ucnSkontoTage2.ValueChanged
        Locked_Skonto()
    End Sub
    ''' <summary>
    ''' Typing net days by hand detaches the field from its template. Tag and description are
    ''' cleared, ActionSave writes NULL for ID_T_NETTOTAGE, and the skonto fields unlock.
    ''' </summary>
    Private Sub ucnNettoTage_ValueChanged() Handles ucnNettoTage.ValueChanged
        ucnNettoTage.Tag = ""
        ucnNettoTageLong.Text = ""
        Locked_Skonto()
    End Sub
    ''' <summary>
    ''' Debtor accounts are the allowed T_KONTO rows with KONTOART=1, filtered by the organisation
    ''' id that Run loaded.
    ''' </summary>
    Private Sub uchKontoDebitor_ValueDataSource() Handles uchKontoDebitor.ValueDataSource
        uchSQL(uchKontoDebitor, "SELECT T_KONTO.ID,T_KONTO.NUMMER,T_KONTO.LANG " &
                "FROM T_KONTO " &
                "WHERE T_KONTO.UNZULASSIG=0 " &
                "AND KONTOART=1 " &
                ACL_ORG("T_KONTO", 0 & IdAclOrg) &
                " ORDER BY T_KONTO.LDNR")
    End Sub
    ''' <summary>
    ''' Creditor accounts use the same query with KONTOART=2.
    ''' </summary>
    Private Sub uchKontoKreditor_ValueDataSource() Handles uchKontoKreditor.ValueDataSource
        uchSQL(uchKontoKreditor, "SELECT T_KONTO.ID,T_KONTO.NUMMER,T_KONTO.LANG " &
                "FROM T_KONTO " &
                "WHERE T_KONTO.UNZULASSIG=0 " &
                "AND KONTOART=2 " &
                ACL_ORG("T_KONTO", 0 & IdAclOrg) &
                " ORDER BY T_KONTO.LDNR")
    End Sub

    ''' <summary>
    ''' Builds the text that RefreshData later parses. For example, R=255, G=128, B=0 gives
    ''' "#FF8000"; the alpha channel is dropped.
    ''' </summary>
    Private Function ColorToHEX(ByVal c As Color) As String
        Try
            Return "#" & c.R.ToString("X2") & c.G.ToString("X2") & c.B.ToString("X2")
        Catch ex As Exception
            Return "NULL"
        End Try
    End Function
    ''' <summary>
    ''' With a template in Tag, all four skonto fields are locked and keep the template's values.
    ''' Without one, each day field stays editable, and each percentage field is locked and blanked
    ''' while its day field is empty. For example, Tag "" with SkontoTage1 "" locks Skonto1 and
    ''' clears it; SkontoTage1 "14" unlocks it.
    ''' </summary>
    Private Sub Locked_Skonto()
        ucnSkontoTage1.ValueLock = ucnNettoTage.Tag <> ""
        ucnSkontoTage2.ValueLock = ucnNettoTage.Tag <> ""

        ucnSkonto1.ValueLock = ucnNettoTage.Tag <> "" OrElse ucnSkontoTage1.Value = ""
        If ucnSkonto1.ValueLock AndAlso ucnNettoTage.Tag = "" Then ucnSkonto1.Value = ""
        ucnSkonto2.ValueLock = ucnNettoTage.Tag <> "" OrElse ucnSkontoTage2.Value = ""
        If ucnSkonto2.ValueLock AndAlso ucnNettoTage.Tag = "" Then ucnSkonto2.Value = ""
    End Sub
    ''' <summary>
    ''' Applies the same locking rules to the creditor terms, driven by the creditor net-days Tag.
    ''' </summary>
    Private Sub Locked_Skonto2()
        ucnSkontoTage1Kreditor.ValueLock = ucnNettoTageKreditor.Tag <> ""
        ucnSkontoTage2Kreditor.ValueLock = ucnNettoTageKreditor.Tag <> ""

        ucnSkonto1Kreditor.ValueLock = ucnNettoTageKreditor.Tag <> "" OrElse ucnSkontoTage1Kreditor.Value = ""
        If ucnSkonto1Kreditor.ValueLock AndAlso ucnNettoTageKreditor.Tag = "" Then ucnSkonto1Kreditor.Value = ""
        ucnSkonto2Kreditor.ValueLock = ucnNettoTageKreditor.Tag <> "" OrElse ucnSkontoTage2Kreditor.Value = ""
        If ucnSkonto2Kreditor.ValueLock AndAlso ucnNettoTageKreditor.Tag = "" Then ucnSkonto2Kreditor.Value = ""
    End Sub

    ''' <summary>
    ''' Both creditor day fields recompute the creditor locks when they change.
    ''' </summary>
    Private Sub ucnSkontoTage1Kreditor_ValueChanged() Handles ucnSkontoTage1Kreditor.ValueChanged, ucnSkontoTage2Kreditor.ValueChanged
        Locked_Skonto2()
    End Sub
    Private Sub ucnNettoTageKreditor_DoubleClick(sender As Object, e As EventArgs) Handles ucnNettoTageKreditor.DoubleClick
        ucnNettoTageKreditor_ValuePressCtrl()
    End Sub
    ''' <summary>
    ''' Creditor counterpart of the template picker: it loads the same T_NETTOTAGE columns into the
    ''' creditor fields and then recomputes the creditor locks.
    ''' </summary>
    Private Sub ucnNettoTageKreditor_ValuePressCtrl() Handles ucnNettoTageKreditor.ValuePressCtrl
        Dim SprachColString As Collection = LoadColString(0, "264")
        Dim SQLText As String = "SELECT ID, NETTOTAGE AS '" & ucnNettoTageKreditor.ValueCaption & "', LANG as '" & SprachColString("264") & "', " &
            "SKONTOTAGE1 as '" & ucnSkontoTage1Kreditor.ValueCaption & "', SKONTO1 as '" & ucnSkonto1Kreditor.ValueCaption & "', " &
            "SKONTOTAGE2 as '" & ucnSkontoTage2Kreditor.ValueCaption & "', SKONTO2 as '" & ucnSkonto2Kreditor.ValueCaption & "', NETTOTAGE as '" & ucnNettoTageKreditor.ValueCaption & "'" &
            " FROM T_NETTOTAGE" &
            " WHERE ISNULL(UNZULASSIG,0) = 0 ORDER BY LDNR "
        ' An empty Tag again gives 0, which means nothing is preselected.
        Dim idzahlart As Integer = CInt("0" & ucnNettoTageKreditor.Tag)
        If LanviVo.C_Position.GridHelp(Me.ParentForm, ucnNettoTageKreditor.ValueCaption, idzahlart, SQLText) Then
            Dim Data = Table("SELECT ID, NETTOTAGE,SKONTOTAGE1, SKONTO1, SKONTOTAGE2, SKONTO2,LANG FROM T_NETTOTAGE WHERE ID = " & idzahlart)
            ucnNettoTageKreditor.Tag = Data.Rows(0)("ID").ToString
            ucnNettoTageKreditor.Value = Data.Rows(0)("NETTOTAGE").ToString
            ucnNettoTageKreditorLong.Text = Data.Rows(0)("LANG").ToString
            ucnSkontoTage1Kreditor.Value = Data.Rows(0)("SKONTOTAGE1").ToString
            ucnSkonto1Kreditor.Value = Data.Rows(0)("SKONTO1").ToString
            ucnSkontoTage2Kreditor.Value = Data.Rows(0)("SKONTOTAGE2").ToString
            ucnSkonto2Kreditor.Value = Data.Rows(0)("SKONTO2").ToString
        End If
        Locked_Skonto2()
    End Sub
    ''' <summary>
    ''' Manual entry detaches the creditor terms from their template in the same way as for the
    ''' debtor terms.
    ''' </summary>
    Private Sub ucnNettoTageKreditor_ValueChanged() Handles ucnNettoTageKreditor.ValueChanged
        ucnNettoTageKreditor.Tag = ""
        ucnNettoTageKreditorLong.Text = ""
        Locked_Skonto2()
    End Sub


    ''' <summary>
    ''' pValue True locks the view: sorting is allowed, editing is off and no new-item row is shown.
    ''' Categories other than "ORGEI" are forced to True, so only that category can edit the grid,
    ''' and only in edit mode.
    ''' </summary>
    Private Sub EnableGrid(gv As DevExpress.XtraGrid.Views.Grid.GridView, pValue As Boolean)
        If itemAdrKategorie.AdrKatTyp <> "ORGEI" Then
            pValue = True
        End If
        gv.OptionsCustomization.AllowSort = pValue
        gv.OptionsBehavior.Editable = Not pValue

        gv.OptionsView.NewItemRowPosition = If(pValue, DevExpress.XtraGrid.Views.Grid.NewItemRowPosition.None, DevExpress.XtraGrid.Views.Grid.NewItemRowPosition.Bottom)

        ' The ID column's delete button follows the same lock, so rows can be removed only while
        ' the grid is editable.
        If gv.Columns("ID") IsNot Nothing Then
            With gv.Columns("ID")
                .OptionsColumn.AllowEdit = Not pValue
                .OptionsColumn.AllowFocus = Not pValue
                .OptionsColumn.ReadOnly = Not pValue
                If gv.Columns("ID").ColumnEdit IsNot Nothing AndAlso TypeOf (gv.Columns("ID").ColumnEdit) Is DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit Then
                    CType(gv.Columns("ID").ColumnEdit, DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit).Buttons(0).Enabled = Not pValue
                End If
            End With
        End If
    End Sub
    ''' <summary>
    ''' Raised for the focused row when it is committed, as ActionSave does through
    ''' UpdateCurrentRow. An invalid row keeps the view on that row with the error shown.
    ''' </summary>
    Private Sub gvFiskalvertretungData_ValidateRow(sender As Object, e As DevExpress.XtraGrid.Views.Base.ValidateRowEventArgs) Handles gvFiskalvertretungData.ValidateRow
        e.Valid = ValidRow_Fiskalvertretung(e.RowHandle)
    End Sub

    ''' <summary>
    ''' Nation and UID are both required. Every empty one gets the error text, so a row missing both
    ''' shows two errors, not just the first one found.
    ''' </summary>
    Private Function ValidRow_Fiskalvertretung(rowIndex As Integer) As Boolean
        Dim isValid As Boolean = True
        With gvFiskalvertretungData
            For Index = 0 To .Columns.Count - 1
                Select Case .Columns(Index).FieldName
                    Case "ID_T_NATIONEN"
                        If .GetRowCellValue(rowIndex, .Columns(Index).FieldName) Is Nothing OrElse .GetRowCellValue(rowIndex, .Columns(Index).FieldName).ToString = "" Then
                            .SetColumnError(.Columns(Index), ColStringGrid("2698"))
                            isValid = False
                        End If
                    Case "UID"
                        If .GetRowCellValue(rowIndex, .Columns(Index).FieldName) Is Nothing OrElse .GetRowCellValue(rowIndex, .Columns(Index).FieldName).ToString = "" Then
                            .SetColumnError(.Columns(Index), ColStringGrid("2698"))
                            isValid = False
                        End If
                End Select
            Next

        End With
        Return isValid
    End Function

    ''' <summary>
    ''' Opens the symbol picker in a dialog. The field changes only on OK, and the picker control is
    ''' disposed on both outcomes.
    ''' </summary>
    Private Sub uctSymbol_ValuePressCtrl() Handles uctSymbol.ValuePressCtrl
        Dim ctrl As New GeoElementSymbolControl
        If DevExpress.XtraEditors.XtraDialog.Show(ctrl, ColStringGrid("3814"), MessageBoxButtons.OKCancel) = Windows.Forms.DialogResult.OK Then
            uctSymbol.Value = ctrl.GetSymbolType
        End If
        ctrl.Dispose()
    End Sub
End Class
