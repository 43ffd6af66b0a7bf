' A tab control that shows, creates and edits one header record, stored across the HAB_KOPF table
' and its HAB_KOPF_DEF detail row, for the IHabTabControls host. The parameterless constructor
' copies the editors out of five child panels into WithEvents fields, so the handlers at the end
' of this class react to those panels' controls. The host sets IdHabKopf and then calls Run. Run
' loads the captions, the required-field marks and the lookup SQL, puts the panels in view mode
' and loads the data through RefreshData. ActionEdit unlocks the panels; ActionSave validates,
' inserts the record when IdHabKopf is 0, writes both tables, runs the custom procedures and
' reloads; ActionEditCancel locks the panels and reloads. The owner (uchWaldbesitzer) and contract
' (uchVertrag) handlers keep those two fields consistent with each other and with the chosen ACL.
Imports ObneZo.C_hab
Imports ObneZo.C_hab_Log
Imports LanreTo
Imports WfpNGgen
Imports WfpNGgen.C_GenOld
Imports CalneRio
Imports CalneRio.C_Adr
Imports DorlaVex
Imports LanviVo
Imports LanviVo.C_SharedData
Imports LanviVo.C_Comm
Imports LanviVo.C_Layout
Imports LanviVo.C_MssgBox
Imports JalviVia.C_Layout
Imports ValvaLia
Imports ObraBex
Imports WfpLocCore.C_Loc


Public Class ucHabKopf
    Implements IHabTabControls

    ''' <summary>
    ''' Key of the HAB_KOPF row on screen. A value of 0 means a new, unsaved header, and every
    ''' branch in RefreshData and ActionSave tests for that. ActionSave replaces it with the ID
    ''' returned by the insert procedure.
    ''' </summary>
    Private _Id_HabKopf As Integer = 0
    ''' <summary>
    ''' Local read-only flag only. The IsReadOnly getter ORs it with frmParameter.IsReadOnlyMain, so
    ''' setting it to False cannot make a host-level read-only form editable.
    ''' </summary>
    Private _IsReadOnly As Boolean = False
    ''' <summary>
    ''' Set to True only at the end of a successful ActionSave and never reset in this class. The
    ''' host can therefore tell that at least one save went through during the control's life.
    ''' </summary>
    Private _IsChanged As Boolean = False
    ''' <summary>
    ''' Tab key read back through HabTab. ActionSave and ActionEdit pass it to
    ''' c_hab.ExecuteCustomAddon so the add-on knows which tab called.
    ''' </summary>
    Private _TabName As String = ""

    'Edit
    Private bolEditMode As Boolean = False


#Region "Properties"

    ''' <summary>
    ''' Set only by the parameterised constructor. Run and the IsReadOnly getter both dereference
    ''' it, so the control must be built through that constructor before either is used.
    ''' </summary>
    Private frmParameter As C_HabFormParameter

    ''' <summary>
    ''' These fields hold references to controls owned by the child panels; New assigns them. They
    ''' are declared WithEvents here so that the Handles clauses further down can bind to events
    ''' raised inside those panels.
    ''' </summary>
    Private WithEvents uctName As ObraBex.MidetorTextEdit
    Private WithEvents ucdHab As ObraBex.MidetorDateEdit
    Private WithEvents ucdDU As ObraBex.MidetorDateEdit
    Private WithEvents uchFWJ As ObraBex.WfpHelpEdit
    Private WithEvents uchWaldbesitzer As ObraBex.WfpHelpEdit
    Private WithEvents uchVertrag As ObraBex.WfpHelpEdit
    Private WithEvents uchACL As ObraBex.WfpHelpEdit
    Private WithEvents ucrBemerkungIntern As ObraBex.MidetorRtfEdit
    Private WithEvents ucrBemerkung As ObraBex.MidetorRtfEdit
    Private WithEvents uctAbfOrtName As ObraBex.MidetorTextEdit
    Private WithEvents uctLagerort As ObraBex.MidetorTextEdit
    Private WithEvents uchObjekt As ObraBex.WfpHelpEdit
    Private WithEvents uchProjekt As ObraBex.WfpHelpEdit
    Private WithEvents uchLieferartEk As ObraBex.WfpHelpEdit
    Private WithEvents uchAbfuhr As ObraBex.WfpHelpEdit
    Private WithEvents uchRueckeart As ObraBex.WfpHelpEdit
    Private WithEvents uchEinschlagsart As ObraBex.WfpHelpEdit
    Private WithEvents uchZugangsart As ObraBex.WfpHelpEdit
    Private WithEvents uchLieferartVk As ObraBex.WfpHelpEdit
    Private WithEvents ucdDatum As ObraBex.MidetorDateEdit
    Private WithEvents ucdDatumAnderun As ObraBex.MidetorDateEdit
    Private WithEvents uctUserCreate As ObraBex.MidetorTextEdit
    Private WithEvents uctUserAnderung As ObraBex.MidetorTextEdit
    Private WithEvents ucdDatumFreigabe As ObraBex.MidetorDateEdit
    Private WithEvents ucdDatumGesperrt As ObraBex.MidetorDateEdit
    Private WithEvents uctFreigabeName As ObraBex.MidetorTextEdit
    Private WithEvents uctGesperrtName As ObraBex.MidetorTextEdit
    Private WithEvents uctAbgeschlName As ObraBex.MidetorTextEdit
    Private WithEvents ucdDatumAbgeschl As ObraBex.MidetorDateEdit
    Private WithEvents uccFreiBit5 As ObraBex.WfpCheckEdit
    Private WithEvents uccFreiBit4 As ObraBex.WfpCheckEdit
    Private WithEvents uccFreiBit3 As ObraBex.WfpCheckEdit
    Private WithEvents uccFreiBit2 As ObraBex.WfpCheckEdit
    Private WithEvents uccFreiBit1 As ObraBex.WfpCheckEdit
    Private WithEvents ucnFreiNum5 As ObraBex.MidetorNumberEdit
    Private WithEvents ucnFreiNum4 As ObraBex.MidetorNumberEdit
    Private WithEvents ucnFreiNum3 As ObraBex.MidetorNumberEdit
    Private WithEvents ucnFreiNum2 As ObraBex.MidetorNumberEdit
    Private WithEvents ucnFreiNum1 As ObraBex.MidetorNumberEdit
    Private WithEvents ucdFreiDatum5 As ObraBex.MidetorDateEdit
    Private WithEvents ucdFreiDatum4 As ObraBex.MidetorDateEdit
    Private WithEvents ucdFreiDatum3 As ObraBex.MidetorDateEdit
    Private WithEvents ucdFreiDatum2 As ObraBex.MidetorDateEdit
    Private WithEvents ucdFreiDatum1 As ObraBex.MidetorDateEdit
    Private WithEvents uchRelTable3 As ObraBex.WfpHelpEdit
    Private WithEvents uchRelTable2 As ObraBex.WfpHelpEdit
    Private WithEvents uchRelTable1 As ObraBex.WfpHelpEdit
    Private WithEvents uchRelTable5 As ObraBex.WfpHelpEdit
    Private WithEvents uchRelTable4 As ObraBex.WfpHelpEdit
    Private WithEvents uctFreiText5 As ObraBex.MidetorTextEdit
    Private WithEvents uctFreiText4 As ObraBex.MidetorTextEdit
    Private WithEvents uctFreiText3 As ObraBex.MidetorTextEdit
    Private WithEvents uctFreiText2 As ObraBex.MidetorTextEdit
    Private WithEvents uctFreiText1 As ObraBex.MidetorTextEdit

    ''' <summary>
    ''' Calls the parameterless constructor first, so the designer controls and the aliases exist
    ''' before the parameter object is stored.
    ''' </summary>
    Public Sub New(ByVal pfrmParameter As C_HabFormParameter)
        Me.New()
        frmParameter = pfrmParameter


    End Sub
    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public Property IdHabKopf() As Integer Implements IHabTabControls.IdHabKopf
        Get
            Return _Id_HabKopf
        End Get
        Set(ByVal value As Integer)
            _Id_HabKopf = value
        End Set
    End Property

    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public Property IsReadOnly() As Boolean Implements IHabTabControls.IsReadOnly
        Get
            ' Uses Or rather than OrElse, so both operands are always evaluated. The result is
            ' True when either the host parameter or the local flag demands read-only.
            Return frmParameter.IsReadOnlyMain Or _IsReadOnly
        End Get
        Set(ByVal value As Boolean)
            _IsReadOnly = value

        End Set
    End Property

    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public Property HabTab() As String Implements IHabTabControls.HabTab
        Get
            Return _TabName
        End Get
        Set(ByVal value As String)
            _TabName = value
        End Set
    End Property

    ''' <summary>
    ''' Exposes _IsChanged to the host; it turns True after the first successful save.
    ''' </summary>
    Public ReadOnly Property IsChanged() As Boolean Implements IHabTabControls.IsChanged
        Get
            Return _IsChanged
        End Get
    End Property

    Public ReadOnly Property IsEditMode() As Boolean Implements IHabTabControls.IsEditMode

        Get
            Return bolEditMode
        End Get
    End Property

    ''' <summary>
    ''' Returns the same key as IdHabKopf, so for a new unsaved header it is 0.
    ''' </summary>
    Public ReadOnly Property IdItem() As Integer Implements IHabTabControls.IdItem

        Get
            Return IdHabKopf
        End Get
    End Property

