' Hosts the price-list editor for one contract. The constructor applies the required-field
' settings for the given address category and keeps the resulting required state of the two length
' fields. Run stores the contract parameters and sets up menus and form strings on its first call.
' Unless editing is already in progress, it rebuilds the grid bands from the contract's category
' and its billing rows, loads the unit checkbox and refreshes the grid. It then sets the buttons,
' enters edit mode for new contracts and attaches drag-and-drop once. The bolInit, bolDragInit and
' bolLoad flags carry state between calls.
Option Explicit On

Imports DevExpress.Data
Imports DevExpress.Utils
Imports DevExpress.Utils.Behaviors
Imports DevExpress.Utils.DragDrop
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports CalbeTra.C_GlString
Imports LanreTo
Imports DorlaVex

Partial Public Class ucVertragPreis_edit : Inherits ucBaseVertragPreis_Edit

    'Wird vom Windows Form-Designer benötigt.

    Private bolLoad As Boolean = True 'Daten werden noch geladen
    Private bolInit As Boolean = True 'Fenster wird zum ersten Mal initialisiert
    Private bolDragInit As Boolean = False 'Drag and Drop wurde angehängt
    Private defaultVonPflicht As Boolean = False
    Private defaultBisPflicht As Boolean = False
    ''' <summary>
    ''' Localized strings loaded by key list; ColString supplies the sum-band caption and the
    ''' fallback band subtitle.
    ''' </summary>
    Private ReadOnly ColString As Collection = MidetorLocCore.C_Loc.LoadColString(0, "752,2879,1385", "")
    ''' <summary>
    ''' Second localized string set; its entries are joined in pairs to form the captions of the
    ''' three date-to fields.
    ''' </summary>
    Private ReadOnly ColString1 As Collection = MidetorLocCore.C_Loc.LoadColString(1, "434, 813, 1373, 1374", "")

    Sub New(ByVal TypKatAdr As String)
        InitializeComponent()
        'Set new required
        C_Controls.RefreshEingabePlicht(Me.Controls, "HOLZVERTRAGE_" & TypKatAdr, "xtpPreise")
        ' Read after RefreshEingabePlicht, so these hold the configured required state of the
        ' length fields rather than the designer default.
        defaultBisPflicht = ucnLaengeBis.ValueRequired
        defaultVonPflicht = ucnLaengeVon.ValueRequired
    End Sub

    Public Overrides ReadOnly Property IsChanged As Boolean
        Get
            Return bolChange
        End Get
    End Property
    Public Overrides ReadOnly Property IsEditing As Boolean
        Get
            ' Editing is inferred from the Close button being disabled, so Run and other callers
            ' depend on EnableButtons keeping that button in step.
            Return Not bbiClose.Enabled
        End Get
    End Property
    Public Overrides ReadOnly Property IsUpdVertr As Boolean
        Get
            Return bolUpdVertr
        End Get
    End Property
    Public Overrides Sub Run(ByRef pIdVertragKopfByRef As Integer, ByVal pReadOnly As Boolean, ByVal pIstNew As Boolean, ByVal pTypKatAdr As String)
        Me.IdVertragKopf = pIdVertragKopfByRef
        Me.bolReadOnly = pReadOnly
        Me.bolNew = pIstNew
        Me.TypKatAdr = pTypKatAdr

        'Initialisieren
        If bolInit Then
            Call New CalneRio.C_FormAction(Me).InitCustomActionMenu()
            MidetorLocCore.C_Loc.LoadFormStrings(Me, True) '77 Preisliste bearbeiten
        End If

        valuedata()

        ' The width is five digits plus the configured decimals, so LAENGE_DEC = 2 gives ValueSize
        ' 7 and ValueDecimal 7 - 5 = 2.
        ucnLaengeVon.ValueSize = 5 + C_AppSettings.GetAppSettings(Of Integer)("LAENGE_DEC")
        ucnLaengeVon.ValueDecimal = ucnLaengeVon.ValueSize - 5
        ucnLaengeBis.ValueSize = 5 + C_AppSettings.GetAppSettings(Of Integer)("LAENGE_DEC")
        ucnLaengeBis.ValueDecimal = ucnLaengeBis.ValueSize - 5

        ucdListendatumBis.ValueCaption = ColString1("434") & " " & ColString1("813")
        ucdLosdatumBis.ValueCaption = ColString1("1373") & " " & ColString1("813")
        ucdPolterdatumBis.ValueCaption = ColString1("1374") & " " & ColString1("813")

        ' The bands are rebuilt only when not editing, so a repeated Run during editing keeps the
        ' current grid and unsaved changes.
        If Not IsEditing Then
            'Bei gewählter Edit Funktion Button anpassen und Daten laden
            bolChange = False
            gvPreis.Bands.Clear()
            'Allgemeine Felder
            BandAdd("", "", "gbBasis", False)
            Dim dt As DataTable = C_Data.Table("SELECT T_KAT_ADRESS.LANG,T_KAT_ADRESS.IST_VERTRAG_PREIS_SONSTIGE FROM VERTRAG_KOPF LEFT JOIN T_KAT_ADRESS ON T_KAT_ADRESS.ID = VERTRAG_KOPF.ID_T_KAT_ADRESS WHERE VERTRAG_KOPF.ID = " & IdVertragKopf)
            ' The ribbon group for the billing circle is shown only when the contract's category
            ' flags other price entries.
            rpgAbrechnungskreis.Visible = CBool(dt.Rows(0).Item("IST_VERTRAG_PREIS_SONSTIGE"))
            capMain = dt.Rows(0).Item(0).ToString
            BandAdd(capMain, "", "gbWB", False)
            dt = Nothing

            'Artikel pro AK
            Dim dtak As DataTable = C_Data.Table("SELECT VERTRAG_ABRECH.ID,T_KAT_ADRESS.LANG,ADR.KURZBEZEICHNUNG,VERTRAG_ABRECH.IST_PREIS FROM VERTRAG_ABRECH LEFT JOIN T_KAT_ADRESS ON T_KAT_ADRESS.ID = VERTRAG_ABRECH.ID_T_KAT_ADRESS LEFT JOIN ADR ON ADR.ID = VERTRAG_ABRECH.ID_ADR WHERE ID_VERTRAG_KOPF = " & IdVertragKopf & " ORDER BY VERTRAG_ABRECH.ID")
            For i As Integer = 0 To dtak.Rows.Count - 1
                ' Each billing row adds a band named "gb" plus its ID, captioned with the category
                ' name and the address short name, or the fallback string when the short name is
                ' empty.
                BandAdd(dtak.Rows(i).Item("LANG").ToString, CStr(IIf(dtak.Rows(i).Item("KURZBEZEICHNUNG").ToString = "", ColString("1385"), dtak.Rows(i).Item("KURZBEZEICHNUNG").ToString)), "gb" & dtak.Rows(i).Item("ID"), CBool(dtak.Rows(i).Item("IST_PREIS")))
                ' The sum and supplier bands follow only after the last billing row, so with three
                ' rows they come after the third, and with no rows neither is added.
                If i = dtak.Rows.Count - 1 Then
                    BandAdd(ColString("2879"), "", "gbSUM", False)
                    BandAdd(capMain, "", "gbLIEF", False)
                End If
            Next
            dtak = Nothing

            BandAdd(gcFilter.Text, "", "gbSelection", False)
            BandAdd(gcAushaltungskriterien.Text, "", "gbAushaltung", False)

            Dim dtEinhAlsVer As DataTable = C_Data.Table("SELECT IST_EINHEIT_ALS_VERRECH FROM VERTRAG_KOPF WHERE ID = " & IdVertragKopf)
            ' bolLoad is set around the assignment so code that tests it can tell a load-time
            ' change from a user change.
            bolLoad = True
            bciEinhAlsVerRechE.Checked = (dtEinhAlsVer.Rows(0).Item("IST_EINHEIT_ALS_VERRECH") = True)
            bolLoad = False
            dtEinhAlsVer = Nothing

            'Gridanzeige aktualisieren
            RefreshGrid(0)
        End If

        'Buttons einrichten
        If pIstNew Then
            ' A new contract shows Weiter instead of Close, so the user advances rather than
            ' closing.
            bbiWeiter.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
            bbiClose.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        Else
            bbiWeiter.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
            bbiClose.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
        End If

        'In Edit Modus setzen
        If pIstNew Then
            ' For new contracts, clicking New puts the control straight into edit mode instead of
            ' only enabling buttons.
            bbiNeu.PerformClick()
        Else
            EnableButtons(Not IsEditing)
        End If

        ' The drag behavior is attached only on the first editable Run; read-only Runs before it
        ' do not attach it.
        If Not bolDragInit AndAlso Not pReadOnly Then
            Dim dragBehaviorManager As BehaviorManager = New BehaviorManager(Me.components)
            dragBehaviorManager.Attach(Of DragDropBehavior)(Me.gvPreis, Sub(behavior)
                                                                            behavior.Properties.AllowDrop = True
                                                                            behavior.Properties.InsertIndicatorVisible = True
                                                                            behavior.Properties.PreviewVisible = True
                                                                            AddHandler behavior.DragDrop, AddressOf Behavior_DragDrop
                                                                            AddHandler behavior.DragOver, AddressOf Behavior_DragOver
                                                                        End Sub)
            ' With the flag set, later Runs skip this block and no second behavior or handler pair
            ' is attached.
            bolDragInit = True
        End If

        ' Cleared only at the end, so the menu and form-string setup above runs on the first Run
        ' alone.
        bolInit = False
    End Sub
End Class
