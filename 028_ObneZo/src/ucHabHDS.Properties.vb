' Sets up and starts a tab control that edits one item belonging to a header record identified by
' IdHabKopf. The constructor copies references to the editors hosted in six child controls into
' this class's own fields, so other code can reach them by a single name. Callers set the header
' id, the type id and the form parameters through properties, then call Run, which builds helper
' objects and loads the display and data. DataSource loads its table lazily from those ids, so
' they must be set before it is first read.
Imports System.ComponentModel
Imports WfpLocCore
Imports LanreTo


Partial Public Class ucHabHDS
    Inherits DevExpress.XtraEditors.XtraUserControl
    Implements IHabTabControls

    ''' <summary>
    ''' Header record id, read by DataSource and by the item helper created in Run, so it must be
    ''' set before either is used.
    ''' </summary>
    Private _Id_HabKopf As Integer = 0
    Private _IsReadOnly As Boolean = False
    Private _IsChanged As Boolean = False
    Private _TabName As String = ""
    ''' <summary>
    ''' Backing flag for IsEditMode; it starts False.
    ''' </summary>
    Private bolEditMode As Boolean = False

    ''' <summary>
    ''' Item id exposed through IdItem; it stays zero until code inside the class assigns it.
    ''' </summary>
    Private Id_HDS As Integer = 0
    Private Id_Habart As Integer = 0


    'Ctrl



    Public Sub New()
        InitializeComponent()
        ' Each assignment copies a reference to the child's editor, not the editor itself, so a
        ' change made through either name is seen through both.
        With ucCtrlHab1
            uchHabart = .uchHabart
            tsRindeProzent = .tsRindeProzent
            uchErfassungsart = .uchErfassungsart
            tsStammNr = .tsStammNr
            ucnRindeWert = .ucnRindeWert
            uchRindenkennz = .uchRindenkennz
            uctErfassungsgruppe = .uctErfassungsgruppe
            uchKlst = .uchKlst
            uchFarbe = .uchFarbe
            sbPolterEdit = .sbPolterEdit
            uctLosKopf = .uctLosKopf
            sbLosEdit = .sbLosEdit
            uctPolter = .uctPolter
            ucnStammNr = .ucnStammNr
        End With
        With ucCtrlHab2
            uchStkl = .uchStkl
            uchGkl = .uchGkl
            uchHolzart = .uchHolzart
            uchHolzsorte = .uchHolzsorte
            ucnWasserGehalt = .ucnWasserGehalt
            ucnTrocken = .ucnTrocken
            ucnDm = .ucnDm
            tsUFakt = .tsUFakt
            ucnUFakt = .ucnUFakt
            uchMe = .uchMe
            ucnKubatur = .ucnKubatur
            ucnMenge = .ucnMenge
            ucnStk = .ucnStk
            ucnLaenge = .ucnLaenge
        End With
        With ucCtrlHab3
            ucRTFBemerkungHab = .ucRTFBemerkungHab
            ucnSchale_Netto = .ucnSchale_Netto
            ucnSchale_Brutto = .ucnSchale_Brutto
            ucnLKW_Tara = .ucnLKW_Tara
            ucnLKW_Brutto = .ucnLKW_Brutto
            ucnZopfdurchmesser = .ucnZopfdurchmesser
            uctAbfOrtNameHAB = .uctAbfOrtNameHAB
            uchGemarkung = .uchGemarkung
            uchQuasator = .uchQuasator
            uchKalamitat = .uchKalamitat
            uchNA = .uchNA
        End With
        With ucCtrlHab4
            uchObrinoMassnahme = .uchObrinoMassnahme
            uchErlossGruppeHab = .uchErlossGruppeHab
            uchBetriebsNrHab = .uchBetriebsNrHab
            uchKostentragerHab = .uchKostentragerHab
            uchProjektHab = .uchProjektHab
            uchAuftrag_Kopf = .uchAuftrag_Kopf
        End With
        With ucCtrlFrei1
            uctFreiText5Hab = .uctFreiText5Hab
            uctFreiText4Hab = .uctFreiText4Hab
            uctFreiText3Hab = .uctFreiText3Hab
            uctFreiText2Hab = .uctFreiText2Hab
            uctFreiText1Hab = .uctFreiText1Hab
            uchRelTable5Hab = .uchRelTable5Hab
            uchRelTable4Hab = .uchRelTable4Hab
            uchRelTable3Hab = .uchRelTable3Hab
            uchRelTable2Hab = .uchRelTable2Hab
            uchRelTable1Hab = .uchRelTable1Hab
        End With
        With ucCtrlFrei2
            uccFreiBit5Hab = .uccFreiBit5Hab
            uccFreiBit4Hab = .uccFreiBit4Hab
            uccFreiBit3Hab = .uccFreiBit3Hab
            uccFreiBit2Hab = .uccFreiBit2Hab
            uccFreiBit1Hab = .uccFreiBit1Hab
            ucnFreiNum5Hab = .ucnFreiNum5Hab
            ucnFreiNum4Hab = .ucnFreiNum4Hab
            ucnFreiNum3Hab = .ucnFreiNum3Hab
            ucnFreiNum2Hab = .ucnFreiNum2Hab
            ucnFreiNum1Hab = .ucnFreiNum1Hab
            ucdFreiDatum5Hab = .ucdFreiDatum5Hab
            ucdFreiDatum4Hab = .ucdFreiDatum4Hab
            ucdFreiDatum3Hab = .ucdFreiDatum3Hab
            ucdFreiDatum2Hab = .ucdFreiDatum2Hab
            ucdFreiDatum1Hab = .ucdFreiDatum1Hab
        End With
    End Sub

