' Loads one Los row of a HAB header into editors that live in five child layout panels, lets the
' user edit it, and saves it back through stored procedures and a field-to-column write. The
' constructor points this class's WithEvents fields at the panel editors. Run then fills the
' lookup sources, loads the row chosen by the form parameter and locks the panels. ActionEdit
' unlocks them, clearing and prefilling them first for a new Los. ActionSave validates, rejects a
' duplicate Los number, inserts if needed, writes every field and runs the check, update and
' custom procedures. IdLos, AclID, IdHabKopf and the cached DataSource table are shared by all of
' these steps, and frmParameter must be set before Run.
Imports DorlaVex
Imports LanviVo
Imports JalviVia
Imports WfpNGgen
Imports WfpLocCore
Imports LanreTo
Imports CalneRio
Imports ObneZo.c_hab
Imports LanviVo.C_Comm
Imports JalviVia.C_Layout
Imports LanviVo.C_Layout
Imports LanviVo.C_MssgBox
Imports LanviVo.C_Position

''' <summary>
''' Implements the IHabTabControls contract: callers use Run first, then ActionEdit, ActionSave or
''' ActionEditCancel, and read IdItem, IsChanged and IsReadOnly for the current state.
''' </summary>
Public Class ucHabLos
    Inherits DevExpress.XtraEditors.XtraUserControl
    Implements ObneZo.IHabTabControls
#Region "User Controls"
#Region "Losdaten"
    ''' <summary>
    ''' These fields own no editors of their own. The constructor points each one at the matching
    ''' editor inside a child panel, so this class can read, write and handle events on it by name.
    ''' </summary>
    Private WithEvents uctLosNr As ObraBex.MidetorTextEdit
    Private WithEvents ucdLos As ObraBex.MidetorDateEdit
    Private WithEvents uchWaldbesitzerLos As ObraBex.WfpHelpEdit
    Private WithEvents uchVertragLos As ObraBex.WfpHelpEdit
    Private WithEvents uchProjektLos As ObraBex.WfpHelpEdit
    Private WithEvents uchObjektLos As ObraBex.WfpHelpEdit
    Private WithEvents uctAbfOrtNameLos As ObraBex.MidetorTextEdit
    Private WithEvents ucrBemerkungLos As ObraBex.MidetorRtfEdit
    Private WithEvents uctLagerortLos As ObraBex.MidetorTextEdit
#End Region
#Region "Konditionen"
    Private WithEvents uchLieferartEkLos As ObraBex.WfpHelpEdit
    Private WithEvents uchZugangsartLos As ObraBex.WfpHelpEdit
    Private WithEvents uchLieferartVkLos As ObraBex.WfpHelpEdit
    Private WithEvents uchAbfuhrLos As ObraBex.WfpHelpEdit
    Private WithEvents uchRueckeartLos As ObraBex.WfpHelpEdit
    Private WithEvents uchEinschlagsartLos As ObraBex.WfpHelpEdit
#End Region
#Region "Verfügung"
    Private WithEvents uctFreigabeNameLos As ObraBex.MidetorTextEdit
    Private WithEvents uctGesperrtNameLos As ObraBex.MidetorTextEdit
    Private WithEvents ucdDatumFreigabeLos As ObraBex.MidetorDateEdit
    Private WithEvents ucdDatumGesperrtLos As ObraBex.MidetorDateEdit
    Private WithEvents ucdDatum As ObraBex.MidetorDateEdit
    Private WithEvents ucdDatumAnderun As ObraBex.MidetorDateEdit
    Private WithEvents uctUserCreate As ObraBex.MidetorTextEdit
    Private WithEvents uctUserAnderung As ObraBex.MidetorTextEdit
#End Region
#Region "Freifelder"
    Private WithEvents ucdFreiDatum5Los As ObraBex.MidetorDateEdit
    Private WithEvents ucdFreiDatum4Los As ObraBex.MidetorDateEdit
    Private WithEvents ucdFreiDatum3Los As ObraBex.MidetorDateEdit
    Private WithEvents ucdFreiDatum2Los As ObraBex.MidetorDateEdit
    Private WithEvents ucdFreiDatum1Los As ObraBex.MidetorDateEdit
    Private WithEvents ucnFreiNum5Los As ObraBex.MidetorNumberEdit
    Private WithEvents ucnFreiNum4Los As ObraBex.MidetorNumberEdit
    Private WithEvents ucnFreiNum3Los As ObraBex.MidetorNumberEdit
    Private WithEvents ucnFreiNum2Los As ObraBex.MidetorNumberEdit
    Private WithEvents ucnFreiNum1Los As ObraBex.MidetorNumberEdit
    Private WithEvents uccFreiBit5Los As ObraBex.WfpCheckEdit
    Private WithEvents uccFreiBit4Los As ObraBex.WfpCheckEdit
    Private WithEvents uccFreiBit3Los As ObraBex.WfpCheckEdit
    Private WithEvents uccFreiBit2Los As ObraBex.WfpCheckEdit
    Private WithEvents uccFreiBit1Los As ObraBex.WfpCheckEdit
#End Region
#Region "Freifelder Reltable"
    Private WithEvents uchRelTable3Los As ObraBex.WfpHelpEdit
    Private WithEvents uchRelTable2Los As ObraBex.WfpHelpEdit
    Private WithEvents uchRelTable1Los As ObraBex.WfpHelpEdit
    Private WithEvents uchRelTable5Los As ObraBex.WfpHelpEdit
    Private WithEvents uchRelTable4Los As ObraBex.WfpHelpEdit
#End Region
#Region "Freifelder Text"
    Private WithEvents uctFreiText5Los As ObraBex.MidetorTextEdit
    Private WithEvents uctFreiText4Los As ObraBex.MidetorTextEdit
    Private WithEvents uctFreiText3Los As ObraBex.MidetorTextEdit
    Private WithEvents uctFreiText2Los As ObraBex.MidetorTextEdit
    Private WithEvents uctFreiText1Los As ObraBex.MidetorTextEdit
#End Region
#End Region

#Region "Properties"
    '#### IHabTabControls #######################################
    Private _Id_HabKopf As Integer = 0
    ''' <summary>
    ''' This is only the local part of read-only. IsReadOnly combines it with the form parameter's
    ''' IsReadOnlyMain.
    ''' </summary>
    Private _IsReadOnly As Boolean = False
    ''' <summary>
    ''' Starts False and becomes True once ActionSave reaches the field write. Nothing in this class
    ''' sets it back.
    ''' </summary>
    Private _IsChanged As Boolean = False
    Private _TabName As String = ""
    Public ReadOnly Property IsChanged As Boolean Implements IHabTabControls.IsChanged
        Get
            Return _IsChanged
        End Get
    End Property
    Public ReadOnly Property IsEditMode As Boolean Implements IHabTabControls.IsEditMode
        Get
            Return bolEditMode
        End Get
    End Property
    ''' <summary>
    ''' Returns IdLos, so it is 0 for a new, unsaved Los and the row key after RefreshData or after
    ''' a successful insert.
    ''' </summary>
    Public ReadOnly Property IdItem As Integer Implements IHabTabControls.IdItem
        Get
            Return IdLos
        End Get
    End Property

    '############################################################

#End Region