#End Region

    ''' <summary>
    ''' Reads the release date currently in the control, not the database. The value therefore
    ''' reflects whatever RefreshData loaded or the user has typed since. The same holds for
    ''' IsGespert and IsAbgeschlen below.
    ''' </summary>
    Public Function IsFreigabe() As Boolean
        Return (ucdDatumFreigabe.Value <> "")
    End Function
    Public Function IsGespert() As Boolean
        Return (ucdDatumGesperrt.Value <> "")
    End Function

    Public Function IsAbgeschlen() As Boolean
        Return (ucdDatumAbgeschl.Value <> "")
    End Function

#Region "Event Handling"

    ''' <summary>
    ''' These events are exposed to fulfil the IHabTabControls contract so the host can subscribe to
    ''' them.
    ''' </summary>
    Public Event OnButtonCloseClick As IHabTabControls.OnButtonCloseClickEventHandler Implements IHabTabControls.OnButtonCloseClick
    Public Event OnButtonCancelEditClick As IHabTabControls.OnButtonCancelEditClickEventHandler Implements IHabTabControls.OnButtonCancelEditClick
    Public Event OnButtonSaveClick As IHabTabControls.OnButtonSaveClickEventHandler Implements IHabTabControls.OnButtonSaveClick
    Public Event OnCustomAction As LanreTo.DataAction Implements IHabTabControls.OnCustomAction

#End Region

#Region "Init"


    ''' <summary>
    ''' InitializeComponent must run first because it creates ucCtrlKopf1 to ucCtrlKopfFreiRel;
    ''' before that call the panel references used below would be Nothing.
    ''' </summary>
    Public Sub New()

        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

        ' Once a field is assigned, events from the panel's control reach the handlers in this
        ' class. For example, a change in ucCtrlKopf1.uchWaldbesitzer runs
        ' uchWaldbesitzer_ValueChanged here.
        uctName = ucCtrlKopf1.uctName
        ucdHab = ucCtrlKopf1.ucdHab
        ucdDU = ucCtrlKopf1.ucdDU
        uchFWJ = ucCtrlKopf1.uchFWJ
        uchWaldbesitzer = ucCtrlKopf1.uchWaldbesitzer
        uchVertrag = ucCtrlKopf1.uchVertrag
        uchACL = ucCtrlKopf1.uchACL
        ucrBemerkungIntern = ucCtrlKopf1.ucrBemerkungIntern
        ucrBemerkung = ucCtrlKopf1.ucrBemerkung

        uctAbfOrtName = ucCtrlKopf2.uctAbfOrtName
        uctLagerort = ucCtrlKopf2.uctLagerort
        uchObjekt = ucCtrlKopf2.uchObjekt
        uchProjekt = ucCtrlKopf2.uchProjekt
        uchLieferartEk = ucCtrlKopf2.uchLieferartEk
        uchAbfuhr = ucCtrlKopf2.uchAbfuhr
        uchRueckeart = ucCtrlKopf2.uchRueckeart
        uchEinschlagsart = ucCtrlKopf2.uchEinschlagsart
        uchZugangsart = ucCtrlKopf2.uchZugangsart
        uchLieferartVk = ucCtrlKopf2.uchLieferartVk

        ucdDatum = ucCtrlKopf3.ucdDatum
        ucdDatumAnderun = ucCtrlKopf3.ucdDatumAnderun
        uctUserCreate = ucCtrlKopf3.uctUserCreate
        uctUserAnderung = ucCtrlKopf3.uctUserAnderung
        ucdDatumFreigabe = ucCtrlKopf3.ucdDatumFreigabe
        ucdDatumGesperrt = ucCtrlKopf3.ucdDatumGesperrt
        uctFreigabeName = ucCtrlKopf3.uctFreigabeName
        uctGesperrtName = ucCtrlKopf3.uctGesperrtName
        uctAbgeschlName = ucCtrlKopf3.uctAbgeschlName
        ucdDatumAbgeschl = ucCtrlKopf3.ucdDatumAbgeschl


        ucdFreiDatum5 = ucCtrlKopfFrei1.ucdFreiDatum5
        ucdFreiDatum4 = ucCtrlKopfFrei1.ucdFreiDatum4
        ucdFreiDatum3 = ucCtrlKopfFrei1.ucdFreiDatum3
        ucdFreiDatum2 = ucCtrlKopfFrei1.ucdFreiDatum2
        ucdFreiDatum1 = ucCtrlKopfFrei1.ucdFreiDatum1
        ucnFreiNum5 = ucCtrlKopfFrei1.ucnFreiNum5
        ucnFreiNum4 = ucCtrlKopfFrei1.ucnFreiNum4
        ucnFreiNum3 = ucCtrlKopfFrei1.ucnFreiNum3
        ucnFreiNum2 = ucCtrlKopfFrei1.ucnFreiNum2
        ucnFreiNum1 = ucCtrlKopfFrei1.ucnFreiNum1
        uccFreiBit5 = ucCtrlKopfFrei1.uccFreiBit5
        uccFreiBit4 = ucCtrlKopfFrei1.uccFreiBit4
        uccFreiBit3 = ucCtrlKopfFrei1.uccFreiBit3
        uccFreiBit2 = ucCtrlKopfFrei1.uccFreiBit2
        uccFreiBit1 = ucCtrlKopfFrei1.uccFreiBit1

        uchRelTable3 = ucCtrlKopfFreiRel.uchRelTable3
        uchRelTable2 = ucCtrlKopfFreiRel.uchRelTable2
        uchRelTable1 = ucCtrlKopfFreiRel.uchRelTable1
        uchRelTable5 = ucCtrlKopfFreiRel.uchRelTable5
        uchRelTable4 = ucCtrlKopfFreiRel.uchRelTable4
        uctFreiText5 = ucCtrlKopfFreiRel.uctFreiText5
        uctFreiText4 = ucCtrlKopfFreiRel.uctFreiText4
        uctFreiText3 = ucCtrlKopfFreiRel.uctFreiText3
        uctFreiText2 = ucCtrlKopfFreiRel.uctFreiText2
        uctFreiText1 = ucCtrlKopfFreiRel.uctFreiText1

    End Sub

#End Region


    ''' <summary>
    ''' Start-up sequence the host calls once after setting IdHabKopf. The order matters: captions,
    ''' then required marks, then lookup SQL, then view mode, then data.
    ''' </summary>
    Public Sub Run() Implements IHabTabControls.Run

        ' Hides the caption text of the five group boxes gr1 to gr5.
        Dim GroupControls() = {gr1, gr2, gr3, gr4, gr5}
        For Each gr In GroupControls
            gr.TextVisible = False
        Next

        ' Two string sets are loaded into the same control, one for the header fields and one for
        ' the free fields.
        LoadFormStrings(Me, "ucControlsHabKopf", True)
        LoadFormStrings(Me, "ucControlsHabKopfFree", True)
        ' Required-input settings are first applied from the HAB_LOS_POLTER key to all controls,
        ' then refined for the four listed panels. ucCtrlKopf3 is not in that list.
        C_Controls.RefreshEingabePlicht(Controls, "HAB_LOS_POLTER")
        RefreshEingabeKopfLos(Controls, {ucCtrlKopf1.gcForm, ucCtrlKopf2.gcForm, ucCtrlKopfFrei1.gcForm, ucCtrlKopfFreiRel.gcForm}.ToList, True)
        ' The contract field takes over the owner field's lock state, so both are either locked or
        ' free together.
        uchVertrag.ValueLock = uchWaldbesitzer.ValueLock
        ' RefreshData ignores its argument and loads by IdHabKopf. The ID passed here has no
        ' effect, so IdHabKopf must already hold the key, or 0 for a new header.
        ValueData()
        EnableButtons(True)
        RefreshData(frmParameter.ID_Item)

    End Sub

#Region "Refresh-ValueData-EnableButtons"


    ''' <summary>
    ''' Loads one row from wfp_HAB_KOPF_SEL for IdHabKopf into all controls. For a new header (ID
    ''' 0), each lookup field whose ValueLock is off instead gets the default row of its table,
    ''' flagged STANDART=1 and not UNZULASSIG. Locked fields still take their value from the
    ''' procedure's row. The method returns a copy of the loaded row as a one-row DataTable.
    ''' </summary>
    Public Function RefreshData(ByVal pIdItem As Integer) As DataTable Implements IHabTabControls.RefreshData
        Dim ds As DataRow
        ' Rows(0) is read without a count check. The procedure must return a row for every ID it
        ' is given, including 0, or this line throws.
        ds = C_Data.Table("wfp_HAB_KOPF_SEL", {C_Data.ParBindInt32("ID_KOPF", IdHabKopf)}).Rows(0)
        'Daten lesen

        ucdDU.Value = ds("DATUM_DU")
        ' A new header is dated today; an existing one keeps its stored date.
        If IdHabKopf = 0 Then
            ucdHab.Value = Date.Now
        Else
            ucdHab.Value = ds("DATUM_HAB")
        End If
        If IdHabKopf = 0 Then
            ' For a new header, the ACL defaults to the session's ID_ACL from the shared data. The
            ' first row is read unguarded, so that ID must exist in ACL.
            With C_Data.Table("SELECT ID, KURZ,LANG  FROM ACL WHERE ACL.ID =" & ID_ACL)
                uchACL.ValueID = .Rows(0)("ID").ToString
                uchACL.Value = .Rows(0)("KURZ").ToString
                uchACL.ValueLong = .Rows(0)("LANG").ToString
            End With
        Else
            uchACL.ValueID = ds("ID_ACL").ToString
            uchACL.Value = ds("ACLKURZ").ToString
            uchACL.ValueLong = ds("ACLLANG").ToString
        End If

        If IdHabKopf = 0 Then
            ' The default fiscal-year entry is the first STANDART row by LDNR. When no such row
            ' exists, only the visible text is cleared and ValueID stays as it was.
            With C_Data.Table("SELECT ID, KURZ,LANG  FROM T_FWJ WHERE ISNULL(T_FWJ.UNZULASSIG,0)=0 AND STANDART=1 ORDER BY T_FWJ.LDNR")
                If .Rows.Count = 0 Then
                    uchFWJ.Value = ""
                Else
                    uchFWJ.ValueID = .Rows(0)("ID").ToString
                    uchFWJ.Value = .Rows(0)("KURZ").ToString
                    uchFWJ.ValueLong = .Rows(0)("LANG").ToString
                End If
            End With
            ' A fresh number from C_hab.GetNewNumber("HAB") is proposed when the form loads.
            ' ActionSave later validates it with CheckHabName.
            uctName.Value = C_hab.GetNewNumber("HAB")
            ' The owner is pre-filled only when it is not locked. The query uses TOP 2 because
            ' only the count matters: exactly one visible owner is taken, while zero or two or
            ' more clear both the owner and the contract.
            If Not uchWaldbesitzer.ValueLock Then
                Dim FromMain As String = ""
                Dim WhereMain As String = ""
                ' Prefixing "0" turns an empty ACL ID into "0" and leaves a real one numerically
                ' unchanged. For example, "" becomes "0" and "17" becomes "017", which still reads
                ' as 17.
                C_Selection.MainFromWhere("ADR_WALDB_HELP", FromMain, WhereMain, "0" & uchACL.ValueID)
                With C_Data.Table("SELECT TOP 2 ADR.ID, ADR.NUMMER, ADR.KURZBEZEICHNUNG FROM " & FromMain & IIf(WhereMain = "", "", " WHERE " & WhereMain))
                    If .Rows.Count = 1 Then
                        uchWaldbesitzer.ValueID = .Rows.Item(0)("ID").ToString
                        uchWaldbesitzer.Value = .Rows.Item(0)("NUMMER").ToString
                        uchWaldbesitzer.ValueLong = .Rows.Item(0)("KURZBEZEICHNUNG").ToString
                        ' With a single owner found, the contract is filled only when that owner
                        ' has exactly one open, released WALDB contract. For example, one owner
                        ' with two such contracts gives an owner but an empty contract.
                        With C_Data.Table("SELECT VERTRAG_KOPF.ID," & "VERTRAG_KOPF.NUMMER" & " FROM VERTRAG_KOPF " & " LEFT JOIN ADR ON ADR.ID = VERTRAG_KOPF.ID_ADR_KU" & " LEFT JOIN T_KAT_ADRESS ON T_KAT_ADRESS.ID = VERTRAG_KOPF.ID_T_KAT_ADRESS" & " WHERE VERTRAG_KOPF.DATUM_ABGESCHLOSSEN IS NULL " & " AND VERTRAG_KOPF.DATUM_FREIGABE IS NOT NULL" & " AND T_KAT_ADRESS.TYP = 'WALDB'" & C_Selection.ACL("VERTRAG_KOPF", "0" & uchACL.ValueID) & " AND VERTRAG_KOPF.ID_ADR_KU = " & uchWaldbesitzer.ValueID)
                            If .Rows.Count = 1 Then
                                uchVertrag.ValueID = .Rows.Item(0)("ID").ToString
                                uchVertrag.Value = .Rows.Item(0)("NUMMER").ToString
                            Else
                                uchVertrag.Value = ""
                            End If
                        End With
                    Else
                        uchWaldbesitzer.Value = ""
                        uchVertrag.Value = ""
                    End If
                End With
            End If
        Else
            uchFWJ.ValueID = ds("ID_T_FWJ").ToString
            uchFWJ.Value = ds("T_FWJKURZ").ToString
            uchFWJ.ValueLong = ds("T_FWJLANG").ToString
            uctName.Value = ds("NAME").ToString
            uchWaldbesitzer.ValueID = ds("HK_DEF_ID_ADR_WB").ToString
            uchWaldbesitzer.Value = ds("ADRNUMMER").ToString
            uchWaldbesitzer.ValueLong = ds("ADRKURZ").ToString
            uchVertrag.ValueID = ds("ID_VERTRAG_KOPF_WB").ToString
            uchVertrag.Value = ds("VERTRAG_KOPFNUMMER").ToString
        End If

        ' Both remarks are read from the row whether the header is new or existing.
        ucrBemerkungIntern.Value = ds("BEMERKUNG_INTERN").ToString
        ucrBemerkung.Value = ds("HK_DEF_BEMERKUNG").ToString

        ' This pattern repeats for each lookup field below. The default row is used only for a new
        ' header whose field is unlocked. In every other case, including a new header with a
        ' locked field, the values come from the wfp_HAB_KOPF_SEL row.
        If IdHabKopf = 0 AndAlso Not uchZugangsart.ValueLock Then
            ' When several rows carry the STANDART flag, the first row returned is used; with no
            ' ORDER BY, the database decides which one that is.
            With C_Data.Table("SELECT ID, KURZ,LANG  FROM T_ZUGANGSART WHERE UNZULASSIG = 0 AND STANDART = 1")
                If .Rows.Count > 0 Then
                    uchZugangsart.ValueID = .Rows(0)("ID").ToString
                    uchZugangsart.Value = .Rows(0)("KURZ").ToString
                    uchZugangsart.ValueLong = .Rows(0)("LANG").ToString
                End If
            End With
        Else
            uchZugangsart.ValueID = ds("HK_DEF_ID_T_ZUGANGSART").ToString
            uchZugangsart.Value = ds("T_ZUGANGSART_KURZ").ToString
            uchZugangsart.ValueLong = ds("T_ZUGANGSART_LANG").ToString
        End If


        'VK
        If IdHabKopf = 0 AndAlso Not uchLieferartVk.ValueLock Then
            ' Sales delivery types use their own default flag, STANDART_VK. The purchase branch
            ' below uses STANDART together with IST_EK.
            With C_Data.Table("SELECT ID, KURZ,LANG  FROM T_LIEFERART WHERE IST_VK=1 AND UNZULASSIG = 0 AND STANDART_VK = 1")
                If .Rows.Count > 0 Then
                    uchLieferartVk.ValueID = .Rows(0)("ID").ToString
                    uchLieferartVk.Value = .Rows(0)("KURZ").ToString
                    uchLieferartVk.ValueLong = .Rows(0)("LANG").ToString
                End If
            End With
        Else
            uchLieferartVk.ValueID = ds("HK_DEF_ID_T_LIEFERART_VK").ToString
            uchLieferartVk.Value = ds("T_LIEFERART_VK_KURZ").ToString
            uchLieferartVk.ValueLong = ds("T_LIEFERART_VK_LANG").ToString
        End If

        'EK
        If IdHabKopf = 0 AndAlso Not uchLieferartEk.ValueLock Then
            With C_Data.Table("SELECT ID, KURZ,LANG  FROM T_LIEFERART WHERE IST_EK=1 AND UNZULASSIG = 0 AND STANDART = 1")
                If .Rows.Count > 0 Then
                    uchLieferartEk.ValueID = .Rows(0)("ID").ToString
                    uchLieferartEk.Value = .Rows(0)("KURZ").ToString
                    uchLieferartEk.ValueLong = .Rows(0)("LANG").ToString
                End If
            End With
        Else
            uchLieferartEk.ValueID = ds("HK_DEF_ID_T_LIEFERART_EK").ToString
            uchLieferartEk.Value = ds("T_LIEFERART_EK_KURZ").ToString
            uchLieferartEk.ValueLong = ds("T_LIEFERART_EK_LANG").ToString
        End If

        If IdHabKopf = 0 AndAlso Not uchEinschlagsart.ValueLock Then
            With C_Data.Table("SELECT ID, KURZ,LANG  FROM T_EINSCHLAGSART WHERE UNZULASSIG = 0 AND STANDART = 1")
                If .Rows.Count > 0 Then
                    uchEinschlagsart.ValueID = .Rows(0)("ID").ToString
                    uchEinschlagsart.Value = .Rows(0)("KURZ").ToString
                    uchEinschlagsart.ValueLong = .Rows(0)("LANG").ToString
                End If
            End With
        Else
            uchEinschlagsart.ValueID = ds("HK_DEF_ID_T_EINSCHLAGSART").ToString
            uchEinschlagsart.Value = ds("T_EINSCHLAGSART_KURZ").ToString
            uchEinschlagsart.ValueLong = ds("T_EINSCHLAGSART_LANG").ToString
        End If

        If IdHabKopf = 0 AndAlso Not uchRueckeart.ValueLock Then
            With C_Data.Table("SELECT ID, KURZ,LANG  FROM T_RUECKEART WHERE UNZULASSIG = 0 AND STANDART = 1")
                If .Rows.Count > 0 Then
                    uchRueckeart.ValueID = .Rows(0)("ID").ToString
                    uchRueckeart.Value = .Rows(0)("KURZ").ToString
                    uchRueckeart.ValueLong = .Rows(0)("LANG").ToString
                End If
            End With
        Else
            uchRueckeart.ValueID = ds("HK_DEF_ID_T_RUECKEART").ToString
            uchRueckeart.Value = ds("T_RUECKEART_KURZ").ToString
            uchRueckeart.ValueLong = ds("T_RUECKEART_LANG").ToString
        End If


        If IdHabKopf = 0 AndAlso Not uchAbfuhr.ValueLock Then
            With C_Data.Table("SELECT ID, KURZ,LANG  FROM T_ABFUHR WHERE UNZULASSIG = 0 AND STANDART = 1")
                If .Rows.Count > 0 Then
                    uchAbfuhr.ValueID = .Rows(0)("ID").ToString
                    uchAbfuhr.Value = .Rows(0)("KURZ").ToString
                    uchAbfuhr.ValueLong = .Rows(0)("LANG").ToString
                End If

            End With
        Else
            uchAbfuhr.ValueID = ds("HK_DEF_ID_T_ABFUHR").ToString
            uchAbfuhr.Value = ds("T_ABFUHR_KURZ").ToString
            uchAbfuhr.ValueLong = ds("T_ABFUHR_LANG").ToString
        End If

        ' Storage place, project, object and haulage place have no default lookup; they always
        ' come from the procedure's row, even for a new header.
        uctLagerort.Value = ds("HK_DEF_LAGERORT").ToString
        uchProjekt.ValueID = ds("HK_DEF_ID_T_PROJEKT").ToString
        uchProjekt.Value = ds("T_PROJEKT_KURZ").ToString
        uchProjekt.ValueLong = ds("T_PROJEKT_LANG").ToString

        uchObjekt.ValueID = ds("HK_DEF_ID_T_OBJEKT").ToString
        uchObjekt.Value = ds("T_OBJEKT_KURZ").ToString
        uchObjekt.ValueLong = ds("T_OBJEKT_LANG").ToString
        uctAbfOrtName.Value = ds("HK_DEF_ABFRACHTUNGS_ORT").ToString

        ' Creator, changer and their dates are display-only audit values; ActionSave never writes
        ' these controls back, and it sets the change user and date itself.
        uctUserCreate.Value = ds("USERSKURZ").ToString
        ucdDatum.Value = ds("DATUM")

        uctUserAnderung.Value = ds("USERS_ANDKURZ").ToString
        ucdDatumAnderun.Value = ds("DATUM_ANDERUNG")


        ' These release, lock and closing dates are what IsFreigabe, IsGespert and IsAbgeschlen
        ' test.
        ucdDatumFreigabe.Value = ds("HK_DEF_DATUM_FREIG")
        uctFreigabeName.Value = ds("USERS_FREIGKURZ").ToString

        ucdDatumGesperrt.Value = ds("HK_DEF_DATUM_GESP")
        uctGesperrtName.Value = ds("USERS_GESPKURZ").ToString

        ucdDatumAbgeschl.Value = ds("DATUM_ABGESCHLOSSEN")
        uctAbgeschlName.Value = ds("USERS_ABGESKURZ").ToString


        ' Records the owner ID just loaded as the baseline. uchWaldbesitzer_ValueChanged compares
        ' against it and shows a reminder only after a real change away from this ID.
        uchWaldbesitzer.Tag = uchWaldbesitzer.ValueID

        ' Each of the five relation fields draws its default from T_RELTABLE rows whose type is
        ' registered in EINST_REL_POS for module HAB_KOPF at the matching position (1 to 5). The
        ' rows are filtered by the chosen ACL, and the first by LDNR wins.
        If IdHabKopf = 0 AndAlso Not uchRelTable1.ValueLock Then
            With C_Data.Table("SELECT T_RELTABLE.ID, T_RELTABLE.KURZ, T_RELTABLE.LANG FROM T_RELTABLE WHERE ISNULL(T_RELTABLE.UNZULASSIG,0)=0 AND T_RELTABLE.STANDART=1 " & "AND T_RELTABLE.ID_T_RELTABLE_TYP IN(SELECT ID_T_RELTABLE_TYP FROM EINST_REL_POS WHERE MODUL = 'HAB_KOPF' AND POS = 1) " & C_Selection.ACL("T_RELTABLE", "0" & uchACL.ValueID) & " ORDER BY T_RELTABLE.LDNR")
                If .Rows.Count > 0 Then
                    uchRelTable1.ValueID = .Rows(0)("ID").ToString
                    uchRelTable1.Value = .Rows(0)("KURZ").ToString
                    uchRelTable1.ValueLong = .Rows(0)("LANG").ToString
                End If
            End With
        Else
            uchRelTable1.ValueID = ds("HK_DEF_ID_RELTABLE1").ToString
            uchRelTable1.Value = ds("T_RELTABLE1_KURZ").ToString
            uchRelTable1.ValueLong = ds("T_RELTABLE1_LANG").ToString
        End If


        If IdHabKopf = 0 AndAlso Not uchRelTable2.ValueLock Then
            With C_Data.Table("SELECT T_RELTABLE.ID, T_RELTABLE.KURZ, T_RELTABLE.LANG FROM T_RELTABLE WHERE ISNULL(T_RELTABLE.UNZULASSIG,0)=0 AND T_RELTABLE.STANDART=1 " & "AND T_RELTABLE.ID_T_RELTABLE_TYP IN(SELECT ID_T_RELTABLE_TYP FROM EINST_REL_POS WHERE MODUL = 'HAB_KOPF' AND POS = 2) " & C_Selection.ACL("T_RELTABLE", "0" & uchACL.ValueID) & " ORDER BY T_RELTABLE.LDNR")
                If .Rows.Count > 0 Then
                    uchRelTable2.ValueID = .Rows(0)("ID").ToString
                    uchRelTable2.Value = .Rows(0)("KURZ").ToString
                    uchRelTable2.ValueLong = .Rows(0)("LANG").ToString
                End If
            End With
        Else
            uchRelTable2.ValueID = ds("HK_DEF_ID_RELTABLE2").ToString
            uchRelTable2.Value = ds("T_RELTABLE2_KURZ").ToString
            uchRelTable2.ValueLong = ds("T_RELTABLE2_LANG").ToString
        End If


        If IdHabKopf = 0 AndAlso Not uchRelTable3.ValueLock Then
            With C_Data.Table("SELECT T_RELTABLE.ID, T_RELTABLE.KURZ, T_RELTABLE.LANG FROM T_RELTABLE WHERE ISNULL(T_RELTABLE.UNZULASSIG,0)=0 AND T_RELTABLE.STANDART=1 " & "AND T_RELTABLE.ID_T_RELTABLE_TYP IN(SELECT ID_T_RELTABLE_TYP FROM EINST_REL_POS WHERE MODUL = 'HAB_KOPF' AND POS = 3) " & C_Selection.ACL("T_RELTABLE", "0" & uchACL.ValueID) & " ORDER BY T_RELTABLE.LDNR")
                If .Rows.Count > 0 Then
                    uchRelTable3.ValueID = .Rows(0)("ID").ToString
                    uchRelTable3.Value = .Rows(0)("KURZ").ToString
                    uchRelTable3.ValueLong = .Rows(0)("LANG").ToString
                End If
            End With
        Else
            uchRelTable3.ValueID = ds("HK_DEF_ID_RELTABLE3").ToString
            uchRelTable3.Value = ds("T_RELTABLE3_KURZ").ToString
            uchRelTable3.ValueLong = ds("T_RELTABLE3_LANG").ToString
        End If


        If IdHabKopf = 0 AndAlso Not uchRelTable4.ValueLock Then
            With C_Data.Table("SELECT T_RELTABLE.ID, T_RELTABLE.KURZ, T_RELTABLE.LANG FROM T_RELTABLE WHERE ISNULL(T_RELTABLE.UNZULASSIG,0)=0 AND T_RELTABLE.STANDART=1 " & "AND T_RELTABLE.ID_T_RELTABLE_TYP IN(SELECT ID_T_RELTABLE_TYP FROM EINST_REL_POS WHERE MODUL = 'HAB_KOPF' AND POS = 4) " & C_Selection.ACL("T_RELTABLE", "0" & uchACL.ValueID) & " ORDER BY T_RELTABLE.LDNR")
                If .Rows.Count > 0 Then
                    uchRelTable4.ValueID = .Rows(0)("ID").ToString
                    uchRelTable4.Value = .Rows(0)("KURZ").ToString
                    uchRelTable4.ValueLong = .Rows(0)("LANG").ToString
                End If
            End With
        Else
            uchRelTable4.ValueID = ds("HK_DEF_ID_RELTABLE4").ToString
            uchRelTable4.Value = ds("T_RELTABLE4_KURZ").ToString
            uchRelTable4.ValueLong = ds("T_RELTABLE4_LANG").ToString
        End If


        If IdHabKopf = 0 AndAlso Not uchRelTable5.ValueLock Then
            With C_Data.Table("SELECT T_RELTABLE.ID, T_RELTABLE.KURZ, T_RELTABLE.LANG FROM T_RELTABLE WHERE ISNULL(T_RELTABLE.UNZULASSIG,0)=0 AND T_RELTABLE.STANDART=1 " & "AND T_RELTABLE.ID_T_RELTABLE_TYP IN(SELECT ID_T_RELTABLE_TYP FROM EINST_REL_POS WHERE MODUL = 'HAB_KOPF' AND POS = 5) " & C_Selection.ACL("T_RELTABLE", "0" & uchACL.ValueID) & " ORDER BY T_RELTABLE.LDNR")
                If .Rows.Count > 0 Then
                    uchRelTable5.ValueID = .Rows(0)("ID").ToString
                    uchRelTable5.Value = .Rows(0)("KURZ").ToString
                    uchRelTable5.ValueLong = .Rows(0)("LANG").ToString
                End If
            End With
        Else
            uchRelTable5.ValueID = ds("HK_DEF_ID_RELTABLE5").ToString
            uchRelTable5.Value = ds("T_RELTABLE5_KURZ").ToString
            uchRelTable5.ValueLong = ds("T_RELTABLE5_LANG").ToString
        End If

        ' Free dates are passed raw, and the free texts and numbers pass through ToString, so
        ' DBNull becomes an empty string.
        ucdFreiDatum1.Value = ds("HK_DEF_FREIDATUM1")
        ucdFreiDatum2.Value = ds("HK_DEF_FREIDATUM2")
        ucdFreiDatum3.Value = ds("HK_DEF_FREIDATUM3")
        ucdFreiDatum4.Value = ds("HK_DEF_FREIDATUM4")
        ucdFreiDatum5.Value = ds("HK_DEF_FREIDATUM5")

        uctFreiText1.Value = ds("HK_DEF_FREITEXT1").ToString
        uctFreiText2.Value = ds("HK_DEF_FREITEXT2").ToString
        uctFreiText3.Value = ds("HK_DEF_FREITEXT3").ToString
        uctFreiText4.Value = ds("HK_DEF_FREITEXT4").ToString
        uctFreiText5.Value = ds("HK_DEF_FREITEXT5").ToString

        ucnFreiNum1.Value = ds("HK_DEF_FREINUM1").ToString
        ucnFreiNum2.Value = ds("HK_DEF_FREINUM2").ToString
        ucnFreiNum3.Value = ds("HK_DEF_FREINUM3").ToString
        ucnFreiNum4.Value = ds("HK_DEF_FREINUM4").ToString
        ucnFreiNum5.Value = ds("HK_DEF_FREINUM5").ToString

        ' CBool throws on DBNull, so the procedure must return a non-null value for every free
        ' bit, including for ID 0.
        uccFreiBit1.ValueChecked = CBool(ds("HK_DEF_FREIBIT1"))
        uccFreiBit2.ValueChecked = CBool(ds("HK_DEF_FREIBIT2"))
        uccFreiBit3.ValueChecked = CBool(ds("HK_DEF_FREIBIT3"))
        uccFreiBit4.ValueChecked = CBool(ds("HK_DEF_FREIBIT4"))
        uccFreiBit5.ValueChecked = CBool(ds("HK_DEF_FREIBIT5"))


        ' CopyToDataTable builds a new table holding a copy of the loaded row, so the caller gets
        ' a result separate from the source table.
        Dim dtRet = (New List(Of DataRow) From {ds}).CopyToDataTable
        Return dtRet
    End Function

    ''' <summary>
    ''' Assigns the fixed lookup SQL to the fields whose lists do not depend on other inputs; each
    ''' list shows only allowed rows (UNZULASSIG not set) in LDNR order. The owner, contract and
    ''' relation fields build their SQL in their ValueDataSource handlers instead, so those lists
    ''' follow the current ACL and owner.
    ''' </summary>
    Public Sub ValueData() Implements IHabTabControls.ValueData

        ' The ACL list shows the allowed ACLs linked to a user in TSP_USERS_ACL. When
        ' ID_USER_VERTRETER is non-zero it replaces ID_User; for example, with ID_User 5 and
        ' ID_USER_VERTRETER 9, the ACLs of user 9 are listed.
        uchSQL(uchACL, "SELECT ACL.ID,ACL.KURZ,ACL.LANG " & "FROM ACL WHERE ID IN (SELECT ACL.ID " & "FROM ACL INNER JOIN TSP_USERS_ACL ON ACL.ID = TSP_USERS_ACL.ID_ACL " & "WHERE ACL.UNZULASSIG = 0 AND TSP_USERS_ACL.ID_USERS = " & IIf(ID_USER_VERTRETER = 0, ID_User, ID_USER_VERTRETER) & ")" & " ORDER BY ACL.KURZ")

        uchSQL(uchFWJ, "SELECT T_FWJ.ID, T_FWJ.KURZ,T_FWJ.LANG " & _
                " FROM T_FWJ WHERE ISNULL(T_FWJ.UNZULASSIG,0)=0 ORDER BY T_FWJ.LDNR")
        uchSQL(uchZugangsart, "SELECT T_ZUGANGSART.ID, T_ZUGANGSART.KURZ,T_ZUGANGSART.LANG " & _
                    " FROM T_ZUGANGSART WHERE ISNULL(T_ZUGANGSART.UNZULASSIG,0)=0 ORDER BY T_ZUGANGSART.LDNR")

        uchSQL(uchEinschlagsart, "SELECT T_EINSCHLAGSART.ID, T_EINSCHLAGSART.KURZ,T_EINSCHLAGSART.LANG " & _
                    " FROM T_EINSCHLAGSART WHERE ISNULL(T_EINSCHLAGSART.UNZULASSIG,0)=0 ORDER BY T_EINSCHLAGSART.LDNR")

        uchSQL(uchRueckeart, "SELECT T_RUECKEART.ID, T_RUECKEART.KURZ,T_RUECKEART.LANG " & _
                    " FROM T_RUECKEART WHERE ISNULL(T_RUECKEART.UNZULASSIG,0)=0 ORDER BY T_RUECKEART.LDNR")

        uchSQL(uchAbfuhr, "SELECT T_ABFUHR.ID, T_ABFUHR.KURZ,T_ABFUHR.LANG " & _
                    " FROM T_ABFUHR WHERE ISNULL(T_ABFUHR.UNZULASSIG,0)=0 ORDER BY T_ABFUHR.LDNR")

        ' Sales and purchase delivery types come from the same T_LIEFERART table and are split by
        ' the IST_VK and IST_EK flags.
        uchSQL(uchLieferartVk, "SELECT T_LIEFERART.ID, T_LIEFERART.KURZ, T_LIEFERART.LANG" & _
               " FROM T_LIEFERART" & _
               " WHERE ISNULL(T_LIEFERART.UNZULASSIG,0)=0 AND ISNULL(T_LIEFERART.IST_VK,0)=1" & _
               " ORDER BY T_LIEFERART.LDNR")
        uchSQL(uchLieferartEk, "SELECT T_LIEFERART.ID, T_LIEFERART.KURZ, T_LIEFERART.LANG" & _
               " FROM T_LIEFERART" & _
               " WHERE ISNULL(T_LIEFERART.UNZULASSIG,0)=0 AND ISNULL(T_LIEFERART.IST_EK,0)=1" & _
               " ORDER BY T_LIEFERART.LDNR")

        uchSQL(uchProjekt, "SELECT T_PROJEKT.ID, T_PROJEKT.KURZ, T_PROJEKT.LANG" & _
               " FROM T_PROJEKT" & _
               " WHERE ISNULL(T_PROJEKT.UNZULASSIG,0)=0" & _
               " ORDER BY T_PROJEKT.LDNR")
        uchSQL(uchObjekt, "SELECT T_OBJEKT.ID, T_OBJEKT.KURZ, T_OBJEKT.LANG, T_OBJEKT.BEMERKUNG" & _
            " FROM T_OBJEKT" & _
          " WHERE ISNULL(T_OBJEKT.UNZULASSIG,0)=0" & _
          " ORDER BY T_OBJEKT.LDNR")
    End Sub

    ''' <summary>
    ''' The argument is inverted. True means view mode, with bolEditMode False and all five panels
    ''' disabled; False means edit mode with the panels enabled.
    ''' </summary>
    Public Sub EnableButtons(ByVal Value As Boolean) Implements IHabTabControls.EnableButtons
        Dim bolSetvar As Boolean = Value
        bolEditMode = Not bolSetvar
        EnabledGroupBoxDX(Not bolSetvar, ucCtrlKopf1.gcForm)
        EnabledGroupBoxDX(Not bolSetvar, ucCtrlKopf2.gcForm)
        EnabledGroupBoxDX(Not bolSetvar, ucCtrlKopf3.gcForm)
        EnabledGroupBoxDX(Not bolSetvar, ucCtrlKopfFreiRel.gcForm)
        EnabledGroupBoxDX(Not bolSetvar, ucCtrlKopfFrei1.gcForm)
    End Sub

#End Region

#Region "Action Edit-Save-Cancel-Delete"
    'Maskenbearbeitung abbrechen
    Public Sub ActionEditCancel() Implements IHabTabControls.ActionEditCancel
        ' Locks the panels and reloads from the database, which discards unsaved input. For a
        ' header never saved, IdHabKopf is still 0, so the defaults are proposed again.
        EnableButtons(True)
        RefreshData(IdHabKopf)
    End Sub

    'Closing ju/nein
    Public Function Closing() As Boolean Implements IHabTabControls.Closing
        ' Always lets the host close the tab; this control adds no unsaved-changes prompt.
        Return True
    End Function

    'Daten in der database speichern
    Public Function ActionSave() As Integer Implements IHabTabControls.ActionSave
        ' Captured before the insert below changes IdHabKopf, so that only headers that already
        ' existed get an UPDATE log entry.
        Dim IsNEW As Boolean = IdHabKopf = 0

        'prüfen ob eingabe ausreichend ist.
        If Not RequiredCheckDX("", ucCtrlKopf1.gcForm) Then Return 0
        If Not RequiredCheckDX("", ucCtrlKopf2.gcForm) Then Return 0
        If Not RequiredCheckDX("", ucCtrlKopf3.gcForm) Then Return 0
        If Not RequiredCheckDX("", ucCtrlKopfFreiRel.gcForm) Then Return 0
        If Not RequiredCheckDX("", ucCtrlKopfFrei1.gcForm) Then Return 0


        ' When the name check fails, focus moves to the name field and nothing is written.
        If Not CheckHabName(uctName.Value, uchACL.ValueID, IdHabKopf) Then
            C_Focus.SetFocus(Me, uctName)
            Return 0
        End If
        ' This runs before the insert, so for a new header it receives IdHabKopf 0. It is skipped
        ' entirely while the owner is locked.
        If Not uchWaldbesitzer.ValueLock Then HabForm_Set_WB_RECH(IdHabKopf, uchWaldbesitzer.ValueID, "KOPF", 0)


        ' The insert procedure only creates the row with ACL and users, then returns the new key
        ' in the first column. That key is locked under ID_HAB_KOPF and logged, and the writes
        ' below fill the remaining columns.
        If IdHabKopf = 0 Then

            With C_Data.Table("wfp_HAB_KOPF_INS", {C_Data.ParBindInt32("ID_ACL", uchACL.ValueID), C_Data.ParBindInt32("ID_USERS", C_SharedData.ID_User), C_Data.ParBindInt32("ID_USERS_ANDERUNG", C_SharedData.ID_User)})
                IdHabKopf = CInt(.Rows(0).Item(0))
                C_Lock.LockOn("ID_HAB_KOPF", IdHabKopf)
                LogKopf(LogAktion.INSERT, IdHabKopf)

            End With
        End If
        Dim s As Data.DataTable
        ' The check procedure's first column is shown as message IN-SP-01 with the text in braces.
        ' The save carries on either way, so the message informs the user but does not block the
        ' save. The ACL passed is the session's ID_ACL, not the one chosen on the form.
        s = C_Data.Table("cust_wfp_HAB_PRUF", {C_Data.ParBindInt32("pID_HAB_KOPF", IdHabKopf), C_Data.ParBindInt32("pID_USERS", C_SharedData.ID_User), C_Data.ParBindInt32("pID_ACL", C_SharedData.ID_ACL), C_Data.ParBindNVarCh("pHabTable", 12, "HAB_KOPF"), C_Data.ParBindInt32("pID_HabTable", IdHabKopf)})
        If s.Rows(0).Item(0).ToString.Trim <> "" Then
            Meldung("IN-SP-01{" & s.Rows(0).Item(0).ToString & "}", , , )
        End If

        ' The UPDATE log entry is written before the changes, only for existing headers. Each
        ' ExecuteFormatSQL call gets a table, a key column, the key, and column/value pairs, where
        ' a value is a control, a plain value or the literal GETDATE().
        If Not IsNEW Then LogKopf(LogAktion.UPDATE, IdHabKopf)
        'Tabl Kopf sichern
        ExecuteFormatSQL("HAB_KOPF", "ID", IdHabKopf, {{"ID_ACL", uchACL.ValueID}, {"NAME", uctName}, {"DATUM_DU", ucdDU}, {"DATUM_HAB", ucdHab}, {"ID_T_FWJ", uchFWJ}, {"BEMERKUNG_INTERN", ucrBemerkungIntern}, {"ID_USERS_ANDERUNG", C_SharedData.ID_User}, {"DATUM_ANDERUNG", "GETDATE()"}})
        'Tabl Kopf Def sichern
        ExecuteFormatSQL("HAB_KOPF_DEF", "ID_HAB_KOPF", IdHabKopf, {{"BEMERKUNG", ucrBemerkung.Value}, {"ID_ADR_WB", uchWaldbesitzer}, {"ID_VERTRAG_KOPF_WB", uchVertrag}, {"DATUM_FREIGABE", ucdDatumFreigabe}, {"DATUM_GESPERRT", ucdDatumGesperrt}, {"ID_T_ZUGANGSART", uchZugangsart}, {"ID_T_LIEFERART_VK", uchLieferartVk}, {"ID_T_LIEFERART_EK", uchLieferartEk}, {"ID_T_EINSCHLAGSART", uchEinschlagsart}, {"ID_T_RUECKEART", uchRueckeart}, {"ID_T_ABFUHR", uchAbfuhr}, {"ID_T_PROJEKT", uchProjekt}, {"ID_T_OBJEKT", uchObjekt}, {"LAGERORT", uctLagerort}, {"ABFRACHTUNGS_ORT", uctAbfOrtName}})

        ' A second write to the same HAB_KOPF_DEF row, keyed by ID_HAB_KOPF, covers the relation
        ' and free fields.
        ExecuteFormatSQL("HAB_KOPF_DEF", "ID_HAB_KOPF", IdHabKopf, {{"ID_T_RELTABLE1", uchRelTable1}, {"ID_T_RELTABLE2", uchRelTable2}, {"ID_T_RELTABLE3", uchRelTable3}, {"ID_T_RELTABLE4 ", uchRelTable4}, {"ID_T_RELTABLE5", uchRelTable5}, {"FREIDATUM1", ucdFreiDatum1}, {"FREIDATUM2", ucdFreiDatum2}, {"FREIDATUM3", ucdFreiDatum3}, {"FREIDATUM4", ucdFreiDatum4}, {"FREIDATUM5", ucdFreiDatum5}, {"FREITEXT1", uctFreiText1}, {"FREITEXT2", uctFreiText2}, {"FREITEXT3", uctFreiText3}, {"FREITEXT4", uctFreiText4}, {"FREITEXT5", uctFreiText5}, {"FREINUM1", ucnFreiNum1}, {"FREINUM2", ucnFreiNum2}, {"FREINUM3", ucnFreiNum3}, {"FREINUM4", ucnFreiNum4}, {"FREINUM5", ucnFreiNum5}, {"FREIBIT1", uccFreiBit1}, {"FREIBIT2", uccFreiBit2}, {"FREIBIT3", uccFreiBit3}, {"FREIBIT4", uccFreiBit4}, {"FREIBIT5", uccFreiBit5}})

        ' The update procedure runs after both tables are written. Its first-column text is shown
        ' in a message box, but the save is not stopped by it.
        s = C_Data.Table("cust_wfp_HAB_UPD", {C_Data.ParBindInt32("pID_HAB_KOPF", IdHabKopf), C_Data.ParBindInt32("pID_USERS", C_SharedData.ID_User), C_Data.ParBindInt32("pID_ACL", C_SharedData.ID_ACL), C_Data.ParBindNVarCh("pHabTable", 12, "HAB_KOPF"), C_Data.ParBindInt32("pID_HabTable", IdHabKopf)})
        If s.Rows(0).Item(0).ToString.Trim <> "" Then
            C_MssgBox.ucMssgBox(s.Rows(0).Item(0).ToString, , , )
        End If

        ' When the custom save procedure fails, 0 is returned. The rows written above stay in
        ' place, and the panels remain editable.
        If Not runCustProc("HAB_KOPF", "SPEICHERN", IdHabKopf) Then Return 0
        ' On success the control goes back to view mode and reloads, so values set on the server
        ' side, such as DATUM_ANDERUNG from GETDATE(), appear on screen.
        _IsChanged = True
        EnableButtons(True)
        'Daten in der MAske aktualisieren
        RefreshData(IdHabKopf)

        ' The add-on's SAVE hook runs after the reload, so it sees the saved state and the final
        ' IdHabKopf.
        c_hab.ExecuteCustomAddon(Me, IdHabKopf, HabTab, "SAVE", Nothing)

        Return IdHabKopf
    End Function

    '  Bearbeitunsmodus: sparen / abbrechen
    Public Function ActionEdit(ByVal isNew As Boolean) As Boolean Implements IHabTabControls.ActionEdit
        ' The EDIT hook runs only for existing headers; a new header goes straight to edit mode.
        If Not isNew Then
            c_hab.ExecuteCustomAddon(Me, IdHabKopf, HabTab, "EDIT", Nothing)
        End If
        EnableButtons(False)
        Return True
    End Function

    ''' <summary>
    ''' Reports success without deleting anything.
    ''' </summary>
    Public Function ActionDelete() As Boolean Implements IHabTabControls.ActionDelete

        Return True
    End Function

