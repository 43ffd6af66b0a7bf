' A modal dialog shows and edits the header of one stock booking. Run copies the header and stock
' IDs into form state and loads the stock's short name. It then registers a ribbon action and
' fills the header fields and the grid. It sets the buttons according to whether a header already
' exists, and blocks in ShowDialog. RefreshHabKopf reads IdLagerBuchungKopf, so Run must set that
' ID before the refresh calls. A zero ID means a new header. Run's return value is bolChange, and
' its ByRef argument gets the header ID as it stands when the dialog closes.
Imports JalviVia
Imports LanviVo
Imports ObraBex
Imports DorlaVex
Imports WfpLocCore
Imports CalneRio
Imports LanviVo.C_Position
Imports JalviVia.C_Layout
Imports CalneRio.C_Menu

Partial Public Class F_Lager_Kopf
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' Result flag of Run. It is cleared at the start of Run and cleared again just before
    ''' ShowDialog, so only changes made while the dialog is open are reported.
    ''' </summary>
    Private bolChange As Boolean = False
    ''' <summary>
    ''' Read-only mode only affects the edit button. EnableButtons keeps it disabled whenever this
    ''' is True, even for an existing header.
    ''' </summary>
    Private bolReadOnly As Boolean = False

    ''' <summary>
    ''' Built once per form instance when the field initializer runs, before the constructor body.
    ''' </summary>
    Private ReadOnly ColString As Collection = LoadColString(2, "3995, 4001, 4002, 4003, 4005, 4008, 4017, 4030", "")

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' pIdLagerBuchungKopf goes in as an existing header ID, or 0 for a new one. It comes back with
    ''' whatever IdLagerBuchungKopf holds after the dialog closes. The function returns whether
    ''' anything changed.
    ''' </summary>
    Public Function Run(ByRef pIdLagerBuchungKopf As Integer, pIdT_Lager As Integer, pReadOnly As Boolean) As Boolean
        C_Loc.LoadFormStrings(Me, True)
        IdLagerBuchungKopf = pIdLagerBuchungKopf
        IdT_Lager = pIdT_Lager
        bolReadOnly = pReadOnly
        bolChange = False

        ' The stock ID must exist, because Rows(0) is read without a row count check. Only the
        ' first column, KURZ, is used here.
        Dim dt As DataTable = C_Data.Table("SELECT KURZ,IST_HAB_AUSWAHL FROM T_LAGER WHERE ID = " & IdT_Lager)
        uctLager.Value = dt.Rows(0).Item(0).ToString
        dt = Nothing

        Dim f As New CalneRio.C_FormAction(Me)
        f.InitCustomActionMenu()
        ' Registers GetSelectedIDs as the callback for the custom ribbon action under this key.
        ' The action can then ask the form for the current header ID.
        f.CustomRibbonAction("LAGERBUCHUNG_KOPF", AddressOf GetSelectedIDs)

        RefreshHabKopf()
        RefreshGrid()
        ' An existing header opens in view mode, with fields locked and edit available. A new
        ' header (ID 0) opens directly in edit mode.
        EnableButtons(IdLagerBuchungKopf <> 0)

        LoadFormDX(Me, {gcLager})
        ' Reset a second time so that anything set during loading and layout restore is not
        ' reported as a user change.
        bolChange = False
        ShowDialog()

        ' Runs only after the modal dialog has closed. This hands the possibly updated header ID
        ' back through the ByRef argument.
        pIdLagerBuchungKopf = IdLagerBuchungKopf
        Return bolChange

    End Function

    ''' <summary>
    ''' The Integer ID is converted implicitly to a String. For example, 42 gives "42", and an
    ''' unsaved header gives "0".
    ''' </summary>
    Public Function GetSelectedIDs() As String
        Return IdLagerBuchungKopf
    End Function

    ''' <summary>
    ''' pValue True means view mode: the header groups are disabled, save and cancel are off, and
    ''' export, print, add, delete and close are on. False is the reverse. For example, an existing
    ''' header opened read-only gets pValue True, so bbiBearbeiten ends up False.
    ''' </summary>
    Private Sub EnableButtons(pValue As Boolean)
        EnabledGroupBoxDX(Not pValue, gcLagerKopf)
        EnabledGroupBoxDX(Not pValue, gcReltable)
        bbiBearbeiten.Enabled = pValue AndAlso Not bolReadOnly

        bbiSpeichern.Enabled = Not pValue
        bbiSpeichernClose.Enabled = Not pValue
        bbiAbbrechen.Enabled = Not pValue
        bbiExport.Enabled = pValue
        bbiPrintPreview.Enabled = pValue
        sbAdd.Enabled = pValue
        sbDel.Enabled = pValue

        ' The grid stays editable in both modes. Only the header groups are switched.
        gvLager.OptionsBehavior.Editable = True

        gvLager.OptionsSelection.EnableAppearanceFocusedCell = True
        gvLager.OptionsSelection.EnableAppearanceFocusedRow = False
        bbiClose.Enabled = pValue

        ' Ribbon visibility is applied after all Enabled flags have been set.
        SetRibbonObjectVisibility(RibbonControl)
    End Sub

    Private Sub RefreshHabKopf()
        Dim dt As DataTable
        Dim dr As DataRow
        ' Reads a single header by ID. LEFT JOINs keep the row even when a related table entry or
        ' address is missing; those columns then come back as DBNull. ISNULL turns missing bit
        ' flags into 0.
        dt = C_Data.Table("SELECT LAGERBUCHUNG_KOPF.ID_ACL,LAGERBUCHUNG_KOPF.BESCHREIBUNG,LAGERBUCHUNG_KOPF.DATUM_BUCHUNG,LAGERBUCHUNG_KOPF.ID_T_RELTABLE1,T_RELTABLE1.KURZ AS T_RELTABLE1_KURZ, T_RELTABLE1.LANG AS T_RELTABLE1_LANG,LAGERBUCHUNG_KOPF.ID_T_RELTABLE2,T_RELTABLE2.KURZ AS T_RELTABLE2_KURZ, T_RELTABLE2.LANG AS T_RELTABLE2_LANG,LAGERBUCHUNG_KOPF.ID_T_RELTABLE3,T_RELTABLE3.KURZ AS T_RELTABLE3_KURZ, T_RELTABLE3.LANG AS T_RELTABLE3_LANG,LAGERBUCHUNG_KOPF.ID_T_RELTABLE4,T_RELTABLE4.KURZ AS T_RELTABLE4_KURZ, T_RELTABLE4.LANG AS T_RELTABLE4_LANG,LAGERBUCHUNG_KOPF.ID_T_RELTABLE5,T_RELTABLE5.KURZ AS T_RELTABLE5_KURZ, T_RELTABLE5.LANG AS T_RELTABLE5_LANG,LAGERBUCHUNG_KOPF.ID_ADR_FREE1,ADR1.NUMMER ADR1NUMMER,ADR1.KURZBEZEICHNUNG ADR1KURZBEZEICHNUNG,LAGERBUCHUNG_KOPF.ID_ADR_FREE2,ADR2.NUMMER ADR2NUMMER,ADR2.KURZBEZEICHNUNG ADR2KURZBEZEICHNUNG,LAGERBUCHUNG_KOPF.ID_ADR_FREE3,ADR3.NUMMER ADR3NUMMER,ADR3.KURZBEZEICHNUNG ADR3KURZBEZEICHNUNG,LAGERBUCHUNG_KOPF.ID_ADR_FREE4,ADR4.NUMMER ADR4NUMMER,ADR4.KURZBEZEICHNUNG ADR4KURZBEZEICHNUNG,LAGERBUCHUNG_KOPF.ID_ADR_FREE5,ADR5.NUMMER ADR5NUMMER,ADR5.KURZBEZEICHNUNG ADR5KURZBEZEICHNUNG,LAGERBUCHUNG_KOPF.FREIDATUM1,LAGERBUCHUNG_KOPF.FREIDATUM2,LAGERBUCHUNG_KOPF.FREIDATUM3,LAGERBUCHUNG_KOPF.FREIDATUM4,LAGERBUCHUNG_KOPF.FREIDATUM5,LAGERBUCHUNG_KOPF.FREITEXT1,LAGERBUCHUNG_KOPF.FREITEXT2,LAGERBUCHUNG_KOPF.FREITEXT3,LAGERBUCHUNG_KOPF.FREITEXT4,LAGERBUCHUNG_KOPF.FREITEXT5,LAGERBUCHUNG_KOPF.FREINUM1,LAGERBUCHUNG_KOPF.FREINUM2,LAGERBUCHUNG_KOPF.FREINUM3,LAGERBUCHUNG_KOPF.FREINUM4,LAGERBUCHUNG_KOPF.FREINUM5,ISNULL(LAGERBUCHUNG_KOPF.FREIBIT1,0) FREIBIT1,ISNULL(LAGERBUCHUNG_KOPF.FREIBIT2,0) FREIBIT2,ISNULL(LAGERBUCHUNG_KOPF.FREIBIT3,0) FREIBIT3,ISNULL(LAGERBUCHUNG_KOPF.FREIBIT4,0) FREIBIT4,ISNULL(LAGERBUCHUNG_KOPF.FREIBIT5,0) FREIBIT5 FROM LAGERBUCHUNG_KOPF LEFT JOIN ACL ON ACL.ID = LAGERBUCHUNG_KOPF.ID_ACL LEFT JOIN T_RELTABLE T_RELTABLE1 ON T_RELTABLE1.ID = LAGERBUCHUNG_KOPF.ID_T_RELTABLE1 LEFT JOIN T_RELTABLE T_RELTABLE2 ON T_RELTABLE2.ID = LAGERBUCHUNG_KOPF.ID_T_RELTABLE2 LEFT JOIN T_RELTABLE T_RELTABLE3 ON T_RELTABLE3.ID = LAGERBUCHUNG_KOPF.ID_T_RELTABLE3 LEFT JOIN T_RELTABLE T_RELTABLE4 ON T_RELTABLE4.ID = LAGERBUCHUNG_KOPF.ID_T_RELTABLE4 LEFT JOIN T_RELTABLE T_RELTABLE5 ON T_RELTABLE5.ID = LAGERBUCHUNG_KOPF.ID_T_RELTABLE5 LEFT JOIN ADR ADR1 ON ADR1.ID = LAGERBUCHUNG_KOPF.ID_ADR_FREE1 LEFT JOIN ADR ADR2 ON ADR2.ID = LAGERBUCHUNG_KOPF.ID_ADR_FREE2 LEFT JOIN ADR ADR3 ON ADR3.ID = LAGERBUCHUNG_KOPF.ID_ADR_FREE3 LEFT JOIN ADR ADR4 ON ADR4.ID = LAGERBUCHUNG_KOPF.ID_ADR_FREE4 LEFT JOIN ADR ADR5 ON ADR5.ID = LAGERBUCHUNG_KOPF.ID_ADR_FREE5 WHERE LAGERBUCHUNG_KOPF.ID = " & IdLagerBuchungKopf)
        ' No row is found, for example when the ID is 0. NewRow gives a row with the query's
        ' columns but all values DBNull, so the column lookups below still work. ToString on those
        ' values yields empty strings.
        If dt.Rows.Count = 0 Then
            dr = dt.NewRow
        Else
            dr = dt.Rows(0)
        End If
        dt = Nothing

        ' A new header defaults to the current date and time. An existing one shows its stored
        ' booking date.
        If IdLagerBuchungKopf = 0 Then
            ucdDatum.Value = Date.Now
        Else
            ucdDatum.Value = dr("DATUM_BUCHUNG")
        End If
        If IdLagerBuchungKopf = 0 Then
            IdAcl = ID_ACL
        Else
            IdAcl = dr("ID_ACL").ToString
        End If
        ' Shared by both cases: for a new header the DBNull value becomes an empty text.
        ucrBemerkung.Value = dr("BESCHREIBUNG").ToString
        ' New header: the five relation pickers are cleared and then given their defaults. The
        ' address pickers and all free fields are only cleared, and the flags start unchecked.
        If IdLagerBuchungKopf = 0 Then
            uchRelTable1.Value = ""
            uchRelTable1.ValueFillDefault()
            uchRelTable2.Value = ""
            uchRelTable2.ValueFillDefault()
            uchRelTable3.Value = ""
            uchRelTable3.ValueFillDefault()
            uchRelTable4.Value = ""
            uchRelTable4.ValueFillDefault()
            uchRelTable5.Value = ""
            uchRelTable5.ValueFillDefault()
            uchRelAdr1.Value = ""
            uchRelAdr2.Value = ""
            uchRelAdr3.Value = ""
            uchRelAdr4.Value = ""
            uchRelAdr5.Value = ""
            ucdFreiDatum1.Value = ""
            ucdFreiDatum2.Value = ""
            ucdFreiDatum3.Value = ""
            ucdFreiDatum4.Value = ""
            ucdFreiDatum5.Value = ""
            uctFreiText1.Value = ""
            uctFreiText2.Value = ""
            uctFreiText3.Value = ""
            uctFreiText4.Value = ""
            uctFreiText5.Value = ""
            ucnFreiNum1.Value = ""
            ucnFreiNum2.Value = ""
            ucnFreiNum3.Value = ""
            ucnFreiNum4.Value = ""
            ucnFreiNum5.Value = ""
            uccFreiBit1.ValueChecked = False
            uccFreiBit2.ValueChecked = False
            uccFreiBit3.ValueChecked = False
            uccFreiBit4.ValueChecked = False
            uccFreiBit5.ValueChecked = False
        Else
            ' Each picker gets the stored ID plus the short and long text from its joined row.
            ' With an empty join, all three become empty strings.
            uchRelTable1.ValueID = dr("ID_T_RELTABLE1").ToString
            uchRelTable1.Value = dr("T_RELTABLE1_KURZ").ToString
            uchRelTable1.ValueLong = dr("T_RELTABLE1_LANG").ToString
            uchRelTable2.ValueID = dr("ID_T_RELTABLE2").ToString
            uchRelTable2.Value = dr("T_RELTABLE2_KURZ").ToString
            uchRelTable2.ValueLong = dr("T_RELTABLE2_LANG").ToString
            uchRelTable3.ValueID = dr("ID_T_RELTABLE3").ToString
            uchRelTable3.Value = dr("T_RELTABLE3_KURZ").ToString
            uchRelTable3.ValueLong = dr("T_RELTABLE3_LANG").ToString
            uchRelTable4.ValueID = dr("ID_T_RELTABLE4").ToString
            uchRelTable4.Value = dr("T_RELTABLE4_KURZ").ToString
            uchRelTable4.ValueLong = dr("T_RELTABLE4_LANG").ToString
            uchRelTable5.ValueID = dr("ID_T_RELTABLE5").ToString
            uchRelTable5.Value = dr("T_RELTABLE5_KURZ").ToString
            uchRelTable5.ValueLong = dr("T_RELTABLE5_LANG").ToString
            uchRelAdr1.ValueID = dr("ID_ADR_FREE1").ToString
            uchRelAdr1.Value = dr("ADR1NUMMER").ToString
            uchRelAdr1.ValueLong = dr("ADR1KURZBEZEICHNUNG").ToString
            uchRelAdr2.ValueID = dr("ID_ADR_FREE2").ToString
            uchRelAdr2.Value = dr("ADR2NUMMER").ToString
            uchRelAdr2.ValueLong = dr("ADR2KURZBEZEICHNUNG").ToString
            uchRelAdr3.ValueID = dr("ID_ADR_FREE3").ToString
            uchRelAdr3.Value = dr("ADR3NUMMER").ToString
            uchRelAdr3.ValueLong = dr("ADR3KURZBEZEICHNUNG").ToString
            uchRelAdr4.ValueID = dr("ID_ADR_FREE4").ToString
            uchRelAdr4.Value = dr("ADR4NUMMER").ToString
            uchRelAdr4.ValueLong = dr("ADR4KURZBEZEICHNUNG").ToString
            uchRelAdr5.ValueID = dr("ID_ADR_FREE5").ToString
            uchRelAdr5.Value = dr("ADR5NUMMER").ToString
            uchRelAdr5.ValueLong = dr("ADR5KURZBEZEICHNUNG").ToString
            ' Free dates are assigned as raw values, not via ToString, so a DBNull reaches the
            ' date control unchanged.
            ucdFreiDatum1.Value = dr("FREIDATUM1")
            ucdFreiDatum2.Value = dr("FREIDATUM2")
            ucdFreiDatum3.Value = dr("FREIDATUM3")
            ucdFreiDatum4.Value = dr("FREIDATUM4")
            ucdFreiDatum5.Value = dr("FREIDATUM5")
            uctFreiText1.Value = dr("FREITEXT1").ToString
            uctFreiText2.Value = dr("FREITEXT2").ToString
            uctFreiText3.Value = dr("FREITEXT3").ToString
            uctFreiText4.Value = dr("FREITEXT4").ToString
            uctFreiText5.Value = dr("FREITEXT5").ToString
            ucnFreiNum1.Value = dr("FREINUM1").ToString
            ucnFreiNum2.Value = dr("FREINUM2").ToString
            ucnFreiNum3.Value = dr("FREINUM3").ToString
            ucnFreiNum4.Value = dr("FREINUM4").ToString
            ucnFreiNum5.Value = dr("FREINUM5").ToString
            ' AndAlso short-circuits, so a DBNull flag is never converted to Boolean. Because the
            ' query already maps null to 0, this check only matters if that mapping is missing.
            uccFreiBit1.ValueChecked = Not IsDBNull(dr("FREIBIT1")) AndAlso dr("FREIBIT1")
            uccFreiBit2.ValueChecked = Not IsDBNull(dr("FREIBIT2")) AndAlso dr("FREIBIT2")
            uccFreiBit3.ValueChecked = Not IsDBNull(dr("FREIBIT3")) AndAlso dr("FREIBIT3")
            uccFreiBit4.ValueChecked = Not IsDBNull(dr("FREIBIT4")) AndAlso dr("FREIBIT4")
            uccFreiBit5.ValueChecked = Not IsDBNull(dr("FREIBIT5")) AndAlso dr("FREIBIT5")
        End If
    End Sub

End Class
