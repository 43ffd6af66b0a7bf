' A user control that shows transport-order rows in a read-only DevExpress grid and keeps a
' DataTable with the column layout for those rows. Run is the entry point: it stores the source
' type and the assistant flag, loads localized messages and column strings, reads the
' pickup-address type, and then rebuilds the empty table. OnLoading only adjusts view options, and
' it touches the ID_T_ME column only if that column is already present. Callers reach the grid,
' the view, the table, the delivery date range and the replace flag through properties, and
' IsEmpty reports whether the table holds any rows.
Imports System.ComponentModel
Imports DevExpress.Skins
Imports DevExpress.LookAndFeel
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraEditors.Repository
Imports MidetorBasic.ucTextBoxButtonBase
Imports DevExpress.XtraGrid.Views.Grid
Imports MidetorLocCore
Imports MidetorBasic.C_Basic
Imports ObneZo.ObneZoModule
Imports MidetorBasic

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class ucGridTaAssitent
    Inherits DevExpress.XtraEditors.XtraUserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Managed components are released only on an explicit dispose; the base call always runs
        ' so the control's own handles are freed.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim GridLevelNode1 As DevExpress.XtraGrid.GridLevelNode = New DevExpress.XtraGrid.GridLevelNode()
        Me.gcTransAuft = New DevExpress.XtraGrid.GridControl()
        Me.gvTransAuft = New DevExpress.XtraGrid.Views.Grid.GridView()
        CType(Me.gcTransAuft, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvTransAuft, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'gcTransAuft
        '
        Me.gcTransAuft.AccessibleDescription = ""
        Me.gcTransAuft.AllowDrop = True
        Me.gcTransAuft.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcTransAuft.EmbeddedNavigator.Buttons.Append.Visible = False
        Me.gcTransAuft.EmbeddedNavigator.Buttons.CancelEdit.Visible = False
        Me.gcTransAuft.EmbeddedNavigator.Buttons.Edit.Visible = False
        Me.gcTransAuft.EmbeddedNavigator.Buttons.EndEdit.Visible = False
        Me.gcTransAuft.EmbeddedNavigator.Buttons.Remove.Visible = False
        GridLevelNode1.RelationName = "Level1"
        Me.gcTransAuft.LevelTree.Nodes.AddRange(New DevExpress.XtraGrid.GridLevelNode() {GridLevelNode1})
        Me.gcTransAuft.Location = New System.Drawing.Point(0, 0)
        Me.gcTransAuft.MainView = Me.gvTransAuft
        Me.gcTransAuft.Name = "gcTransAuft"
        Me.gcTransAuft.Size = New System.Drawing.Size(356, 249)
        Me.gcTransAuft.TabIndex = 22
        Me.gcTransAuft.UseEmbeddedNavigator = True
        Me.gcTransAuft.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvTransAuft})
        '
        'gvTransAuft
        '
        Me.gvTransAuft.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.gvTransAuft.FooterPanelHeight = 20
        Me.gvTransAuft.GridControl = Me.gcTransAuft
        Me.gvTransAuft.GroupSummary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridGroupSummaryItem(DevExpress.Data.SummaryItemType.Count, "HAB_NR", Nothing, "COUNT = {0}")})
        Me.gvTransAuft.Name = "gvTransAuft"
        Me.gvTransAuft.OptionsBehavior.AllowIncrementalSearch = True
        Me.gvTransAuft.OptionsBehavior.Editable = False
        Me.gvTransAuft.OptionsCustomization.AllowFilter = False
        Me.gvTransAuft.OptionsCustomization.AllowQuickHideColumns = False
        Me.gvTransAuft.OptionsFilter.AllowFilterEditor = False
        Me.gvTransAuft.OptionsFind.AllowFindPanel = False
        Me.gvTransAuft.OptionsLayout.Columns.StoreAllOptions = True
        Me.gvTransAuft.OptionsLayout.StoreAllOptions = True
        Me.gvTransAuft.OptionsLayout.StoreAppearance = True
        Me.gvTransAuft.OptionsMenu.EnableGroupPanelMenu = False
        Me.gvTransAuft.OptionsMenu.ShowConditionalFormattingItem = True
        Me.gvTransAuft.OptionsMenu.ShowFooterItem = True
        Me.gvTransAuft.OptionsMenu.ShowGroupSummaryEditorItem = True
        Me.gvTransAuft.OptionsPrint.AutoWidth = False
        Me.gvTransAuft.OptionsPrint.PrintDetails = True
        Me.gvTransAuft.OptionsPrint.PrintFilterInfo = True
        Me.gvTransAuft.OptionsPrint.PrintPreview = True
        Me.gvTransAuft.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.gvTransAuft.OptionsSelection.MultiSelect = True
        Me.gvTransAuft.OptionsView.ColumnAutoWidth = False
        Me.gvTransAuft.OptionsView.ShowFooter = True
        Me.gvTransAuft.OptionsView.ShowGroupPanel = False
        '
        'ucGridTaAssitent
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.gcTransAuft)
        Me.Name = "ucGridTaAssitent"
        Me.Size = New System.Drawing.Size(356, 249)
        CType(Me.gcTransAuft, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvTransAuft, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents gcTransAuft As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvTransAuft As DevExpress.XtraGrid.Views.Grid.GridView


    Private ReadOnly currentSkin As Skin = CommonSkins.GetSkin(UserLookAndFeel.Default)
    Private lActualData As New List(Of BririvoAssistentData)
    Private TypSource As String = "" '"(Transportauftrag|Fakturierung)" 
    Private IsAssistent As Boolean = True

    Private _datumLieferVon As Date?
    Private _datumLieferBis As Date?

    Private bolload As Boolean
    Private dtTA As DataTable = New DataTable
    Private bolChange As Boolean = False
    ''' <summary>
    ''' This starting value of 3 lasts only until Run replaces it with the value from
    ''' Get_Abholadresse_Typ.
    ''' </summary>
    Private prefillAbholadresse_JALVEVIA_Typ As Integer = 3

    ''' <summary>
    ''' Localized message texts keyed by their message code; GetMeldung reads from here.
    ''' </summary>
    Private ReadOnly dMsgList As New Dictionary(Of String, String)
    Private ColString As Collection
    Private _onlyNullValues As Boolean = True

    Public Sub Run(pTypSource As String, pIstAssistent As Boolean)
        TypSource = pTypSource
        IsAssistent = pIstAssistent

        ' Dictionary.Add throws ArgumentException for a key that already exists, so calling Run a
        ' second time on the same instance fails here. The appended " {0}" gives this message a
        ' placeholder that a caller can fill with String.Format.
        dMsgList.Add("FE-GL-10", C_Loc.MeldungText("FE-GL-10") + " {0}")
        dMsgList.Add("FE-LG-03", C_Loc.MeldungText("FE-LG-03"))
        dMsgList.Add("IN-G1-05", C_Loc.MeldungText("IN-G1-05"))
        dMsgList.Add("FE-G1-40", C_Loc.MeldungText("FE-G1-40"))

        ' Column captions are loaded once from a single comma-separated ID list and kept in
        ' ColString.
        ColString = C_Loc.LoadColString(0, "1000,1003,1004,1006,1007,1008,1009,1010,6,91,157,205,223,311,214,215,222,254,573,576,857,997,1277,1460,2192,2194,2213,487,495,2200, 2211,2199,2201,2205,2209,2206,2207,2179,2264,2197,2196,2198,2252,2203,2202,2204,2229,2230, 2191,2270,2243,2287,2214,2703,3364,3896,4214,4695,5204,2644,2212,511", "")

        prefillAbholadresse_JALVEVIA_Typ = C_LogistikJALVEVIA_Comm.Get_Abholadresse_Typ()

        ' The table is built last, so a table assigned through datatableTA before Run is discarded
        ' and replaced.
        TransportAuftrag_DataTable()

    End Sub

    Public Sub OnLoading()

        ' Columns(name) returns Nothing while the view has no such column, for example before a
        ' data source is bound, so the check prevents a null reference.
        If gvTransAuft.Columns("ID_T_ME") IsNot Nothing Then
            gvTransAuft.Columns("ID_T_ME").Visible = True
        End If


        gvTransAuft.OptionsMenu.ShowConditionalFormattingItem = True
        ' With this set, conditional formatting rules created through the menu enabled above are
        ' saved and restored with the grid layout.
        gvTransAuft.OptionsLayout.StoreFormatRules = True

        gvTransAuft.OptionsView.ShowFooter = True
    End Sub

    ''' <summary>
    ''' Hidden keeps the designer from writing a value for this property into InitializeComponent,
    ''' so it is set only at run time.
    ''' </summary>
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Public Property DatumLieferVon() As Date?
        Get
            Return _datumLieferVon
        End Get
        Set
            _datumLieferVon = Value
        End Set
    End Property

    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Public Property DatumLieferBis() As Date?
        Get
            Return _datumLieferBis
        End Get
        Set
            _datumLieferBis = Value
        End Set
    End Property

    ''' <summary>
    ''' The value defaults to True through _onlyNullValues.
    ''' </summary>
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Public Property ReplaceOnlyNullValues As Boolean
        Get
            Return _onlyNullValues
        End Get
        Set
            _onlyNullValues = Value
        End Set
    End Property

    ''' <summary>
    ''' Returns the bolChange flag, which starts as False.
    ''' </summary>
    Public ReadOnly Property IsChanged As Boolean
        Get
            Return bolChange
        End Get
    End Property

    Public ReadOnly Property Grid As DevExpress.XtraGrid.GridControl
        Get
            Return gcTransAuft
        End Get
    End Property

    Public ReadOnly Property GridView As DevExpress.XtraGrid.Views.Grid.GridView
        Get
            Return gvTransAuft
        End Get
    End Property

    ''' <summary>
    ''' Assigning a table here replaces dtTA directly, and its columns are not checked against the
    ''' layout built in TransportAuftrag_DataTable.
    ''' </summary>
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Public Property datatableTA As DataTable
        Get
            Return dtTA
        End Get
        Set
            dtTA = Value
        End Set
    End Property

    ''' <summary>
    ''' Returns True both for a missing table and for one with zero rows, so callers need no
    ''' separate null check.
    ''' </summary>
    Public ReadOnly Property IsEmpty() As Boolean
        Get
            If dtTA Is Nothing Then
                Return True
            Else
                If dtTA.Rows.Count = 0 Then Return True Else Return False
            End If
        End Get
    End Property

    Private Function GetMeldung(ByVal KOD As String) As String
        Dim sMeldung As String = Nothing

        ' Unknown codes fall back to the code itself. For example, "FE-GL-10" returns its
        ' localized text followed by " {0}", while "XX-00" returns "XX-00".
        If dMsgList.TryGetValue(KOD, sMeldung) Then Return sMeldung Else Return KOD

    End Function

    ''' <summary>
    ''' Erstellen einer leeren DataTable mit den TransportAuftrag-Columns 
    ''' </summary>
    Private Sub TransportAuftrag_DataTable()
        ' A new instance is created on every call, so any caller still holding the old table keeps
        ' its rows there and does not see this one.
        dtTA = New DataTable

        ' Columns added without a type default to String. Only MENGE, LAENGE, PROZENT (Decimal),
        ' IST_VORFRACHT (Boolean) and DATUM_VON/DATUM_BIS (Date) are typed.
        dtTA.Columns.Add("GUID")
        dtTA.Columns.Add("TYP")
        dtTA.Columns.Add("TA_NUMMER")
        dtTA.Columns.Add("NUMBER_")
        dtTA.Columns.Add("ID_BEREITSMELDUNG")
        dtTA.Columns.Add("BEREITSMELDUNG_NR")

        dtTA.Columns.Add("ID_VERTRAG_KOPF")
        dtTA.Columns.Add("VERTRAG_NR")
        dtTA.Columns.Add("GRUPPIERUNG")

        dtTA.Columns.Add("ID_VERTRAG_KOPF_KUNDE")
        dtTA.Columns.Add("VERTRAG_NR_KUNDE")


        dtTA.Columns.Add("ID_VERTRAG_MENGEN")
        dtTA.Columns.Add("MENGE", GetType(Decimal))
        dtTA.Columns.Add("ID_T_ME")

        dtTA.Columns.Add("ID_T_TRANSPORTMITTEL")
        dtTA.Columns.Add("ID_T_HOLZART")
        dtTA.Columns.Add("ID_T_GKL")

        dtTA.Columns.Add("ID_T_HOLZSORTE")
        dtTA.Columns.Add("ID_T_STKL")
        dtTA.Columns.Add("LAENGE", GetType(Decimal))

        dtTA.Columns.Add("IST_VORFRACHT", GetType(Boolean))
        dtTA.Columns.Add("ID_ADR_TRANSPORTER")
        dtTA.Columns.Add("ID_ADR_FAHRER")
        dtTA.Columns.Add("ID_ADR_LIEFERANT")
        dtTA.Columns.Add("ID_ADR_SUBLIEFERANT")
        dtTA.Columns.Add("ID_ADR_ABHOLADRESSE")
        dtTA.Columns.Add("ID_ADR_LIEFERUNG")

        dtTA.Columns.Add("DATUM_VON", GetType(Date))
        dtTA.Columns.Add("DATUM_BIS", GetType(Date))

        dtTA.Columns.Add("ID_ADR_EINKAUFER")
        dtTA.Columns.Add("ID_ADR_LOGISTIKKOORDINATOR")
        dtTA.Columns.Add("ID_ADR_LOGISTIKANSPRECHPARTNER")
        dtTA.Columns.Add("ID_ADR_KUNDE")
        dtTA.Columns.Add("ID_ACL_ORG")
        dtTA.Columns.Add("ID_T_ZERT_ART1")
        dtTA.Columns.Add("PROZENT", GetType(Decimal))
        dtTA.Columns.Add("ID_T_ZERT_ART2")
        dtTA.Columns.Add("BEMERKUNG")
        dtTA.Columns.Add("BEMERKUNG_INTERN")
        dtTA.Columns.Add("ID_ANLIEFERBESTAETIGUNG")
        dtTA.Columns.Add("IST_ANLIEFERUNG")
        dtTA.Columns.Add("IST_LOGISTIKKOORDINATOR")
        dtTA.Columns.Add("ID_JALVEVIA_APP_KONFIG_KOPF")

        ' The coordinates and SRID are added without a type, so they are stored as strings.
        dtTA.Columns.Add("LATITUDE")
        dtTA.Columns.Add("LONGITUDE")
        dtTA.Columns.Add("SRID")
    End Sub

End Class
