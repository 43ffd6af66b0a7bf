' Run opens the form on an existing header ID, or on a new record when that ID is 0. It loads the
' form strings, registers the custom ribbon action, stores the ID and read-only flag, sets up the
' map and fills the lookup editors through ValueData. It then refreshes the header and detail
' data. For a new record it seeds defaults: the current ACL, a new number, today's date, factor 1
' and the default Wuchsregion. EnableButtons then switches the ribbon and tab pages between read
' mode and edit mode. The saved layout is restored before the form is shown.
Imports GMap.NET
Imports GMap.NET.WindowsForms
Imports GMap.NET.WindowsForms.Markers
Imports DevExpress.Data
Imports LanviVo
Imports LanviVo.C_SharedData
Imports LanviVo.C_Comm
Imports JalviVia.C_Layout
Imports ObraBex
Imports WfpLocCore
Imports CalneRio
Imports CalneRio.C_Uni
Imports DevExpress.XtraEditors
Imports DorlaVex
Imports DorlaVex.C_Data

Partial Public Class F_StehProtokol
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

#Region "Declaration"

    ' def map layer
    Private ReadOnly Property MapControl() As GMapControl
        Get
            ' Reads the map from the ucMap user control on every access rather than keeping its
            ' own reference.
            Return ucMap.Map
        End Get
    End Property

#End Region