#Region "Helper"

    ''' <summary>
    ''' Always passes the current IdHabKopf as the first argument, plus False and an empty string,
    ''' so callers supply only the tab, button and item ID.
    ''' </summary>
    Private Function runCustProc(ByVal pStrTab As String, ByVal pButton As String, ByVal pIdItem As Integer) As Boolean
        Return C_hab.runCustProc(IdHabKopf, pStrTab, pButton, pIdItem, False, "")

    End Function
#End Region


#End Region


    ''' <summary>
    ''' For the HAB item ID_Item, reads the owner and contract stored on its HAB_LOS_KOPF. For each
    ''' address category of type WALDB it may then insert one HAB_RECH_DATA row, with price and VAT
    ''' left NULL. The owner and contract chosen on this form take precedence over the lot's values.
    ''' </summary>
    Public Sub SaveHabRechData(ByVal ID_Item As Integer)

        Dim VERTRAG_KOPF_WB As Integer = 0
        Dim ID_ADR_WB As Integer = 0
        Dim dt As DataTable = C_Data.Table("Select HAB_LOS_KOPF.ID_ADR_WB,HAB_LOS_KOPF.ID_VERTRAG_KOPF_WB FROM HAB INNER JOIN HAB_LOS_KOPF On HAB_LOS_KOPF.ID = HAB.ID_LOS_KOPF WHERE HAB.ID = " & ID_Item)
        If dt.Rows.Count > 0 Then
            ' Only the owner column is tested for DBNull; when it holds a value, both columns are
            ' read.
            If Not IsDBNull(dt.Rows(0)(0)) Then
                ID_ADR_WB = dt.Rows(0)("ID_ADR_WB")
                ' Prefixing "0" makes a DBNull contract read as 0 and leaves a real ID unchanged;
                ' for example, 7 becomes "07", which converts to 7.
                VERTRAG_KOPF_WB = ("0" & dt.Rows(0)("ID_VERTRAG_KOPF_WB"))
            End If
        End If
        dt = Nothing
        dt = C_Data.Table("Select ID,UPD_RECH_KUNDE FROM T_KAT_ADRESS WHERE TYP = 'WALDB'")

        For i = 0 To dt.Rows.Count - 1
            ' A category is skipped only when its UPD_RECH_KUNDE is "LISTE" (compared without
            ' case) and the lot has an owner. If the lot has no owner, every WALDB category is
            ' processed.
            If Not dt.Rows(i)("UPD_RECH_KUNDE").ToString.Equals("LISTE", StringComparison.CurrentCultureIgnoreCase) OrElse ID_ADR_WB = 0 Then
                ' A row is written only when there is an owner, either from the form or from the
                ' lot.
                If uchWaldbesitzer.ValueID <> "" Or ID_ADR_WB <> 0 Then
                    ' With no owner on the form, the lot's contract is used; otherwise the form's
                    ' contract is used. For example, owner "15" with an empty contract gives "0",
                    ' which becomes 0 and is written as NULL.
                    Dim _ID_VERTRAG_KOPF As Integer = CInt(IIf(uchWaldbesitzer.ValueID = "", VERTRAG_KOPF_WB, "0" & uchVertrag.ValueID))
                    C_Data.ExecuteSQL(" INSERT INTO HAB_RECH_DATA " & "(ID_HAB, ID_T_KAT_ADRESS, ID_USERS, ID_USERS_ANDERUNG, " & "DATUM_ANDERUNG, ID_ADR," & "ID_VERTRAG_KOPF, PREIS_EINH, ID_T_MWST)" & " VALUES (" & ID_Item & "," & dt.Rows(i)("ID") & "," _
                                    & C_SharedData.ID_User & "," & C_SharedData.ID_User & ",GETDATE(), " _
                                    & IIf(uchWaldbesitzer.ValueID = "", ID_ADR_WB, uchWaldbesitzer.ValueID) & "," _
                                    & IIf(_ID_VERTRAG_KOPF = 0, "NULL", _ID_VERTRAG_KOPF) &
                                    ",NULL, NULL)")


                End If
            End If
        Next


    End Sub


#Region "Control Event"


    'Datasource


    Private Sub uchWaldbesitzer_ValueDataSource() Handles uchWaldbesitzer.ValueDataSource

        ' The owner list is rebuilt each time it is requested, so it always reflects the current
        ' ACL. The FROM and WHERE parts come from C_Selection.MainFromWhere for ADR_WALDB_HELP.
        Dim FromMain As String = ""
        Dim WhereMain As String = ""
        C_Selection.MainFromWhere("ADR_WALDB_HELP", FromMain, WhereMain, "0" & uchACL.ValueID)
        uchSQL(uchWaldbesitzer, "SELECT ADR.ID, ADR.NUMMER, ADR.KURZBEZEICHNUNG" & _
            " FROM " & FromMain & IIf(WhereMain = "", "", " WHERE " & WhereMain))

    End Sub

    'PressCtrl
    Private Sub uchWaldbesitzer_ValuePressCtrl() Handles uchWaldbesitzer.ValuePressCtrl
        ' After a confirmed search, Tag is set to the current owner ID, so the reminder check in
        ' uchWaldbesitzer_ValueChanged finds no difference for that ID.
        Using F As New F_Adresse_Suchen

            If F.Run(uchWaldbesitzer.ValueID, "ADR_WALDB_HELP", "0" & uchACL.ValueID) Then
                uchWaldbesitzer.Tag = uchWaldbesitzer.ValueID
                uchWaldbesitzer.ValuePressCtrlOK = "ID"
            End If
        End Using
    End Sub

    ''' <summary>
    ''' Shows a reminder only when there was a previous baseline, the new ID is not empty, and it
    ''' differs from that baseline. For example, Tag "12" and new ID "15" show the reminder for 15,
    ''' after which Tag becomes "15".
    ''' </summary>
    Private Sub uchWaldbesitzer_ValueChanged() Handles uchWaldbesitzer.ValueChanged
        'Erinnerung anzeigen
        If uchWaldbesitzer.Tag IsNot Nothing AndAlso uchWaldbesitzer.ValueID <> "" AndAlso uchWaldbesitzer.Tag.ToString <> uchWaldbesitzer.ValueID Then
            ShowErinnerung(uchWaldbesitzer.ValueID)
        End If

        uchWaldbesitzer.Tag = uchWaldbesitzer.ValueID

        ' The count finds HAB rows of this header whose T_QUASATOR belongs to a different owner;
        ' any such row triggers warning In-HE-07. For a new header, IdHabKopf is 0, so no rows
        ' match.
        If uchWaldbesitzer.ValueID <> "" Then
            With C_Data.Table("SELECT COUNT(T_QUASATOR.ID) FROM HAB_KOPF " &
                              " INNER JOIN HAB_KOPF_DEF ON HAB_KOPF_DEF.ID_HAB_KOPF = HAB_KOPF.ID " &
                              " INNER JOIN HAB on HAB.ID_HAB_KOPF = HAB_KOPF.ID " &
                              " INNER JOIN T_QUASATOR on T_QUASATOR.ID = HAB.ID_T_QUASATOR " &
                              " WHERE HAB_KOPF.ID = " & IdHabKopf & " And T_QUASATOR.ID_ADR_WB <> " & uchWaldbesitzer.ValueID)
                If .Rows(0)(0) > 0 Then
                    Meldung("In-HE-07", , , )
                End If
            End With
            ' The contract is checked first; only when it then has no ID is a single open,
            ' released WALDB contract of the new owner filled in. Clearing the owner clears the
            ' contract text.
            uchVertrag.ValueCheck()
            If uchVertrag.ValueID = "" Then
                With C_Data.Table("SELECT VERTRAG_KOPF.ID," & "VERTRAG_KOPF.NUMMER" & " FROM VERTRAG_KOPF " & " LEFT JOIN ADR ON ADR.ID = VERTRAG_KOPF.ID_ADR_KU" & " LEFT JOIN T_KAT_ADRESS ON T_KAT_ADRESS.ID = VERTRAG_KOPF.ID_T_KAT_ADRESS" & " WHERE VERTRAG_KOPF.DATUM_ABGESCHLOSSEN IS NULL " & " AND VERTRAG_KOPF.DATUM_FREIGABE IS NOT NULL" & " AND T_KAT_ADRESS.TYP = 'WALDB'" & C_Selection.ACL("VERTRAG_KOPF", "0" & uchACL.ValueID) & " AND VERTRAG_KOPF.ID_ADR_KU = " & uchWaldbesitzer.ValueID)
                    If .Rows.Count = 1 Then
                        uchVertrag.ValueID = .Rows.Item(0)("ID").ToString
                        uchVertrag.Value = .Rows.Item(0)("NUMMER").ToString
                    End If
                End With
            End If
        Else
            uchVertrag.Value = ""
        End If
    End Sub

    'ValueChanged

    Private Sub uchACL_ValueChanged() Handles uchACL.ValueChanged

        'uchWaldbesitzer anpassen
        uchWaldbesitzer.ValueCheck()
        'vertrag kombofeld
        uchVertrag.ValueCheck()

    End Sub
    'Datasource


    Private Sub uchVertrag_ValueDataSource() Handles uchVertrag.ValueDataSource
        ' The contract list shows only open, released WALDB contracts under the current ACL. Once
        ' an owner is chosen, the list is narrowed to that owner's contracts.
        Dim bigWhere As String = ""
        bigWhere = "SELECT VERTRAG_KOPF.ID," & "VERTRAG_KOPF.NUMMER" _
                   & " FROM VERTRAG_KOPF " _
                   & " LEFT JOIN ADR ON ADR.ID = VERTRAG_KOPF.ID_ADR_KU" _
                   & " LEFT JOIN T_KAT_ADRESS ON T_KAT_ADRESS.ID = VERTRAG_KOPF.ID_T_KAT_ADRESS" _
                   & " WHERE VERTRAG_KOPF.DATUM_ABGESCHLOSSEN IS NULL " & " AND VERTRAG_KOPF.DATUM_FREIGABE IS NOT NULL" & " AND T_KAT_ADRESS.TYP = 'WALDB'" & (C_Selection.ACL("VERTRAG_KOPF", "0" & uchACL.ValueID)) _
                   & IIf(uchWaldbesitzer.ValueID = "", "", " AND VERTRAG_KOPF.ID_ADR_KU = " & uchWaldbesitzer.ValueID)
        uchSQL(uchVertrag, bigWhere)
        'Nur noch Verträge von der Waldbesitzer Listen

    End Sub

    'press

    Private Sub uchVertrag_ValuePressCtrl() Handles uchVertrag.ValuePressCtrl
        ' The filter mirrors uchVertrag_ValueDataSource. ID_Svertrag is used after the dialog to
        ' read NUMMER and fill the control, so the chosen ID has to come back through it; the
        ' first row is read unguarded.
        Dim ID_Svertrag As String = uchVertrag.ValueID
        Dim Where As String = "VERTRAG_KOPF.DATUM_ABGESCHLOSSEN Is NULL And VERTRAG_KOPF.DATUM_FREIGABE Is Not NULL And T_KAT_ADRESS.TYP = 'WALDB'" _
                              & C_Selection.ACL("VERTRAG_KOPF", "0" & uchACL.ValueID) _
                              & IIf(uchWaldbesitzer.ValueID = "", "", " AND VERTRAG_KOPF.ID_ADR_KU = " & uchWaldbesitzer.ValueID)
        Using F As New F_Vertrag_Auswahl
        If F.Run(ID_Svertrag, GetFrom("VERTRAG", 25, GetFrom("VERTRAG", 22, "")), Where, "'WALDB'") Then
            Dim dtVertrag As Data.DataTable = C_Data.Table("SELECT NUMMER FROM VERTRAG_KOPF WHERE ID = " & ID_Svertrag)
            uchVertrag.ValueID = ID_Svertrag
            uchVertrag.Value = dtVertrag.Rows(0).Item("NUMMER")
            uchVertrag.ValuePressCtrlOK = "ID"
        End If
        End Using
    End Sub

    ''' <summary>
    ''' When a contract is chosen with no owner set, the owner is taken from the contract's customer
    ''' address. An owner already present is never overwritten here.
    ''' </summary>
    Private Sub uchVertrag_ValueChanged() Handles uchVertrag.ValueChanged
        If uchVertrag.ValueID <> "" AndAlso uchWaldbesitzer.ValueID = "" Then
            With C_Data.Table("SELECT ADR.ID, ADR.NUMMER, ADR.KURZBEZEICHNUNG" & _
                           " FROM VERTRAG_KOPF " & _
                           " INNER JOIN ADR ON ADR.ID = VERTRAG_KOPF.ID_ADR_KU " & _
                              " WHERE VERTRAG_KOPF.ID = " & uchVertrag.ValueID)
                If .Rows.Count = 0 Then
                    uchWaldbesitzer.Value = ""
                Else
                    uchWaldbesitzer.ValueID = .Rows.Item(0)("ID").ToString
                    uchWaldbesitzer.Value = .Rows.Item(0)("NUMMER").ToString
                    uchWaldbesitzer.ValueLong = .Rows.Item(0)("KURZBEZEICHNUNG").ToString
                End If

            End With
        End If
    End Sub

    'Relation Table 1
    Private Sub uchRelTable1_ValueDataSource() Handles uchRelTable1.ValueDataSource
        ' Unlike the default query in RefreshData, this list has no STANDART filter, so all
        ' allowed rows of the position-1 type appear. BESCHREIBUNG and STANDART are added as extra
        ' columns.
        uchSQL(uchRelTable1, "SELECT T_RELTABLE.ID, T_RELTABLE.KURZ, T_RELTABLE.LANG, T_RELTABLE.BESCHREIBUNG , ISNULL(T_RELTABLE.STANDART,0) _STANDART " &
             "FROM T_RELTABLE WHERE ISNULL(T_RELTABLE.UNZULASSIG,0)=0 " & "AND T_RELTABLE.ID_T_RELTABLE_TYP IN(SELECT ID_T_RELTABLE_TYP " & "FROM EINST_REL_POS WHERE MODUL = 'HAB_KOPF' AND POS = 1) " & C_Selection.ACL("T_RELTABLE", "0" & uchACL.ValueID) & " ORDER BY T_RELTABLE.LDNR")
    End Sub

    'Relation Table 2

    Private Sub uchRelTable2_ValueDataSource() Handles uchRelTable2.ValueDataSource
        ' Same list as relation field 1, restricted to the type registered at position 2.
        uchSQL(uchRelTable2, "SELECT T_RELTABLE.ID, T_RELTABLE.KURZ, T_RELTABLE.LANG , T_RELTABLE.BESCHREIBUNG , ISNULL(T_RELTABLE.STANDART,0) _STANDART " &
            "FROM T_RELTABLE WHERE ISNULL(T_RELTABLE.UNZULASSIG,0)=0 " & "AND T_RELTABLE.ID_T_RELTABLE_TYP IN(SELECT ID_T_RELTABLE_TYP " & "FROM EINST_REL_POS WHERE MODUL = 'HAB_KOPF' AND POS = 2) " & C_Selection.ACL("T_RELTABLE", "0" & uchACL.ValueID) & " ORDER BY T_RELTABLE.LDNR")
    End Sub

    'Relation Table 3

    Private Sub uchRelTable3_ValueDataSource() Handles uchRelTable3.ValueDataSource
        ' Same list, restricted to the type registered at position 3.
        uchSQL(uchRelTable3, "SELECT T_RELTABLE.ID, T_RELTABLE.KURZ, T_RELTABLE.LANG , T_RELTABLE.BESCHREIBUNG , ISNULL(T_RELTABLE.STANDART,0) _STANDART " &
            "FROM T_RELTABLE WHERE ISNULL(T_RELTABLE.UNZULASSIG,0)=0 " & "AND T_RELTABLE.ID_T_RELTABLE_TYP IN(SELECT ID_T_RELTABLE_TYP " & "FROM EINST_REL_POS WHERE MODUL = 'HAB_KOPF' AND POS = 3) " & C_Selection.ACL("T_RELTABLE", "0" & uchACL.ValueID) & " ORDER BY T_RELTABLE.LDNR")
    End Sub

    'Relation Table 4

    Private Sub uchRelTable4_ValueDataSource() Handles uchRelTable4.ValueDataSource
        ' Same list, restricted to the type registered at position 4.
        uchSQL(uchRelTable4, "SELECT T_RELTABLE.ID, T_RELTABLE.KURZ, T_RELTABLE.LANG , T_RELTABLE.BESCHREIBUNG, ISNULL(T_RELTABLE.STANDART,0) _STANDART " &
            "FROM T_RELTABLE WHERE ISNULL(T_RELTABLE.UNZULASSIG,0)=0 " & "AND T_RELTABLE.ID_T_RELTABLE_TYP IN(SELECT ID_T_RELTABLE_TYP " & "FROM EINST_REL_POS WHERE MODUL = 'HAB_KOPF' AND POS = 4) " & C_Selection.ACL("T_RELTABLE", "0" & uchACL.ValueID) & " ORDER BY T_RELTABLE.LDNR")
    End Sub

    'Relation Table 5

    Private Sub uchRelTable5_ValueDataSource() Handles uchRelTable5.ValueDataSource

        ' Same list, restricted to the type registered at position 5.
        uchSQL(uchRelTable5, "SELECT T_RELTABLE.ID, T_RELTABLE.KURZ, T_RELTABLE.LANG , T_RELTABLE.BESCHREIBUNG , ISNULL(T_RELTABLE.STANDART,0) _STANDART " &
          "FROM T_RELTABLE WHERE ISNULL(T_RELTABLE.UNZULASSIG,0)=0 AND T_RELTABLE.ID_T_RELTABLE_TYP IN(SELECT ID_T_RELTABLE_TYP " & "FROM EINST_REL_POS WHERE MODUL = 'HAB_KOPF' AND POS = 5) " & C_Selection.ACL("T_RELTABLE", "0" & uchACL.ValueID) & " ORDER BY T_RELTABLE.LDNR")
    End Sub


#End Region


End Class