#Region "IHabTabControls Implementation"
    '#### IHabTabControls #######################################
    Private frmParameter As C_HabFormParameter
    Private cl_ColumnCaptionHab As C_ColumnCaptionHab = Nothing
    ''' <summary>
    ''' Filled in Run. The Los-number lookup in uctLosNr_ValuePressCtrl declares its own local
    ''' collection with the same name and does not touch this one.
    ''' </summary>
    Private colString As Collection = Nothing
    Private isLoad As Boolean = True

    Private bolEditMode As Boolean = False
    ''' <summary>
    ''' Key of the HAB_LOS_KOPF row being shown. The value 0 means a new Los, and ActionSave uses it
    ''' to decide between insert and update before replacing it with the inserted key.
    ''' </summary>
    Private IdLos As Integer
    ''' <summary>
    ''' Taken from the header in RefreshData. It feeds every ACL fragment and MainFromWhere call in
    ''' the lookups, so a lookup opened before the first RefreshData sees 0.
    ''' </summary>
    Private AclID As Integer
    ''' <summary>
    ''' Cache behind DataSource. It holds all Los rows of the header, not just the one shown.
    ''' </summary>
    Private _dtSource As DataTable
    ''' <summary>
    ''' InitializeComponent must run first, because it creates the child panels that the assignments
    ''' below read from.
    ''' </summary>
    Public Sub New()
        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()
        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.
        With Me.ucCtrlLos1
            ' Assigning a WithEvents field attaches the Handles methods of this class to that
            ' editor's events. From here on, for example, a change in the panel's contract editor
            ' raises uchVertragLos_ValueChanged here.
            Me.uctLosNr = .uctLosNr
            Me.ucdLos = .ucdLos
            Me.uchWaldbesitzerLos = .uchWaldbesitzerLos
            Me.uchVertragLos = .uchVertragLos
            Me.uctAbfOrtNameLos = .uctAbfOrtNameLos
            Me.ucrBemerkungLos = .ucrBemerkungLos
            Me.uctLagerortLos = .uctLagerortLos
            Me.uchProjektLos = .uchProjektLos
            Me.uchObjektLos = .uchObjektLos
        End With
        With Me.ucCtrlLos2
            Me.uchLieferartEkLos = .uchLieferartEkLos
            Me.uchZugangsartLos = .uchZugangsartLos
            Me.uchLieferartVkLos = .uchLieferartVkLos
            Me.uchAbfuhrLos = .uchAbfuhrLos
            Me.uchRueckeartLos = .uchRueckeartLos
            Me.uchEinschlagsartLos = .uchEinschlagsartLos
        End With
        With Me.ucCtrlLos3
            Me.uctFreigabeNameLos = .uctFreigabeNameLos
            Me.uctGesperrtNameLos = .uctGesperrtNameLos
            Me.ucdDatumFreigabeLos = .ucdDatumFreigabeLos
            Me.ucdDatumGesperrtLos = .ucdDatumGesperrtLos
            Me.ucdDatum = .ucdDatum
            Me.ucdDatumAnderun = .ucdDatumAnderun
            Me.uctUserCreate = .uctUserCreate
            Me.uctUserAnderung = .uctUserAnderung
        End With
        With Me.ucCtrlLosFrei1
            Me.ucdFreiDatum5Los = .ucdFreiDatum5Los
            Me.ucdFreiDatum4Los = .ucdFreiDatum4Los
            Me.ucdFreiDatum3Los = .ucdFreiDatum3Los
            Me.ucdFreiDatum2Los = .ucdFreiDatum2Los
            Me.ucdFreiDatum1Los = .ucdFreiDatum1Los

            Me.ucnFreiNum5Los = .ucnFreiNum5Los
            Me.ucnFreiNum4Los = .ucnFreiNum4Los
            Me.ucnFreiNum3Los = .ucnFreiNum3Los
            Me.ucnFreiNum2Los = .ucnFreiNum2Los
            Me.ucnFreiNum1Los = .ucnFreiNum1Los

            Me.uccFreiBit5Los = .uccFreiBit5Los
            Me.uccFreiBit4Los = .uccFreiBit4Los
            Me.uccFreiBit3Los = .uccFreiBit3Los
            Me.uccFreiBit2Los = .uccFreiBit2Los
            Me.uccFreiBit1Los = .uccFreiBit1Los
        End With
        With Me.ucCtrlLosFreiRel
            Me.uctFreiText5Los = .uctFreiText5Los
            Me.uctFreiText4Los = .uctFreiText4Los
            Me.uctFreiText3Los = .uctFreiText3Los
            Me.uctFreiText2Los = .uctFreiText2Los
            Me.uctFreiText1Los = .uctFreiText1Los
            Me.uchRelTable5Los = .uchRelTable5Los
            Me.uchRelTable4Los = .uchRelTable4Los
            Me.uchRelTable3Los = .uchRelTable3Los
            Me.uchRelTable2Los = .uchRelTable2Los
            Me.uchRelTable1Los = .uchRelTable1Los
        End With
    End Sub
    ''' <summary>
    ''' Chains to the parameterless constructor so the editor wiring always happens. Callers using
    ''' the parameterless form must set SetFrmParamaters before Run, since Run and IsReadOnly read
    ''' frmParameter.
    ''' </summary>
    Public Sub New(ByVal pfrmParameter As C_HabFormParameter)
        Me.New()
        Me.frmParameter = pfrmParameter
    End Sub
    <System.ComponentModel.DesignerSerializationVisibility(ComponentModel.DesignerSerializationVisibility.Hidden)>
    Public Property DataSource As DataTable
        Get
            ' Loads on first read only, for the IdHabKopf current at that moment. Set IdHabKopf
            ' before the first read, because later changes of the header do not reload the table.
            If _dtSource Is Nothing Then
                _dtSource = C_Data.Table("wfp_HAB_LOS_KOPF_SEL", C_Data.ParBindInt32("ID_HAB_KOPF", IdHabKopf))
                ' Hands the freshly loaded table to C_hab.AddHabArtSum together with the header id
                ' and "LOS" before caching it. The cached copy returned later includes whatever
                ' that call added.
                C_hab.AddHabArtSum(IdHabKopf, "LOS", _dtSource)
                Return _dtSource
            Else
                Return _dtSource
            End If

        End Get
        Set(ByVal value As DataTable)
            ' Replaces the cache. Setting Nothing makes the next read load again from
            ' wfp_HAB_LOS_KOPF_SEL.
            _dtSource = value
        End Set
    End Property
    <System.ComponentModel.DesignerSerializationVisibility(ComponentModel.DesignerSerializationVisibility.Hidden)>
    Public Property IdHabKopf As Integer Implements IHabTabControls.IdHabKopf
        Get
            Return _Id_HabKopf
        End Get
        Set(ByVal value As Integer)
            _Id_HabKopf = value
        End Set
    End Property
    <System.ComponentModel.DesignerSerializationVisibility(ComponentModel.DesignerSerializationVisibility.Hidden)>
    Public Property IsReadOnly As Boolean Implements IHabTabControls.IsReadOnly
        Get
            ' Uses Or, so both sides are evaluated and either flag alone makes the tab read-only.
            ' This throws if frmParameter was never set.
            Return frmParameter.IsReadOnlyMain Or _IsReadOnly
        End Get
        Set(ByVal value As Boolean)
            _IsReadOnly = value
        End Set
    End Property
    <System.ComponentModel.DesignerSerializationVisibility(ComponentModel.DesignerSerializationVisibility.Hidden)>
    Public Property HabTab As String Implements IHabTabControls.HabTab
        Get
            Return _TabName
        End Get
        Set(ByVal value As String)
            _TabName = value
        End Set
    End Property

    Public Event OnButtonCloseClick As IHabTabControls.OnButtonCloseClickEventHandler Implements IHabTabControls.OnButtonCloseClick
    Public Event OnButtonCancelEditClick As IHabTabControls.OnButtonCancelEditClickEventHandler Implements IHabTabControls.OnButtonCancelEditClick
    Public Event OnButtonSaveClick As IHabTabControls.OnButtonSaveClickEventHandler Implements IHabTabControls.OnButtonSaveClick
    Public Event OnCustomAction As LanreTo.DataAction Implements IHabTabControls.OnCustomAction
    <System.ComponentModel.DesignerSerializationVisibility(ComponentModel.DesignerSerializationVisibility.Hidden)>
    Public WriteOnly Property SetFrmParamaters As C_HabFormParameter
        Set(ByVal value As C_HabFormParameter)
            frmParameter = value
        End Set
    End Property
    Sub Run() Implements IHabTabControls.Run
        ' Hides the captions of the five layout groups.
        For Each Gr As DevExpress.XtraLayout.LayoutControlGroup In {gr1, gr2, gr3, gr4, gr5}
            Gr.TextVisible = False
        Next
        cl_ColumnCaptionHab = New C_ColumnCaptionHab
        ' Loads localized strings by numeric keys into colString.
        colString = C_Loc.LoadColString(1, "214,580", "")
        ' Marks required inputs using the "HAB_LOS_POLTER" settings, then RefreshEingabeKopfLos
        ' adjusts four of the panels.
        C_Controls.RefreshEingabePlicht(Me.Controls, "HAB_LOS_POLTER")
        RefreshEingabeKopfLos(Me.Controls, {ucCtrlLos1.gcForm, ucCtrlLos2.gcForm, ucCtrlLosFrei1.gcForm, ucCtrlLosFreiRel.gcForm}.ToList, False)
        ' The contract editor takes over the Waldbesitzer lock, so both are locked or unlocked
        ' together.
        uchVertragLos.ValueLock = uchWaldbesitzerLos.ValueLock
        ' The lookup sources are set before RefreshData fills values into the same help editors.
        ValueData()

        ' The item id from the form parameter selects the row, and 0 or an unknown id produces an
        ' empty form.
        RefreshData(frmParameter.ID_Item)
        EnableButtons(True)
        ' Setup is complete from here on.
        isLoad = False
    End Sub
    Function RefreshData(pIdItem As Integer) As DataTable Implements IHabTabControls.RefreshData
        ' AclID is refreshed on every load, so lookups always use the ACL of the current header.
        AclID = getHabAclID(IdHabKopf)
        IdLos = pIdItem
        ' Rows are looked up by the incoming id before IdLos is normalized below.
        Dim R As DataRow = getRowData()
        ' Prefixing "0" turns a DBNull ID (from a new, empty row) into "0" and thus 0. A real ID
        ' such as 15 becomes "015", which converts back to 15.
        IdLos = "0" & R.Item("ID").ToString
        Me.uctLosNr.Value = R.Item("LOSNR").ToString
        ' Date fields receive the raw column value, so DBNull is handed to the date editor as is,
        ' while text fields go through ToString and get "" instead.
        Me.ucdLos.Value = R.Item("DATUM_LOS")
        Me.uchWaldbesitzerLos.ValueID = R.Item("ID_ADR_WB").ToString
        Me.uchWaldbesitzerLos.Value = R.Item("ADR_NUMMER").ToString
        Me.uchWaldbesitzerLos.ValueLong = R.Item("ADR_KURZ").ToString
        Me.uchVertragLos.ValueID = R.Item("ID_VERTRAG_KOPF_WB").ToString
        Me.uchVertragLos.Value = R.Item("VERTRAG_KOPFNUMMER").ToString
        Me.uctAbfOrtNameLos.Value = R.Item("ABFRACHTUNGS_ORT").ToString
        Me.ucrBemerkungLos.Value = R.Item("BEMERKUNG").ToString
        Me.uctLagerortLos.Value = R.Item("LAGERORT").ToString
        Me.uchProjektLos.ValueID = R.Item("ID_T_PROJEKT").ToString
        Me.uchProjektLos.Value = R.Item("T_PROJEKT_KURZ").ToString
        Me.uchProjektLos.ValueLong = R.Item("T_PROJEKT_LANG").ToString
        Me.uchObjektLos.ValueID = R.Item("ID_T_OBJEKT").ToString
        Me.uchObjektLos.Value = R.Item("T_OBJEKT_KURZ").ToString
        Me.uchObjektLos.ValueLong = R.Item("T_OBJEKT_LANG").ToString

        ' Each help editor is filled with three values: ValueID is the foreign key, Value is the
        ' short code and ValueLong is the long text.
        Me.uchZugangsartLos.ValueID = R.Item("ID_T_ZUGANGSART").ToString
        Me.uchZugangsartLos.Value = R.Item("T_ZUGANGSART_KURZ").ToString
        Me.uchZugangsartLos.ValueLong = R.Item("T_ZUGANGSART_LANG").ToString
        Me.uchLieferartVkLos.ValueID = R.Item("ID_T_LIEFERART_VK").ToString
        Me.uchLieferartVkLos.Value = R.Item("T_LIEFERART_VK_KURZ").ToString
        Me.uchLieferartVkLos.ValueLong = R.Item("T_LIEFERART_VK_LANG").ToString
        Me.uchLieferartEkLos.ValueID = R.Item("ID_T_LIEFERART_EK").ToString
        Me.uchLieferartEkLos.Value = R.Item("T_LIEFERART_EK_KURZ").ToString
        Me.uchLieferartEkLos.ValueLong = R.Item("T_LIEFERART_EK_LANG").ToString
        Me.uchEinschlagsartLos.ValueID = R.Item("ID_T_EINSCHLAGSART").ToString
        Me.uchEinschlagsartLos.Value = R.Item("T_EINSCHLAGSART_KURZ").ToString
        Me.uchEinschlagsartLos.ValueLong = R.Item("T_EINSCHLAGSART_LANG").ToString
        Me.uchRueckeartLos.ValueID = R.Item("ID_T_RUECKEART").ToString
        Me.uchRueckeartLos.Value = R.Item("T_RUECKEART_KURZ").ToString
        Me.uchRueckeartLos.ValueLong = R.Item("T_RUECKEART_LANG").ToString
        Me.uchAbfuhrLos.ValueID = R.Item("ID_T_ABFUHR").ToString
        Me.uchAbfuhrLos.Value = R.Item("T_ABFUHR_KURZ").ToString
        Me.uchAbfuhrLos.ValueLong = R.Item("T_ABFUHR_LANG").ToString

        Me.uctUserCreate.Value = R.Item("USERS_KURZ").ToString
        Me.ucdDatum.Value = R.Item("DATUM")
        Me.uctUserAnderung.Value = R.Item("USERS_AND_KURZ").ToString
        Me.ucdDatumAnderun.Value = R.Item("DATUM_ANDERUNG")
        Me.ucdDatumFreigabeLos.Value = R.Item("DATUM_FREIGABE")

        Me.uctFreigabeNameLos.Value = R.Item("USERS_FREIG_KURZ").ToString
        Me.ucdDatumGesperrtLos.Value = R.Item("DATUM_GESPERRT")
        Me.uctGesperrtNameLos.Value = R.Item("USERS_GESP_KURZ").ToString


        Me.uchRelTable1Los.ValueID = R.Item("ID_T_RELTABLE1").ToString
        Me.uchRelTable1Los.Value = R.Item("T_RELTABLE1_KURZ").ToString
        Me.uchRelTable1Los.ValueLong = R.Item("T_RELTABLE1_LANG").ToString
        Me.uchRelTable2Los.ValueID = R.Item("ID_T_RELTABLE2").ToString
        Me.uchRelTable2Los.Value = R.Item("T_RELTABLE2_KURZ").ToString
        Me.uchRelTable2Los.ValueLong = R.Item("T_RELTABLE2_LANG").ToString
        Me.uchRelTable3Los.ValueID = R.Item("ID_T_RELTABLE3").ToString
        Me.uchRelTable3Los.Value = R.Item("T_RELTABLE3_KURZ").ToString
        Me.uchRelTable3Los.ValueLong = R.Item("T_RELTABLE3_LANG").ToString
        Me.uchRelTable4Los.ValueID = R.Item("ID_T_RELTABLE4").ToString
        Me.uchRelTable4Los.Value = R.Item("T_RELTABLE4_KURZ").ToString
        Me.uchRelTable4Los.ValueLong = R.Item("T_RELTABLE4_LANG").ToString
        Me.uchRelTable5Los.ValueID = R.Item("ID_T_RELTABLE5").ToString
        Me.uchRelTable5Los.Value = R.Item("T_RELTABLE5_KURZ").ToString
        Me.uchRelTable5Los.ValueLong = R.Item("T_RELTABLE5_LANG").ToString

        Me.uctFreiText1Los.Value = R.Item("FREITEXT1").ToString
        Me.uctFreiText2Los.Value = R.Item("FREITEXT2").ToString
        Me.uctFreiText3Los.Value = R.Item("FREITEXT3").ToString
        Me.uctFreiText4Los.Value = R.Item("FREITEXT4").ToString
        Me.uctFreiText5Los.Value = R.Item("FREITEXT5").ToString
        Me.ucdFreiDatum1Los.Value = R.Item("FREIDATUM1")
        Me.ucdFreiDatum2Los.Value = R.Item("FREIDATUM2")
        Me.ucdFreiDatum3Los.Value = R.Item("FREIDATUM3")
        Me.ucdFreiDatum4Los.Value = R.Item("FREIDATUM4")
        Me.ucdFreiDatum5Los.Value = R.Item("FREIDATUM5")
        Me.ucnFreiNum1Los.Value = R.Item("FREINUM1").ToString
        Me.ucnFreiNum2Los.Value = R.Item("FREINUM2").ToString
        Me.ucnFreiNum3Los.Value = R.Item("FREINUM3").ToString
        Me.ucnFreiNum4Los.Value = R.Item("FREINUM4").ToString
        Me.ucnFreiNum5Los.Value = R.Item("FREINUM5").ToString
        ' DBNull becomes False. IIf evaluates both branches, but reading a DBNull item does not
        ' throw, so an empty FREIBIT1 simply leaves the box unchecked.
        Me.uccFreiBit1Los.ValueChecked = IIf(IsDBNull(R.Item("FREIBIT1")), False, R.Item("FREIBIT1"))
        Me.uccFreiBit2Los.ValueChecked = IIf(IsDBNull(R.Item("FREIBIT2")), False, R.Item("FREIBIT2"))
        Me.uccFreiBit3Los.ValueChecked = IIf(IsDBNull(R.Item("FREIBIT3")), False, R.Item("FREIBIT3"))
        Me.uccFreiBit4Los.ValueChecked = IIf(IsDBNull(R.Item("FREIBIT4")), False, R.Item("FREIBIT4"))
        Me.uccFreiBit5Los.ValueChecked = IIf(IsDBNull(R.Item("FREIBIT5")), False, R.Item("FREIBIT5"))

        ' Returns a one-row copy, so the caller gets the loaded data without a reference into the
        ' cached table.
        Return {R}.CopyToDataTable
    End Function
    Private Function getRowData() As DataRow
        ' Deleted rows are skipped before reading ID, because reading a field of a deleted DataRow
        ' throws. The first match on IdLos wins.
        Dim R As DataRow = (From w As DataRow In DataSource Where w.RowState <> DataRowState.Deleted AndAlso w.Field(Of Int32)("ID") = IdLos).FirstOrDefault
        If R Is Nothing Then
            ' When nothing matches, for example when IdLos is 0, a detached new row is returned.
            ' Its DBNull or default columns make RefreshData show an empty form.
            Return DataSource.NewRow
        Else
            Return R
        End If
    End Function
    Public Sub ValueData() Implements IHabTabControls.ValueData
        ' Each lookup lists only rows not flagged UNZULASSIG, ordered by LDNR. Most lookups also
        ' return the STANDART flag as _STANDART.
        uchSQL(uchProjektLos, "SELECT T_PROJEKT.ID, T_PROJEKT.KURZ, T_PROJEKT.LANG ,  ISNULL(T_PROJEKT.STANDART,0) _STANDART FROM T_PROJEKT WHERE ISNULL(T_PROJEKT.UNZULASSIG,0)=0 ORDER BY T_PROJEKT.LDNR")
        uchSQL(uchObjektLos, "SELECT T_OBJEKT.ID, T_OBJEKT.KURZ, T_OBJEKT.LANG , T_OBJEKT.BEMERKUNG ,  ISNULL(T_OBJEKT.STANDART,0) _STANDART FROM T_OBJEKT WHERE ISNULL(T_OBJEKT.UNZULASSIG,0)=0 ORDER BY T_OBJEKT.LDNR")
        uchSQL(uchZugangsartLos, "SELECT T_ZUGANGSART.ID, T_ZUGANGSART.KURZ,T_ZUGANGSART.LANG , ISNULL(T_ZUGANGSART.STANDART,0) _STANDART  FROM T_ZUGANGSART WHERE ISNULL(T_ZUGANGSART.UNZULASSIG,0)=0 ORDER BY T_ZUGANGSART.LDNR")
        ' Sales and purchase delivery types come from the same T_LIEFERART table and are split by
        ' its IST_VK and IST_EK flags.
        uchSQL(uchLieferartVkLos, "SELECT T_LIEFERART.ID, T_LIEFERART.KURZ, T_LIEFERART.LANG FROM T_LIEFERART WHERE ISNULL(T_LIEFERART.UNZULASSIG,0)=0 AND ISNULL(T_LIEFERART.IST_VK,0)=1 ORDER BY T_LIEFERART.LDNR")
        uchSQL(uchLieferartEkLos, "SELECT T_LIEFERART.ID, T_LIEFERART.KURZ, T_LIEFERART.LANG FROM T_LIEFERART WHERE ISNULL(T_LIEFERART.UNZULASSIG,0)=0 AND ISNULL(T_LIEFERART.IST_EK,0)=1 ORDER BY T_LIEFERART.LDNR")
        uchSQL(uchEinschlagsartLos, "SELECT T_EINSCHLAGSART.ID, T_EINSCHLAGSART.KURZ,T_EINSCHLAGSART.LANG  , ISNULL(T_EINSCHLAGSART.STANDART,0) _STANDART FROM T_EINSCHLAGSART WHERE ISNULL(T_EINSCHLAGSART.UNZULASSIG,0)=0 ORDER BY T_EINSCHLAGSART.LDNR")
        uchSQL(uchRueckeartLos, "SELECT T_RUECKEART.ID, T_RUECKEART.KURZ,T_RUECKEART.LANG , ISNULL(T_RUECKEART.STANDART,0) _STANDART  FROM T_RUECKEART WHERE ISNULL(T_RUECKEART.UNZULASSIG,0)=0 ORDER BY T_RUECKEART.LDNR")
        uchSQL(uchAbfuhrLos, "SELECT T_ABFUHR.ID, T_ABFUHR.KURZ,T_ABFUHR.LANG ,  ISNULL(T_ABFUHR.STANDART,0) _STANDART  FROM T_ABFUHR WHERE ISNULL(T_ABFUHR.UNZULASSIG,0)=0 ORDER BY T_ABFUHR.LDNR")
    End Sub
    ''' <summary>
    ''' TrackButtonsEnable
    ''' </summary>
    Sub EnableButtons(Value As Boolean) Implements IHabTabControls.EnableButtons
        ' The five panels are switched with the negated value. EnableButtons(True) follows
        ' loading, saving and cancel, and EnableButtons(False) is used when editing starts.
        Dim isEnabled As Boolean = Value
        ' ##########################################
        EnabledGroupBoxDX(Not isEnabled, Me.ucCtrlLos1.gcForm)
        ' ##########################################
        EnabledGroupBoxDX(Not isEnabled, Me.ucCtrlLos2.gcForm)
        ' ##########################################
        EnabledGroupBoxDX(Not isEnabled, Me.ucCtrlLos3.gcForm)
        ' ##########################################
        EnabledGroupBoxDX(Not isEnabled, Me.ucCtrlLosFreiRel.gcForm)
        ' ##########################################
        EnabledGroupBoxDX(Not isEnabled, Me.ucCtrlLosFrei1.gcForm)

    End Sub
    ''' <summary>
    ''' Cancelling only relocks the panels. The editors keep whatever was typed until the next
    ''' RefreshData.
    ''' </summary>
    Public Sub ActionEditCancel() Implements IHabTabControls.ActionEditCancel
        EnableButtons(True)
    End Sub
    Public Function Closing() As Boolean Implements IHabTabControls.Closing
        ' Closing is never blocked.
        Return True
    End Function
    Public Function ActionSave() As Integer Implements IHabTabControls.ActionSave
        ' Decided before anything else, because IdLos is overwritten by the insert further down.
        Dim isnew As Boolean = IdLos = 0

        '#####################
        If Not RequiredCheckDX("", Me.ucCtrlLos1.gcForm) Then Return 0
        '#####################
        If Not RequiredCheckDX("", Me.ucCtrlLos2.gcForm) Then Return 0
        '#####################
        If Not RequiredCheckDX("", Me.ucCtrlLos3.gcForm) Then Return 0
        '#####################
        If Not RequiredCheckDX("", Me.ucCtrlLosFreiRel.gcForm) Then Return 0
        '#####################
        If Not RequiredCheckDX("", Me.ucCtrlLosFrei1.gcForm) Then Return 0
        ' Counts Los rows of this header that have the same number. The "0" prefix keeps the
        ' literal numeric, for example header 12 gives "=012", which still equals 12.
        With C_Data.Table("SELECT COUNT(HAB_LOS_KOPF.LOSNR) CNT" &
                          " FROM HAB_LOS_KOPF " &
                          " WHERE HAB_LOS_KOPF.ID_HAB_KOPF =0" & IdHabKopf &
                          " AND LOSNR='" & Replace(uctLosNr.Value, "'", "''") & "'" &
                          If(Not isnew, " AND HAB_LOS_KOPF.ID <> 0" & IdLos, ""))
            If .Rows.Count > 0 Then
                If .Rows(0)("CNT") > 0 Then
                    ' Warns with the field caption and the entered number in braces, focuses the
                    ' number and aborts with 0.
                    C_MssgBox.Meldung("FE-G1-48{" & Me.uctLosNr.ValueCaption & "}{" & Me.uctLosNr.Value & "}", ucMssgBoxTyp.Warnung, "", "")
                    Me.uctLosNr.Focus()
                    Return 0
                End If
            End If
        End With

        ' For an existing Los whose Waldbesitzer is not locked, HabForm_Set_WB_RECH is called with
        ' the header, the chosen address id, "LOS" and the Los id, before the fields are written.
        If Not uchWaldbesitzerLos.ValueLock Then
            If Not isnew Then
                Call HabForm_Set_WB_RECH(IdHabKopf, uchWaldbesitzerLos.ValueID, "LOS", IdLos)
            End If
        End If
        ' #################################################################################
        ' #################################################################################
        If isnew Then
            ' The insert procedure returns the new key in the first cell. From here on, IdLos is
            ' that key, so the check, the log, the field write and the custom procedures all
            ' target the new row.
            IdLos = C_Data.Table("wfp_HAB_LOS_KOPF_INS",
                                 C_Data.ParBindInt32("ID_HAB_KOPF", IdHabKopf),
                                 C_Data.ParBindNVarCh("LOSNR", 20, Me.uctLosNr.Value),
                                 C_Data.ParBindInt32("ID_USERS", C_SharedData.ID_User),
                                 C_Data.ParBindInt32("ID_USERS_ANDERUNG", C_SharedData.ID_User)).Rows(0)(0)
            C_hab_Log.LogLos(C_hab_Log.LogAktion.INSERT, IdLos)

        End If
        ' ########################################
        With C_Data.Table("cust_wfp_HAB_PRUF",
                          C_Data.ParBindInt32("pID_HAB_KOPF", IdHabKopf),
                          C_Data.ParBindInt32("pID_USERS", C_SharedData.ID_User),
                          C_Data.ParBindInt32("pID_ACL", C_SharedData.ID_ACL),
                          C_Data.ParBindNVarCh("pHabTable", 12, "HAB_LOS_KOPF"),
                          C_Data.ParBindInt32("pID_HabTable", IdLos))
            If Not .Rows(0).Item(0).ToString.Trim = "" Then
                C_MssgBox.Meldung("IN-SP-01{" & .Rows(0).Item(0).ToString & "}", ucMssgBoxTyp.Hinweis, "", "")
            End If
        End With
        ' Existing rows log UPDATE before the field write, while new rows already logged INSERT
        ' above. The list that follows maps each HAB_LOS_KOPF column to its editor; DATUM_ANDERUNG
        ' gets the text GETDATE() and ID_USERS_ANDERUNG gets the current user.
        If Not isnew Then
            C_hab_Log.LogLos(C_hab_Log.LogAktion.UPDATE, IdLos)
        End If
        ' ########################################
        LanviVo.C_Layout.ExecuteFormatSQL("HAB_LOS_KOPF", "ID", IdLos, {
                                      {"ID_ADR_WB", Me.uchWaldbesitzerLos},
                                      {"ID_VERTRAG_KOPF_WB", Me.uchVertragLos},
                                      {"LOSNR", Me.uctLosNr},
                                      {"DATUM_LOS", Me.ucdLos},
                                      {"BEMERKUNG", Me.ucrBemerkungLos},
                                      {"ID_T_PROJEKT", Me.uchProjektLos},
                                      {"ID_T_OBJEKT", Me.uchObjektLos},
                                      {"LAGERORT", Me.uctLagerortLos},
                                      {"ABFRACHTUNGS_ORT", Me.uctAbfOrtNameLos},
                                      {"ID_T_ZUGANGSART", Me.uchZugangsartLos},
                                      {"ID_T_LIEFERART_VK", Me.uchLieferartVkLos},
                                      {"ID_T_LIEFERART_EK", Me.uchLieferartEkLos},
                                      {"ID_T_EINSCHLAGSART", Me.uchEinschlagsartLos},
                                      {"ID_T_RUECKEART", Me.uchRueckeartLos},
                                      {"ID_T_ABFUHR", Me.uchAbfuhrLos},
                                      {"DATUM_ANDERUNG", "GETDATE()"},
                                      {"ID_USERS_ANDERUNG", C_SharedData.ID_User},
                                      {"DATUM_FREIGABE", Me.ucdDatumFreigabeLos},
                                      {"DATUM_GESPERRT", Me.ucdDatumGesperrtLos},
                                      {"ID_T_RELTABLE1", Me.uchRelTable1Los},
                                      {"ID_T_RELTABLE2", Me.uchRelTable2Los},
                                      {"ID_T_RELTABLE3", Me.uchRelTable3Los},
                                      {"ID_T_RELTABLE4", Me.uchRelTable4Los},
                                      {"ID_T_RELTABLE5", Me.uchRelTable5Los},
                                      {"FREITEXT1", Me.uctFreiText1Los},
                                      {"FREITEXT2", Me.uctFreiText2Los},
                                      {"FREITEXT3", Me.uctFreiText3Los},
                                      {"FREITEXT4", Me.uctFreiText4Los},
                                      {"FREITEXT5", Me.uctFreiText5Los},
                                      {"FREIDATUM1", Me.ucdFreiDatum1Los},
                                      {"FREIDATUM2", Me.ucdFreiDatum2Los},
                                      {"FREIDATUM3", Me.ucdFreiDatum3Los},
                                      {"FREIDATUM4", Me.ucdFreiDatum4Los},
                                      {"FREIDATUM5", Me.ucdFreiDatum5Los},
                                      {"FREINUM1", Me.ucnFreiNum1Los},
                                      {"FREINUM2", Me.ucnFreiNum2Los},
                                      {"FREINUM3", Me.ucnFreiNum3Los},
                                      {"FREINUM4", Me.ucnFreiNum4Los},
                                      {"FREINUM5", Me.ucnFreiNum5Los},
                                      {"FREIBIT1", Me.uccFreiBit1Los},
                                      {"FREIBIT2", Me.uccFreiBit2Los},
                                      {"FREIBIT3", Me.uccFreiBit3Los},
                                      {"FREIBIT4", Me.uccFreiBit4Los},
                                      {"FREIBIT5", Me.uccFreiBit5Los}
                                  })
        ' Set as soon as the row is written, even if a later step returns 0.
        _IsChanged = True
        ' ########################################
        With C_Data.Table("cust_wfp_HAB_UPD",
                          C_Data.ParBindInt32("pID_HAB_KOPF", IdHabKopf),
                          C_Data.ParBindInt32("pID_USERS", C_SharedData.ID_User),
                          C_Data.ParBindInt32("pID_ACL", C_SharedData.ID_ACL),
                          C_Data.ParBindNVarCh("pHabTable", 12, "HAB_LOS_KOPF"),
                          C_Data.ParBindInt32("pID_HabTable", IdLos))
            ' A non-blank first cell from the update procedure is shown as a hint and does not
            ' stop the save.
            If Not .Rows(0)(0).ToString.Trim = "" Then
                ucMssgBox(.Rows(0)(0).ToString, ucMssgBoxTyp.Hinweis, "", "")
            End If
        End With

        ' A False result returns 0 before the panels are relocked and before the SAVE add-on runs.
        ' The fields written above stay in the table.
        If Not runCustProc("SPEICHERN", IdLos) Then Return 0
        EnableButtons(True)
        ExecuteCustomAddon("SAVE")
        ' A non-zero return is the saved Los key, and 0 means the save stopped early.
        Return IdLos
    End Function
    Function ActionEdit(isNew As Boolean) As Boolean Implements IHabTabControls.ActionEdit
        ' Read-only, whether from the form or set locally, blocks both new and edit with a
        ' warning.
        If IsReadOnly Then
            C_MssgBox.Meldung("FE-G1-25", ucMssgBoxTyp.Warnung, "", "")
            Return False
        Else
            If isNew Then
                ' Resetting to 0 makes ActionSave treat the next save as an insert.
                IdLos = 0
                ' The custom NEU procedure can veto before any editor is cleared.
                If Not runCustProc("NEU", 0) Then Return False
                ' All five panels are emptied before the defaults below are filled in, so no value
                ' from the previous Los survives.
                ClearGroupBoxControlsValue(Me.ucCtrlLos1.gcForm)
                ' ####################################
                ClearGroupBoxControlsValue(Me.ucCtrlLos2.gcForm)
                ' ####################################
                ClearGroupBoxControlsValue(Me.ucCtrlLos3.gcForm)
                ' ####################################
                ClearGroupBoxControlsValue(Me.ucCtrlLosFrei1.gcForm)
                ' ####################################
                ClearGroupBoxControlsValue(Me.ucCtrlLosFreiRel.gcForm)
                ' ####################################
                If uchWaldbesitzerLos.ValueLock Then
                    ' With a locked Waldbesitzer only the visible texts are cleared here.
                    uchWaldbesitzerLos.Value = ""
                    uchVertragLos.Value = ""
                Else
                    ' Filled by MainFromWhere with the FROM and WHERE parts of the allowed
                    ' Waldbesitzer addresses for this ACL.
                    Dim strFrom As String = ""
                    Dim strWhere As String = ""
                    MainFromWhere("ADR_WALDB_HELP", strFrom, strWhere, AclID)
                    ' TOP 2 is enough to tell exactly one allowed address from several.
                    With C_Data.Table("SELECT TOP 2 ADR.ID, ADR.NUMMER, ADR.KURZBEZEICHNUNG" &
                                      " FROM " & strFrom &
                                      IIf(strWhere = "", "", " WHERE " & strWhere))
                        ' Only a single allowed address is prefilled. With none or several, the
                        ' fields stay empty for the user to choose.
                        If .Rows.Count = 1 Then
                            uchWaldbesitzerLos.ValueID = .Rows(0).Item("ID").ToString
                            uchWaldbesitzerLos.Value = .Rows(0).Item("NUMMER").ToString
                            uchWaldbesitzerLos.ValueLong = .Rows(0).Item("KURZBEZEICHNUNG").ToString
                            ' ###############################################
                            With C_Data.Table("SELECT VERTRAG_KOPF.ID,VERTRAG_KOPF.NUMMER" &
                                            " FROM VERTRAG_KOPF " &
                                            " LEFT JOIN ADR ON ADR.ID = VERTRAG_KOPF.ID_ADR_KU" &
                                            " LEFT JOIN T_KAT_ADRESS ON T_KAT_ADRESS.ID = VERTRAG_KOPF.ID_T_KAT_ADRESS" &
                                            " WHERE VERTRAG_KOPF.DATUM_ABGESCHLOSSEN IS NULL " &
                                            " AND VERTRAG_KOPF.DATUM_FREIGABE IS NOT NULL" &
                                            " AND T_KAT_ADRESS.TYP = 'WALDB'" &
                                            ACL("VERTRAG_KOPF", AclID) &
                                            " AND VERTRAG_KOPF.ID_ADR_KU = " & IdValue(uchWaldbesitzerLos.ValueID))
                                ' The contract is prefilled only when exactly one open, released
                                ' WALDB contract of that address passes the ACL.
                                If .Rows.Count = 1 Then
                                    uchVertragLos.ValueID = .Rows(0).Item("ID").ToString
                                    uchVertragLos.Value = .Rows(0).Item("NUMMER").ToString
                                End If
                            End With
                            ' ###############################################

                        Else
                            uchWaldbesitzerLos.Value = ""
                            uchVertragLos.Value = ""
                        End If
                    End With
                End If
                ' The Los date defaults to the header's DATUM_HAB, and a missing header leaves it
                ' empty.
                With C_Data.Table("SELECT DATUM_HAB FROM HAB_KOPF WHERE ID=" & IdHabKopf)
                    If .Rows.Count > 0 Then
                        ucdLos.Value = .Rows(0).Item("DATUM_HAB")

                    End If
                End With
                ' Unlocked Abfuhr and the five RelTable editors receive their default values
                ' through ValueFillDefault.
                If Not uchAbfuhrLos.ValueLock Then uchAbfuhrLos.ValueFillDefault()

                If Not uchRelTable1Los.ValueLock Then uchRelTable1Los.ValueFillDefault()
                If Not uchRelTable2Los.ValueLock Then uchRelTable2Los.ValueFillDefault()
                If Not uchRelTable3Los.ValueLock Then uchRelTable3Los.ValueFillDefault()
                If Not uchRelTable4Los.ValueLock Then uchRelTable4Los.ValueFillDefault()
                If Not uchRelTable5Los.ValueLock Then uchRelTable5Los.ValueFillDefault()
            Else
                ' Editing needs a saved Los, so IdItem 0 (new or empty form) is refused with a
                ' warning.
                If IdItem <= 0 Then
                    C_MssgBox.Meldung("FE-GL-01", ucMssgBoxTyp.Warnung, "", "")
                    Return False
                End If
                ' The header must allow editing, then the custom BEARBEITEN procedure may still
                ' veto, and only after both does the EDIT add-on run.
                If Not (AllowEdit()) Then
                    Return False
                End If
                If Not runCustProc("BEARBEITEN", IdItem) Then Return False
                ExecuteCustomAddon("EDIT")
            End If
            ' Reached for both new and existing Los, and unlocks the panels.
            EnableButtons(False) 'Bearbeitung aactivieren
            Me.uctLosNr.Focus()
            Return True
        End If

    End Function
    Public Function ActionDelete() As Boolean Implements IHabTabControls.ActionDelete
        ' Always returns False, and no delete is performed here.
        Return False
    End Function
    Private Function AllowEdit() As Boolean
        Return C_hab.AllowEdit(IdHabKopf)
    End Function
    Public Function IsFreigabe() As Boolean
        ' True when the release date editor holds any value, and IsGespert checks the lock date
        ' the same way.
        Return Me.ucdDatumFreigabeLos.Value <> ""
    End Function
    Public Function IsGespert() As Boolean
        Return Me.ucdDatumGesperrtLos.Value <> ""
    End Function
    Private Function ExecuteCustomAddon(pAction As String)
        ' The add-on parameters carry the header id, not the Los id.
        Dim P As CalneRio.FormActionParameter = CalneRio.FormActionParameter.FillParamters("HAB_LOS_KOPF", IdHabKopf, Nothing)
        Dim FA As New CalneRio.C_FormAction(Me)
        Return FA.ExecuteCustomAddOn("F_HAB", pAction, P)
    End Function
    Private Function runCustProc(pButton As String, pIdItem As Integer) As Boolean
        ' Custom procedures always run against HAB_LOS_KOPF of this header for the given button
        ' and item.
        Return C_hab.runCustProc(IdHabKopf, "HAB_LOS_KOPF", pButton, pIdItem, False, "")
    End Function
    Private Function runCustProc(pStrTab As String, pButton As String, pIdItem As Integer) As Boolean
        Return C_hab.runCustProc(IdHabKopf, pStrTab, pButton, pIdItem, False, "")
    End Function

    Public Sub OnActionAdd(losNr As String)
        uctLosNr.Value = losNr
    End Sub

    Private Shared Function IdValue(pValueID As String) As String
        ' Round-trips the text through Integer, so only a plain whole number reaches the
        ' concatenated SQL. For example " 42 " gives "42", while "" or "4a" throws
        ' FormatException, which is why callers test for "" first.
        Return Integer.Parse(pValueID.Trim(), System.Globalization.CultureInfo.InvariantCulture).ToString(System.Globalization.CultureInfo.InvariantCulture)
    End Function
#End Region


#Region "Value Changed"

    Private Sub uchVertragLos_ValueChanged() Handles uchVertragLos.ValueChanged
        ' Only when a contract is set and no Waldbesitzer is chosen yet, the Waldbesitzer is taken
        ' from the contract's customer address.
        If Me.uchVertragLos.ValueID <> "" AndAlso Me.uchWaldbesitzerLos.ValueID = "" Then
            With C_Data.Table("SELECT ADR.ID, ADR.NUMMER, ADR.KURZBEZEICHNUNG" &
                              " FROM VERTRAG_KOPF " &
                              " INNER JOIN ADR ON ADR.ID = VERTRAG_KOPF.ID_ADR_KU" &
                              " WHERE VERTRAG_KOPF.ID = " & IdValue(Me.uchVertragLos.ValueID))
                ' No matching contract row clears only the visible Waldbesitzer text.
                If .Rows.Count = 0 Then
                    Me.uchWaldbesitzerLos.Value = ""
                Else
                    Me.uchWaldbesitzerLos.ValueID = .Rows(0).Item("ID").ToString
                    Me.uchWaldbesitzerLos.Value = .Rows(0).Item("NUMMER").ToString
                    Me.uchWaldbesitzerLos.ValueLong = .Rows(0).Item("KURZBEZEICHNUNG").ToString
                End If
            End With
        End If
    End Sub

#End Region

#Region "Launch Auswahl"
    Private Sub uchVertragLos_ValuePressCtrl() Handles uchVertragLos.ValuePressCtrl
        Dim valueID As String = Me.uchVertragLos.ValueID
        ' Uses the same open, released, WALDB and ACL rules as the contract data source. When a
        ' Waldbesitzer is chosen, it also narrows the list to that address.
        Dim sFilter As String = "VERTRAG_KOPF.DATUM_ABGESCHLOSSEN Is NULL And VERTRAG_KOPF.DATUM_FREIGABE Is Not NULL And T_KAT_ADRESS.TYP = 'WALDB'" & ACL("VERTRAG_KOPF", AclID) &
                                    If(Me.uchWaldbesitzerLos.ValueID = "", "", " AND VERTRAG_KOPF.ID_ADR_KU = " & IdValue(Me.uchWaldbesitzerLos.ValueID))
        Dim F_Vertrag_Auswahl As New F_Vertrag_Auswahl
        ' After Run returns True, valueID is used to look up NUMMER, and Rows(0) assumes that id
        ' exists in VERTRAG_KOPF.
        If F_Vertrag_Auswahl.Run(valueID, C_GenOld.GetFrom("VERTRAG", 25, C_GenOld.GetFrom("VERTRAG", 22, "")), sFilter, "'WALDB'") Then
            Dim TableRef As DataTable = C_Data.Table("SELECT NUMMER FROM VERTRAG_KOPF WHERE ID = " & IdValue(valueID))
            Me.uchVertragLos.ValueID = valueID
            Me.uchVertragLos.Value = TableRef.Rows(0)("NUMMER")
            ' Marks the pick as done by id, the same way the Waldbesitzer search does.
            Me.uchVertragLos.ValuePressCtrlOK = "ID"
        End If
        ' Disposed whether or not a contract was picked.
        F_Vertrag_Auswahl.Dispose()
    End Sub
    Private Sub uctLosNr_ValuePressCtrl() Handles uctLosNr.ValuePressCtrl
        Dim colString As Collection = C_Loc.LoadColString(2, "2649,542,491,487,495,499,418,1625,571,515,728,340,949", "")
        Dim STR_WHERE As String = "", STR_UNION As String = ""
        MainFromWhere("LOSVORGABE", STR_UNION, STR_WHERE, AclID)
        ' Lists Los templates not yet used in this header. The LEFT JOIN keeps at most one Los per
        ' number via MIN(ID), and LOS.ID IS NULL drops numbers already present, so the first
        ' visible column shows 'nein' for every listed row. ORDER BY 3 sorts by the template's
        ' LOSNR column. The length columns use LAENGE_DEC decimals, so 2 gives numeric(7,2).
        Dim strSql As String = "SELECT -1*LOS_VORGABE.ID,CASE WHEN LOS.ID IS NULL THEN 'nein' ELSE 'ja' END AS [" & colString("2649") & "]," &
                                         "LOS_VORGABE.LOSNR AS [" & colString("542") & "]," &
                                         "T_HOLZSORTE.KURZ AS [" & colString("491") & "]," &
                                         "T_HOLZART.KURZ AS [" & colString("487") & "]," &
                                         "T_GKL.KURZ AS [" & colString("495") & "]," &
                                         "T_STKLVON.KURZ AS [" & colString("499") & " " & colString("418") & "]," &
                                         "T_STKLBIS.KURZ AS [" & colString("499") & " " & colString("1625") & "]," &
                                         "CAST(LOS_VORGABE.LAENGE_VON as numeric(7," & C_AppSettings.GetAppSettings(Of Integer)("LAENGE_DEC") & ")) AS [" & colString("571") & " " & colString("418") & "]," &
                                         "CAST(LOS_VORGABE.LAENGE_BIS as numeric(7," & C_AppSettings.GetAppSettings(Of Integer)("LAENGE_DEC") & ")) AS [" & colString("571") & " " & colString("1625") & "]," &
                                         "T_NA.KURZ AS [" & colString("340") & "]," &
                                         "T_KALAMITAET.KURZ AS [" & colString("949") & "]," &
                                         "T_RINDENKENNZ.KURZ AS [" & colString("515") & "]," &
                                         "ADR.KURZBEZEICHNUNG  AS [" & colString("728") & "]," &
                                         "LOS_VORGABE.ORDNUNG" &
                                        " FROM LOS_VORGABE" &
                                        " LEFT JOIN (Select MIN(HAB_LOS_KOPF.ID) As ID, HAB_LOS_KOPF.LOSNR" &
                                        " FROM HAB_LOS_KOPF" &
                                        " WHERE HAB_LOS_KOPF.ID_HAB_KOPF = " & IdHabKopf &
                                        " GROUP BY HAB_LOS_KOPF.LOSNR) LOS ON LOS.LOSNR = LOS_VORGABE.LOSNR" &
                                        " LEFT JOIN ACL ON ACL.ID = LOS_VORGABE.ID_ACL_ORG" &
                                        " LEFT JOIN T_HOLZSORTE ON T_HOLZSORTE.ID = LOS_VORGABE.ID_T_HOLZSORTE" &
                                        " LEFT JOIN T_HOLZART ON T_HOLZART.ID = LOS_VORGABE.ID_T_HOLZART" &
                                        " LEFT JOIN T_GKL ON T_GKL.ID = LOS_VORGABE.ID_T_GKL" &
                                        " LEFT JOIN T_STKL T_STKLVON ON T_STKLVON.ID = LOS_VORGABE.ID_T_STKL_VON" &
                                        " LEFT JOIN T_STKL T_STKLBIS ON T_STKLBIS.ID = LOS_VORGABE.ID_T_STKL_BIS" &
                                        " LEFT JOIN T_RINDENKENNZ ON T_RINDENKENNZ.ID = LOS_VORGABE.ID_T_RINDENKENNZ" &
                                        " LEFT JOIN ADR  ON ADR.ID = LOS_VORGABE.ID_ADR" &
                                        " LEFT JOIN T_KALAMITAET On T_KALAMITAET.ID = LOS_VORGABE.ID_T_KALAMITAET" &
                                        " LEFT JOIN T_NA ON T_NA.ID = LOS_VORGABE.ID_T_NA" &
                                        " WHERE " & STR_WHERE &
                                        " AND LOS.ID IS NULL" &
                                        " ORDER BY 3,ORDNUNG"
        Dim myReturnId As Integer = 0
        ' The grid returns the negated template id from the first column, and it is negated back:
        ' -5 reads template 5.
        If GridHelp(Me.ParentForm, Me.uctLosNr.ValueCaption, myReturnId, strSql) Then
            Me.uctLosNr.Value = C_Data.Table("SELECT LOS_VORGABE.LOSNR FROM LOS_VORGABE WHERE ID = " & (-1 * myReturnId)).Rows(0)(0).ToString
            ' Sends a Tab key so focus leaves the number editor after the value is filled.
            SendKeys.Send("{TAB}")
        End If
    End Sub

    Private Sub uchWaldbesitzerLos_ValuePressCtrl() Handles uchWaldbesitzerLos.ValuePressCtrl
        Using F_Adresse_Suchen As New F_Adresse_Suchen
            ' The search uses the same ADR_WALDB_HELP rules and ACL as the Waldbesitzer data
            ' source.
            If F_Adresse_Suchen.Run(uchWaldbesitzerLos.ValueID, "ADR_WALDB_HELP", AclID) Then
                uchWaldbesitzerLos.ValuePressCtrlOK = "ID"
            End If
        End Using
    End Sub
    Private Sub uchWaldbesitzerLos_ValueChanged() Handles uchWaldbesitzerLos.ValueChanged
        ' Only for a saved Los with a chosen address. And evaluates both sides, but neither side
        ' has side effects.
        If Me.IdItem <> 0 And Me.uchWaldbesitzerLos.ValueID <> "" Then
            ' Counts HAB rows of this Los whose T_QUASATOR belongs to another Waldbesitzer. The
            ' "0" prefix keeps the id numeric, for example "<> 042". Any hit shows a hint only,
            ' and the new address is kept.
            If C_Data.Table("Select COUNT(T_QUASATOR.ID)" &
                            " FROM HAB_LOS_KOPF" &
                            " INNER JOIN HAB On HAB.ID_LOS_KOPF = HAB_LOS_KOPF.ID " &
                            " INNER JOIN T_QUASATOR On T_QUASATOR.ID = HAB.ID_T_QUASATOR " &
                            " WHERE HAB_LOS_KOPF.ID = " & Me.IdItem & " And T_QUASATOR.ID_ADR_WB <> 0" & IdValue(Me.uchWaldbesitzerLos.ValueID)).Rows.Item(0).Item(0) > 0 Then
                C_MssgBox.Meldung("In-HE-07", ucMssgBoxTyp.Hinweis, "", "")
            End If
        End If
    End Sub

#End Region

#Region "Value Data Source"

    Private Sub uchVertragLos_ValueDataSource() Handles uchVertragLos.ValueDataSource
        ' Built fresh on each request, so the contract list follows the currently chosen
        ' Waldbesitzer.
        Dim strSql As String = "SELECT VERTRAG_KOPF.ID,VERTRAG_KOPF.NUMMER" &
                               " FROM VERTRAG_KOPF " &
                               " LEFT JOIN ADR ON ADR.ID = VERTRAG_KOPF.ID_ADR_KU" &
                               " LEFT JOIN T_KAT_ADRESS ON T_KAT_ADRESS.ID = VERTRAG_KOPF.ID_T_KAT_ADRESS" &
                               " WHERE VERTRAG_KOPF.DATUM_ABGESCHLOSSEN IS NULL " &
                               " AND VERTRAG_KOPF.DATUM_FREIGABE IS NOT NULL" &
                               " AND T_KAT_ADRESS.TYP = 'WALDB'" &
                               ACL("VERTRAG_KOPF", AclID) &
                               If(Me.uchWaldbesitzerLos.ValueID = "", "", " AND VERTRAG_KOPF.ID_ADR_KU = " & IdValue(Me.uchWaldbesitzerLos.ValueID))
        uchSQL(uchVertragLos, strSql)
    End Sub

    Private Sub uchWaldbesitzerLos_ValueDataSource() Handles uchWaldbesitzerLos.ValueDataSource
        Dim strFrom As String = "", strWhere As String = ""
        ' The same ADR_WALDB_HELP FROM and WHERE parts as in ActionEdit, with WHERE added only
        ' when MainFromWhere produced a condition.
        MainFromWhere("ADR_WALDB_HELP", strFrom, strWhere, AclID)
        uchSQL(uchWaldbesitzerLos, "SELECT ADR.ID, ADR.NUMMER, ADR.KURZBEZEICHNUNG" &
                                    " FROM " & strFrom &
                                    IIf(strWhere = "", "", " WHERE " & strWhere))
    End Sub


    Private Sub uchRelTable1Los_ValueDataSource() Handles uchRelTable1Los.ValueDataSource
        ' Each RelTable editor N lists only entries whose type is configured for module HAB_KOPF
        ' at position N in EINST_REL_POS, filtered by the ACL fragment. Editors 2 to 5 repeat this
        ' with their own position.
        uchSQL(uchRelTable1Los, "SELECT T_RELTABLE.ID, T_RELTABLE.KURZ, T_RELTABLE.LANG , T_RELTABLE.BESCHREIBUNG , ISNULL(T_RELTABLE.STANDART,0) _STANDART " &
                                       "FROM T_RELTABLE " &
                                       "WHERE ISNULL(T_RELTABLE.UNZULASSIG,0)=0 " &
                                       "AND T_RELTABLE.ID_T_RELTABLE_TYP IN(SELECT ID_T_RELTABLE_TYP FROM EINST_REL_POS WHERE MODUL = 'HAB_KOPF' AND POS = 1) " &
                                       ACL("T_RELTABLE", AclID) & " " &
                                       "ORDER BY T_RELTABLE.LDNR")
    End Sub

    Private Sub uchRelTable2Los_ValueDataSource() Handles uchRelTable2Los.ValueDataSource
        uchSQL(uchRelTable2Los, "SELECT T_RELTABLE.ID, T_RELTABLE.KURZ, T_RELTABLE.LANG , T_RELTABLE.BESCHREIBUNG , ISNULL(T_RELTABLE.STANDART,0) _STANDART " &
                                       "FROM T_RELTABLE " &
                                       "WHERE ISNULL(T_RELTABLE.UNZULASSIG,0)=0 " &
                                       "AND T_RELTABLE.ID_T_RELTABLE_TYP IN(SELECT ID_T_RELTABLE_TYP FROM EINST_REL_POS WHERE MODUL = 'HAB_KOPF' AND POS = 2) " &
                                       ACL("T_RELTABLE", AclID) & " " &
                                       "ORDER BY T_RELTABLE.LDNR")
    End Sub

    Private Sub uchRelTable3Los_ValueDataSource() Handles uchRelTable3Los.ValueDataSource
        uchSQL(uchRelTable3Los, "SELECT T_RELTABLE.ID, T_RELTABLE.KURZ, T_RELTABLE.LANG , T_RELTABLE.BESCHREIBUNG, ISNULL(T_RELTABLE.STANDART,0) _STANDART " &
                                       "FROM T_RELTABLE " &
                                       "WHERE ISNULL(T_RELTABLE.UNZULASSIG,0)=0 " &
                                       "AND T_RELTABLE.ID_T_RELTABLE_TYP IN(SELECT ID_T_RELTABLE_TYP FROM EINST_REL_POS WHERE MODUL = 'HAB_KOPF' AND POS = 3) " &
                                       ACL("T_RELTABLE", AclID) & " " &
                                       "ORDER BY T_RELTABLE.LDNR")
    End Sub

    Private Sub uchRelTable4Los_ValueDataSource() Handles uchRelTable4Los.ValueDataSource
        uchSQL(uchRelTable4Los, "SELECT T_RELTABLE.ID, T_RELTABLE.KURZ, T_RELTABLE.LANG , T_RELTABLE.BESCHREIBUNG, ISNULL(T_RELTABLE.STANDART,0) _STANDART " &
                                       "FROM T_RELTABLE " &
                                       "WHERE ISNULL(T_RELTABLE.UNZULASSIG,0)=0 " &
                                       "AND T_RELTABLE.ID_T_RELTABLE_TYP IN(SELECT ID_T_RELTABLE_TYP FROM EINST_REL_POS WHERE MODUL = 'HAB_KOPF' AND POS = 4) " &
                                       ACL("T_RELTABLE", AclID) & " " &
                                       "ORDER BY T_RELTABLE.LDNR")
    End Sub

    Private Sub uchRelTable5Los_ValueDataSource() Handles uchRelTable5Los.ValueDataSource
        uchSQL(uchRelTable5Los, "SELECT T_RELTABLE.ID, T_RELTABLE.KURZ, T_RELTABLE.LANG , T_RELTABLE.BESCHREIBUNG , ISNULL(T_RELTABLE.STANDART,0) _STANDART " &
                                       "FROM T_RELTABLE " &
                                       "WHERE ISNULL(T_RELTABLE.UNZULASSIG,0)=0 " &
                                       "AND T_RELTABLE.ID_T_RELTABLE_TYP IN(SELECT ID_T_RELTABLE_TYP FROM EINST_REL_POS WHERE MODUL = 'HAB_KOPF' AND POS = 5) " &
                                       ACL("T_RELTABLE", AclID) & " " &
                                       "ORDER BY T_RELTABLE.LDNR")
    End Sub


#End Region


End Class