#Region "Use info"
    ''' <summary>
    ''' The ID parameter is ByRef but is only read here. A value of 0 means a new, unsaved header.
    ''' bolChange starts as False so a freshly opened form counts as unchanged.
    ''' </summary>
    Public Sub Run(ByRef pIdStehProtokolKopf_ByRef As Integer, pReadOnly As Boolean)
        C_Loc.LoadFormStrings(Me, True)
        Dim actFrm As New C_FormAction(Me)
        actFrm.InitCustomActionMenu()
        ' The "STEH" ribbon action calls GetSelectedIDs, so it always receives the header ID
        ' current at the moment it runs.
        actFrm.CustomRibbonAction("STEH", AddressOf GetSelectedIDs)

        IdStehProtokolKopf = pIdStehProtokolKopf_ByRef ' ID stehproto kopf
        bolReadOnly = pReadOnly
        bolChange = False

        ' def map component
        InitGMap()

        xtcStehProtokoll.SelectedTabPage = xtcStehProtokoll.TabPages(0)
        ' ValueData sets the lookup queries before the refresh calls below fill the editors.
        ValueData()
        RefreshEingabePlicht()
        RefreshKopf()
        RefreshStamm(0)

        Dim tab As DataTable = Nothing
        ' Only a new record gets defaults. An existing record keeps what RefreshKopf loaded.
        If IdStehProtokolKopf = 0 Then
            tab = Table("SELECT ID, KURZ, LANG " &
                " FROM ACL WHERE ACL.ID =" & C_SharedData.ID_ACL)
            ' Preselects the user's current ACL, copying its ID, short text and long text into the
            ' lookup.
            uchACLorg.ValueID = tab.Rows(0)("ID").ToString
            uchACLorg.Value = tab.Rows(0)("KURZ").ToString
            uchACLorg.ValueLong = tab.Rows(0)("LANG").ToString
            tab = Nothing

            uctNummer.Value = GetNewNummer()
            ucdProtokoll.Value = Now.Date
            ucnKorr_Faktor.Value = 1

            ' Picks an allowed Wuchsregion flagged STANDART that is either global (ID_ACL null) or
            ' belongs to the current ACL. With LDNR ordering, if defaults exist at LDNR 1 and 3,
            ' the LDNR 1 row wins.
            tab = Table(" SELECT ID, KURZ, LANG " &
                        "FROM T_STEH_WUCHSREGION " &
                        "WHERE ISNULL(T_STEH_WUCHSREGION.UNZULASSIG,0) = 0 AND ISNULL(T_STEH_WUCHSREGION.STANDART,0) = 1 AND (T_STEH_WUCHSREGION.ID_ACL IS NULL OR T_STEH_WUCHSREGION.ID_ACL = " & C_SharedData.ID_ACL & ") ORDER BY T_STEH_WUCHSREGION.LDNR")
            ' If no default region exists, the lookup stays empty.
            If tab.Rows.Count > 0 Then
                uchWuchsRegion.ValueID = tab.Rows(0)("ID").ToString
                uchWuchsRegion.Value = tab.Rows(0)("KURZ").ToString
                uchWuchsRegion.ValueLong = tab.Rows(0)("LANG").ToString
            End If
            ' The FWJ lookup and the sixteen relation lookups each apply their own default.
            uchFWJ.ValueFillDefault()
            uchRelTable1.ValueFillDefault()
            uchRelTable2.ValueFillDefault()
            uchRelTable3.ValueFillDefault()
            uchRelTable4.ValueFillDefault()
            uchRelTable5.ValueFillDefault()
            uchRelTable6.ValueFillDefault()
            uchRelTable7.ValueFillDefault()
            uchRelTable8.ValueFillDefault()
            uchRelTable9.ValueFillDefault()
            uchRelTable10.ValueFillDefault()
            uchRelTable11.ValueFillDefault()
            uchRelTable12.ValueFillDefault()
            uchRelTable13.ValueFillDefault()
            uchRelTable14.ValueFillDefault()
            uchRelTable15.ValueFillDefault()
            uchRelTable16.ValueFillDefault()
        Else
            ' Existing records open directly on the Stamm tab.
            xtcStehProtokoll.SelectedTabPage = xtpStamm
        End If

        ' def default reports
        If Not GetCustomReportsReports("STEH_AUFNAHME") Then
            AddDefReports("Aufnahmeprotokoll", "STEH_AUFNAHME")
        End If
        If Not GetCustomReportsReports("STEH_DM") Then
            AddDefReports("Durchmesserstufen", "STEH_DM")
        End If
        If Not GetCustomReportsReports("STEH_STKL") Then
            AddDefReports("Stärkeklasse", "STEH_STKL")
        End If

        ' Existing record means read mode (True); a new record starts in edit mode (False).
        EnableButtons(IdStehProtokolKopf <> 0)

        C_Position.LoadFormDX(Me, gcStamm)
        Show()
    End Sub

    ''' <summary>
    ''' The Integer ID is converted implicitly, so 42 becomes "42", and an unsaved record gives "0".
    ''' </summary>
    Public Function GetSelectedIDs() As String
        Return IdStehProtokolKopf
    End Function

#End Region

#Region "enable/disable button"
    ' enable and disable toolBar button 
    Private Sub EnableButtons(ByVal pValue As Boolean)
        ' pValue True is read mode, so the input group boxes are disabled while reading and
        ' enabled while editing.
        EnabledGroupBoxDX(Not pValue, gcMain)
        EnabledGroupBoxDX(Not pValue, gcProtokol)

        ' new record entry muss my entered from Stamm/Brusthöhendurchmesserstufen pages
        bbiNeu.Enabled = Not bolReadOnly And pValue And xtcStehProtokoll.SelectedTabPage.Name = xtpStamm.Name

        ' Only these two tabs are handled. On any other tab bbiBearbeiten keeps its previous
        ' state. On Stamm a focused row handle of at least 0 is required, which excludes the case
        ' of no row being focused.
        Select Case xtcStehProtokoll.SelectedTabPage.Name
            Case xtpStehProtokollKopf.Name
                bbiBearbeiten.Enabled = Not bolReadOnly And pValue
            Case xtpStamm.Name
                bbiBearbeiten.Enabled = Not bolReadOnly And pValue And gvStamm.FocusedRowHandle >= 0
        End Select

        bbiSpeichern.Enabled = Not pValue
        bbiSpeichernClose.Enabled = Not pValue
        bbiAbbrechen.Enabled = Not pValue

        ' delete allowed only on Details
        bbiLoschen.Enabled = bbiBearbeiten.Enabled AndAlso xtcStehProtokoll.SelectedTabPage.Name <> xtpStehProtokollKopf.Name

        bbiInfo.Enabled = pValue
        bbiExport.Enabled = pValue
        bbiPrintPreview.Enabled = pValue

        ' Export and print preview are hidden on the header tab and shown on every other tab.
        If xtcStehProtokoll.SelectedTabPage.Name = xtpStehProtokollKopf.Name Then
            bbiExport.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
            bbiPrintPreview.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
            rpgExport.Visible = False
        Else
            bbiExport.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
            bbiPrintPreview.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
            rpgExport.Visible = True
        End If

        bbiClose.Enabled = pValue

        Dim i As Integer
        'block if edit false everithing else unblock
        With xtcStehProtokoll
            ' In edit mode all tabs except the selected one are disabled, which keeps the user on
            ' the tab being edited. In read mode all tabs are enabled again.
            For i = 0 To .TabPages.Count - 1
                If .SelectedTabPageIndex <> i Then
                    .TabPages(i).PageEnabled = pValue
                End If
            Next
        End With

        'set focus
        If pValue Then 'read
            Select Case xtcStehProtokoll.SelectedTabPage.Name
                Case xtpStehProtokollKopf.Name
                    xtcStehProtokoll.Focus()
                Case xtpStamm.Name
                    gvStamm.Focus()
            End Select
        End If

        ' Runs after all the enabling and visibility changes above.
        C_Menu.SetRibbonObjectVisibility(rcStehProtokol)
    End Sub

#End Region

#Region "ValueData"
    'fill standard value table
    Private Sub ValueData()

        ' Each uchSQL call binds a lookup editor to its source query. Only rows not flagged
        ' UNZULASSIG are offered, ordered by LDNR.
        uchSQL(uchACLorg, SQL_ACL_USER_ALL(False))

        uchSQL(uchFWJ,
               "SELECT T_FWJ.ID, T_FWJ.KURZ, T_FWJ.LANG, ISNULL(T_FWJ.STANDART,0) _STANDART " &
               " FROM T_FWJ WHERE ISNULL(T_FWJ.UNZULASSIG,0)=0 ORDER BY T_FWJ.LDNR")
        uchSQL(uchKalamitat,
                "SELECT T_KALAMITAET.ID, T_KALAMITAET.KURZ,T_KALAMITAET.LANG " &
                " FROM T_KALAMITAET WHERE ISNULL(T_KALAMITAET.UNZULASSIG,0)=0 ORDER BY T_KALAMITAET.LDNR")
        uchSQL(uchNA,
                "SELECT T_NA.ID, T_NA.KURZ,T_NA.LANG " &
                " FROM T_NA WHERE ISNULL(T_NA.UNZULASSIG,0)=0 ORDER BY T_NA.LDNR")

        Dim sql As String
        sql = " SELECT T_HOLZART.ID, T_HOLZART.KURZ,T_HOLZART.LANG FROM T_HOLZART " &
                " WHERE ISNULL(T_HOLZART.UNZULASSIG, 0) = 0 ORDER BY T_HOLZART.LDNR "
        uchSQL(uchHolzart, sql)


        ' The columns are aliased with the captions of uchStufe and ucnBHD. STUFE is sorted
        ' numerically when numeric, so "10" follows "9" instead of falling between "1" and "2".
        ' Non-numeric values sort as NULL.
        uchSQL(uchStufe, "SELECT ID, STUFE AS '" & uchStufe.ValueCaption & "', BHD AS '" & ucnBHD.ValueCaption & "' FROM T_STEH_BHD_STUFEN WHERE ISNULL(UNZULASSIG,0)=0 " &
               "ORDER BY (CASE WHEN ISNUMERIC(STUFE)=1 THEN CAST(STUFE as int) ELSE NULL END)")

    End Sub 'fill standard value table
#End Region

End Class
