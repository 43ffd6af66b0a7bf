''' <summary>
''' Written for the build from its callers (F_OBRINO_Massnahme, ucOBRINO_Vollzug) and its sibling panels, no part held
''' it: the planting plan of a measure (OBRINO_PLAN_PFLANZUNG; strTyp "VV": its execution, OBRINO_VOLLZUG_PFLANZUNG),
''' with the fields that C_OBRINO.Eingabe_Feld("PFLANZUNG") names and the columns the planting list shows.
''' </summary>
Public Class ucOBRINO_PlanPfanzung
    Inherits ucOBRINO_PlanBase
    Private ColString As Collection = Nothing
    Private ColStringGrid As Collection = Nothing
    ''' <summary>
    ''' Mirrors the last EnableButtons call; EnableGrid reads it to enable the first button of an ID
    ''' column's button editor.
    ''' </summary>
    Private bolEditMode As Boolean

    ' The lookups: control, table of its values, column of the plan row.
    Private ReadOnly Property Lookups As Object()()
        Get
            ' Each entry pairs a ucHelp with a table name, and the plan column is "ID_" plus that
            ' name, e.g. T_OBRINO_PFLANZSCHUTZ is read from ID_T_OBRINO_PFLANZSCHUTZ. RefreshData
            ' and ValueData walk the same six entries, and every read builds a new array.
            Return {New Object() {uchPflanzSchutz, "T_OBRINO_PFLANZSCHUTZ"}, New Object() {uchPflanzArbeitstand, "T_OBRINO_PFLANZARBEITSSTAND"},
                    New Object() {uchPflanzVerbiss, "T_OBRINO_PFLANZVERBISS"}, New Object() {uchPflanzVerfahren, "T_OBRINO_PFLANZVERFAHREN"},
                    New Object() {uchPflanzPflegeZustand, "T_OBRINO_PFLANZPFLEGESTAND"}, New Object() {uchPflanzZusatz1, "T_OBRINO_PFLANZZUSATZ"}}
        End Get
    End Property

    Public Sub New()
        InitializeComponent()
        ' The scroll area is sized from the designer size of the main group minus 30 pixels each
        ' way, so the panel scrolls once it is shown smaller than that.
        xsc.AutoScrollMinSize = New Size(gcMainPlan.Size.Width - 30, gcMainPlan.Size.Height - 30)
    End Sub

    Public Overrides Sub Run()
        ColString = WfpLocCore.C_Loc.LoadColString(0, "300,3005,2698,998,326,311,205,325", "")
        ColStringGrid = WfpLocCore.C_Loc.LoadColString(2, "11,3087,3104,3090,3101,3084,2806,2807,317,318,319,320,321,322,325,611,721,619,366,328,324,3108,3109,3110,3111,3112,3113,3114,3115,3116,3117,3118,3119,3120,3121,3143,3151,3152,3396,3453,3454,3455,3456,3457,3458,3459,3460,3447,487", "")
        WfpLocCore.C_Loc.LoadFormStrings(Me, True)

        Call New CalneRio.C_FormAction(Me).InitCustomActionMenu()
        Dim iMassnahme As Integer
        ' The head's measure decides the required fields; iMassnahme stays 0 when the head has no
        ' row.
        Dim dtTmp As DataTable = DorlaVex.C_Data.Table("SELECT OBRINO_KOPF.ID_T_OBRINO_MASSNAHMEN  FROM OBRINO_KOPF WHERE OBRINO_KOPF.ID = " & Id_Kopf)
        ' Prefixing "0" lets an empty value parse as 0, e.g. DBNull gives "0" → 0, and 12 gives
        ' "012" → 12.
        If dtTmp.Rows.Count > 0 Then iMassnahme = ("0" & dtTmp.Rows(0)("ID_T_OBRINO_MASSNAHMEN").ToString)
        dtTmp = Nothing
        ' Required fields come from the plan tab for "OBRINO" and from the execution tab for "VV";
        ' any other type sets none here.
        If strTyp = "OBRINO" Then
            Call LanreTo.C_Controls.RefreshEingabePlicht(Me.Controls, C_OBRINO.GetMassnamheTyp(iMassnahme), "xtpPLAN")
        ElseIf strTyp = "VV" Then
            Call LanreTo.C_Controls.RefreshEingabePlicht(Me.Controls, C_OBRINO.GetMassnamheTyp(iMassnahme), "xtpVOLLZUG")
        End If

        ' The lookup lists are loaded before RefreshData writes the stored values into the same
        ' controls.
        ValueData()

        ucGridMaterial.Run(strTyp, Id_Kopf, Id_AclOrg)
        ucGridFreiText.Run(strTyp, Id_Kopf, Id_AclOrg)

        RefreshData()

        ' "VV" locks the Soll fields and opens the Ist fields; every other type does the reverse.
        For Each ucn As ObraBex.ucNumber In {ucnPflanzMasseSoll, ucnPflanzFlacheSoll, ucnPflanzAufwandSoll}
            ucn.ValueLock = strTyp = "VV"
        Next
        For Each ucn As ObraBex.ucNumber In {ucnPflanzMasseIst, ucnPflanzFlacheIst, ucnPflanzAufwandIst}
            ucn.ValueLock = strTyp <> "VV"
        Next
        ' The page opens in view mode.
        EnableButtons(True)
        ' When LoadUctDX returns False, the columns of both grids are best-fitted instead.
        If Not LanviVo.C_Position.LoadUctDX(Me, {ucGridFreiText.gcFreiText, ucGridMaterial.gcMaterial}) Then
            ucGridFreiText.gvFreiText.BestFitColumns()
            ucGridMaterial.gvMaterial.BestFitColumns()
        End If
    End Sub

    Public Overrides Sub EnableButtons(pValue As Boolean)
        ' pValue True means read-only.
        bolEditMode = Not pValue
        ' Field groups and sub-grids are switched together, so a single call unlocks or locks the
        ' whole page.
        JalviVia.C_Layout.EnabledGroupBoxDX(Not pValue, gcControlsPflanz1)
        JalviVia.C_Layout.EnabledGroupBoxDX(Not pValue, gcControlsPflanz2)
        EnableGrid(ucGridFreiText.gvFreiText, pValue)
        EnableGrid(ucGridMaterial.gvMaterial, pValue)
    End Sub

    Public Overrides Sub Close()
        ' Stores the layout of the same two grids that Run restores with LoadUctDX.
        LanviVo.C_Position.SaveUctDX(Me, {ucGridFreiText.gcFreiText, ucGridMaterial.gcMaterial})
    End Sub

    Private ReadOnly Property TableName As String
        Get
            Return If(strTyp = "VV", "OBRINO_VOLLZUG_PFLANZUNG", "OBRINO_PLAN_PFLANZUNG")
        End Get
    End Property

    Public Overrides Sub RefreshData()
        ' The sub-grids are refreshed even when no plan row exists yet.
        ucGridMaterial.RefreshGrid()
        ucGridFreiText.RefreshGrid()

        ' With no row, Id_Plan stays 0 and SaveData inserts one.
        Id_Plan = 0
        ' Only the first row returned for the head is used.
        Dim dtTemp As DataTable = DorlaVex.C_Data.Table("SELECT * FROM " & TableName & " WHERE ID_OBRINO_KOPF = @pID_OBRINO_KOPF",
                                                        DorlaVex.C_Data.ParBindInt32("pID_OBRINO_KOPF", Id_Kopf))
        If dtTemp.Rows.Count = 0 Then Exit Sub
        Dim dtrow As DataRow = dtTemp.Rows(0)
        ' The found ID makes SaveData update this row instead of inserting a new one.
        Id_Plan = ("0" & dtrow("ID").ToString)
        For Each l In Lookups
            Dim uch As ObraBex.ucHelp = l(0)
            uch.ValueID = dtrow("ID_" & l(1)).ToString
            ' An empty ValueID becomes 0 through the "0" prefix, and both texts are blanked when
            ' the query returns no row.
            Dim dtVal As DataTable = DorlaVex.C_Data.Table("SELECT KURZ, LANG FROM " & l(1) & " WHERE ID = @pID", DorlaVex.C_Data.ParBindInt32("pID", CInt("0" & uch.ValueID)))
            uch.Value = If(dtVal.Rows.Count > 0, dtVal.Rows(0)("KURZ").ToString, "")
            uch.ValueLong = If(dtVal.Rows.Count > 0, dtVal.Rows(0)("LANG").ToString, "")
        Next
        uctPflanzQualitat.Value = dtrow("QUALITAET").ToString
        ucrPflanzBemerkung.Value = dtrow("BEMERKUNG").ToString
        ucrPflanzNotice.Value = dtrow("NOTIZ").ToString
        ucnPflanzFlacheIst.Value = dtrow("FLAECHE_IST_FBW").ToString
        ucnPflanzFlacheSoll.Value = dtrow("FLAECHE_SOLL_FBW").ToString
        ucnPflanzMasseIst.Value = dtrow("MASSE_IST").ToString
        ucnPflanzMasseSoll.Value = dtrow("MASSE_SOLL").ToString
        ucnPflanzAufwandIst.Value = dtrow("AUFWAND_IST").ToString
        ucnPflanzAufwandSoll.Value = dtrow("AUFWAND_SOLL").ToString
    End Sub

    ''' <summary>
    ''' Every early exit (a required field empty, a grid not saved) returns 0; else the plan row's ID.
    ''' </summary>
    Public Overrides Function SaveData() As Integer
        If Not LanviVo.C_Layout.RequiredCheckDX("", gcControlsPflanz1) Then Return 0
        If Not LanviVo.C_Layout.RequiredCheckDX("", gcControlsPflanz2) Then Return 0
        ' The grids are saved before the plan row, so a failure in the second grid leaves the
        ' material rows written and the plan row unchanged.
        If Not ucGridMaterial.SaveGrid Then Return 0
        If Not ucGridFreiText.SaveGrid Then Return 0

        ' An empty column name leaves a pair out: the creator fields only for a new row, the Soll columns for "VV".
        LanviVo.C_Layout.ExecuteFormatSQL(TableName, "ID", Id_Plan, {
                {IIf(Id_Plan = 0, "ID_OBRINO_KOPF", ""), Id_Kopf},
                {IIf(Id_Plan = 0, "ID_USERS", ""), LanviVo.C_SharedData.ID_User},
                {IIf(Id_Plan = 0, "DATUM", ""), "GETDATE()"},
                {"ID_USERS_ANDERUNG", LanviVo.C_SharedData.ID_User},
                {"DATUM_ANDERUNG", "GETDATE()"},
                {"ID_T_OBRINO_PFLANZSCHUTZ", uchPflanzSchutz},
                {"ID_T_OBRINO_PFLANZARBEITSSTAND", uchPflanzArbeitstand},
                {"ID_T_OBRINO_PFLANZVERBISS", uchPflanzVerbiss},
                {"ID_T_OBRINO_PFLANZVERFAHREN", uchPflanzVerfahren},
                {"ID_T_OBRINO_PFLANZPFLEGESTAND", uchPflanzPflegeZustand},
                {"ID_T_OBRINO_PFLANZZUSATZ", uchPflanzZusatz1},
                {"QUALITAET", uctPflanzQualitat},
                {IIf(strTyp = "VV", "", "MASSE_SOLL"), ucnPflanzMasseSoll},
                {"MASSE_IST", ucnPflanzMasseIst},
                {IIf(strTyp = "VV", "", "FLAECHE_SOLL_FBW"), ucnPflanzFlacheSoll},
                {"FLAECHE_IST_FBW", ucnPflanzFlacheIst},
                {IIf(strTyp = "VV", "", "AUFWAND_SOLL"), ucnPflanzAufwandSoll},
                {"AUFWAND_IST", ucnPflanzAufwandIst},
                {"BEMERKUNG", ucrPflanzBemerkung},
                {"NOTIZ", ucrPflanzNotice}
                })

        Return Id_Plan
    End Function

    Public Overrides Sub SetFlache(dFlache As Decimal)
        ' Only the Soll area is set. Under "VV" that field is locked for the user but still takes
        ' this value, while SaveData leaves FLAECHE_SOLL_FBW out there.
        Me.ucnPflanzFlacheSoll.Value = dFlache
    End Sub

    ''' <summary>
    ''' pValue True makes the view read-only: sorting on, editing off, no new-item row.
    ''' </summary>
    Private Sub EnableGrid(gv As DevExpress.XtraGrid.Views.Grid.GridView, pValue As Boolean)
        gv.OptionsCustomization.AllowSort = pValue
        gv.OptionsBehavior.Editable = Not pValue
        gv.OptionsView.NewItemRowPosition = If(pValue, DevExpress.XtraGrid.Views.Grid.NewItemRowPosition.None, DevExpress.XtraGrid.Views.Grid.NewItemRowPosition.Bottom)
        ' A view without an ID column only gets the general options above.
        If Not gv.Columns("ID") Is Nothing Then
            With gv.Columns("ID")
                .OptionsColumn.AllowEdit = Not pValue
                .OptionsColumn.AllowFocus = Not pValue
                .OptionsColumn.ReadOnly = Not pValue
            End With
            ' The button state follows bolEditMode, not pValue; EnableButtons sets the flag before
            ' calling this, so both agree when called from there.
            If Not gv.Columns("ID").ColumnEdit Is Nothing AndAlso TypeOf gv.Columns("ID").ColumnEdit Is DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit Then DirectCast(gv.Columns("ID").ColumnEdit, DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit).Buttons(0).Enabled = bolEditMode
        End If
    End Sub

    Private Sub ValueData()
        ' Entries flagged UNZULASSIG are left out of each lookup, which is ordered by LDNR.
        For Each l In Lookups
            ' The same column list is used for every lookup, so each listed table must provide ID,
            ' KURZ, LANG, STANDART, UNZULASSIG and LDNR; a NULL STANDART is passed as 0.
            LanviVo.C_Comm.uchSQL(CType(l(0), ObraBex.ucHelp), "SELECT ID, KURZ, LANG, ISNULL(STANDART,0) _STANDART FROM " & l(1) & " WHERE ISNULL(UNZULASSIG,0)=0 ORDER BY LDNR")
        Next
    End Sub
End Class