#Region "Prpoerties"
    ''' <summary>
    ''' Hidden keeps the Windows Forms designer from writing this runtime value into designer code.
    ''' </summary>
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Public Property IdHabKopf As Integer Implements IHabTabControls.IdHabKopf
        Get
            Return _Id_HabKopf
        End Get
        Set(value As Integer)
            _Id_HabKopf = value
        End Set
    End Property
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Public Property IsReadOnly As Boolean Implements IHabTabControls.IsReadOnly
        Get
            ' Either flag makes the control read-only, e.g. main False and local True gives True;
            ' VB Or evaluates both sides, so frmParameter must already be assigned through
            ' SetFrmParamaters.
            Return frmParameter.IsReadOnlyMain Or _IsReadOnly
        End Get
        Set(value As Boolean)
            _IsReadOnly = value
        End Set
    End Property
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Public Property HabTab As String Implements IHabTabControls.HabTab
        Get
            Return _TabName
        End Get
        Set(value As String)
            _TabName = value
        End Set
    End Property
    ''' <summary>
    ''' With no setter, callers can only read this flag; only code inside the class can change it.
    ''' </summary>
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
    Public ReadOnly Property IdItem As Integer Implements IHabTabControls.IdItem
        Get
            Return Id_HDS
        End Get
    End Property
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Public Property Id_T_Habart As Integer
        Get
            Return Id_Habart
        End Get
        Set(value As Integer)
            Id_Habart = value
        End Set
    End Property
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Public Property DataSource As DataTable
        Get
            ' The first read with no table loads it for the current IdHabKopf and Id_T_Habart and
            ' caches it. Later changes to those ids don't reload it until the setter is given
            ' Nothing.
            If _dtSource Is Nothing Then
                _dtSource = c_hab.GetHDSDatasource(IdHabKopf, Id_Habart)
            End If
            Return _dtSource
        End Get
        Set(value As DataTable)
            _dtSource = value
        End Set
    End Property
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Public WriteOnly Property SetFrmParamaters As C_HabFormParameter
        Set(value As C_HabFormParameter)
            frmParameter = value
        End Set
    End Property

#End Region
    Public Sub Run() Implements IHabTabControls.Run
        ' Hides the caption text of all six layout groups.
        For Each gr As DevExpress.XtraLayout.LayoutControlGroup In {gr1, gr2, gr3, gr4, gr5, gr6}
            gr.TextVisible = False
        Next

        ' Fresh helper objects are built on every Run call; the item helper takes the IdHabKopf
        ' value current at that moment.
        clItemHDS = New C_ItemHDS(IdHabKopf)
        cl_Menge = New c_HAB_UFakt
        cl_HabDll = New WfpTimber.TimberCalculator
        'Col
        ColString = C_Loc.LoadColString(0, "1431,641,642", "")
        ucCtrlHab2.lcMengeInfo.Text = C_Loc.MeldungText("IN-HE-04")
        CursorSteuerung("LOAD")

        Folgefelder("LOAD")
        ValueData()
        EnableButtons(True)
        ' The loading steps run in this order after the helpers exist, ending with a refresh for
        ' the item id held in the form parameters.
        RefreshData(frmParameter.ID_Item)


    End Sub

End Class
