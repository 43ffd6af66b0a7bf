' Prepares the timber offer edit page for one offer header. Run stores the offer ID and mode
' flags, reads grid layout, grouping and group count from the header's CONFIG_HOLZ field, and
' caches the timber units in alME. A new offer then goes straight into edit mode. Outside a
' wizard, either the Weiter or the Close button is shown.
Imports DevExpress.XtraBars
Imports CalbeTra
Imports DorlaVex

Imports MidetorNGgen

Partial Public Class ucAngebotHolz_edit
    Inherits BaseWizzardPage

    Private WithEvents badcKopfx As DevExpress.XtraBars.BarAndDockingController
    Private WithEvents pmExport As DevExpress.XtraBars.PopupMenu
    Private WithEvents pmReport As DevExpress.XtraBars.PopupMenu

    ' --- Interne Optionen und Variablen
    ' ---
    Private cbMain As ModuleConfig = New ModuleConfig()
    Private alME As ArrayList = New ArrayList()
    ''' <summary>
    ''' Sets isWizard after the default constructor has built the controls; Run reads it to hide the
    ''' close group.
    ''' </summary>
    Public Sub New(ByVal pIsWizard As Boolean)
        Me.New()
        isWizard = pIsWizard
    End Sub
    Public Sub New()

        ' Auf Aufruf des Designers erforderlich.
        InitializeComponent()

        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.
    End Sub
    ' --- Öffentliche Attribute und Eigenschaften
    ' ---
    Public ReadOnly Property isChanged() As Boolean
        Get
            Return bolChange
        End Get
    End Property
    Public ReadOnly Property IsEditing As Boolean
        Get
            ' Edit mode is signalled by the close button being disabled.
            Return Not bbiClose.Enabled
        End Get
    End Property
    Public ReadOnly Property IsWeiter As Boolean
        Get
            Return bolWeiter
        End Get
    End Property
    Public Sub Run(ByVal pIdAngebotKopf As Integer, ByVal pReadOnly As Boolean, ByVal pIstNew As Boolean)

        ' Merken des Setup-Wertes
        '
        IdAngebotKopf = pIdAngebotKopf
        bolReadOnly = pReadOnly
        bolNew = pIstNew
        ' Flags
        '
        bolWeiter = False
        ' Reset on every Run so a previous offer's state does not carry over.
        bolChange = False

        ' Setup lesen
        '
        Dim TBL As DataTable = C_Data.Table("SELECT CONFIG_HOLZ FROM ANGEBOT_KOPF WHERE ID  = " & IdAngebotKopf)
        Dim SAR As String()
        If TBL.Rows.Count = 1 Then
            cbMain = C_Gen.FillModuleColumns("ANGEBOT_HDS", "")
            SAR = Split(TBL.Rows(0).Item(0).ToString, "|")
            ' Pads the split to three entries, so a setting like "COLS|0" leaves SAR(2) as Nothing
            ' and the group count falls back to 0.
            ReDim Preserve SAR(2)

            gvMain.Tag = IIf(IsNothing(SAR(0)), "", SAR(0))
            ' Grouping is on when the second part is missing or equals "1".
            bolGrouping = IsNothing(SAR(1)) OrElse (SAR(1).ToString = "1")
            NumberOfGroups = If(IsNothing(SAR(2)), 0, "0" & SAR(2).ToString)
            RefreshGrid()
        End If
        TBL = Nothing

        ' Einheiten lesen
        Dim SQL As String = "SELECT ID,(CASE WHEN FM = 1 THEN 'KUBATUR' WHEN RM=1 THEN 'MENGE_RM' " & _
            "WHEN ATTO=1 THEN 'MENGE_ATTO' WHEN SRM=1 THEN 'MENGE_SRM' " & _
            "WHEN MWH=1 THEN 'MENGE_MWH' WHEN TRANSP=1 THEN 'MENGE_TRANSP' " & _
            "WHEN LUTRO=1 THEN 'MENGE_LUTRO' ELSE 'MENGE' END) AS TYP,KURZ " & _
            "FROM T_ME WHERE HOLZ = 1 ORDER BY (CASE WHEN FM = 1 THEN -10 WHEN RM=1 THEN -9 " & _
            "WHEN ATTO=1 THEN -8 WHEN SRM=1 THEN -7 WHEN MWH=1 THEN -6 " & _
            "WHEN LUTRO=1 THEN -5 ELSE T_ME.LDNR END)"

        alME = New ArrayList

        TBL = C_Data.Table(SQL)

        For ichtk As Integer = 0 To TBL.Rows.Count - 1
            ' Each entry holds the ID, the quantity column named by the unit's first set flag (FM
            ' before RM and so on), and the short name.
            alME.Add(New Object() {TBL.Rows(ichtk)("ID"), TBL.Rows(ichtk)("TYP").ToString, TBL.Rows(ichtk)("KURZ").ToString})
        Next

        TBL = Nothing


        ' Menü
        '
        If bolNew Then ' Falls Neu, gleich in Edit-Modus starten
            bbiBearbeiten.PerformClick()
        Else
            EnableButtons(True)
        End If
        ' Inside a wizard the close group is hidden and the Weiter/Close visibility below is
        ' skipped.
        If isWizard Then
            rpgClose.Visible = False
            Exit Sub
        End If

        ' New offers show only Weiter, existing ones only Close.
        bbiWeiter.Visibility = CInt(IIf(bolNew, BarItemVisibility.Always, BarItemVisibility.Never))
        bbiClose.Visibility = CInt(IIf(Not bolNew, BarItemVisibility.Always, BarItemVisibility.Never))
    End Sub
End Class
