''' <summary>
''' Edits the "other measures" record of one OBRINO header (Id_Kopf), either as a plan or, when
''' strTyp is "VV", as an execution record, using separate tables and stored procedures for each.
''' Run must come first: it loads strings and the measure lookup, starts the material and free-text
''' grids, reads the record through RefreshData, decides which target and actual fields are locked,
''' and leaves the form in view mode. EnableButtons switches the group boxes and both grids between
''' view and edit mode. SaveData validates and writes everything back. Close stores the grid layouts
''' that Run restores.
''' </summary>
Public Class ucOBRINO_PlanSonstige
    Inherits ucOBRINO_PlanBase
    ''' <summary>
    ''' Filled in Run by LoadColString from a list of numeric string IDs; ColStringGrid is loaded
    ''' the same way with a longer list.
    ''' </summary>
    Private ColString As Collection = Nothing
    Private ColStringGrid As Collection = Nothing
    ''' <summary>
    ''' True while the form is in edit mode; EnableButtons sets it before calling EnableGrid, which
    ''' reads it to enable the ID column button.
    ''' </summary>
    Private bolEditMode As Boolean
    Public Sub New()
        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()
        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.
        xsc.AutoScrollMinSize = New Size(gcMainPlan.Size.Width - 30, gcMainPlan.Size.Height - 30)
    End Sub

    Public Overrides Sub Run()
        ColString = WfpLocCore.C_Loc.LoadColString(0, "300,3005,2698,998,326,311,205,325", "")
        ColStringGrid = WfpLocCore.C_Loc.LoadColString(2, "11,3087,3104,3090,3101,3084,2806,2807,317,318,319,320,321,322,325,611,721,619,366,328,324,3108,3109,3110,3111,3112,3113,3114,3115,3116,3117,3118,3119,3120,3121,3143,3151,3152,3396,3453,3454,3455,3456,3457,3458,3459,3460,3447,487", "")
        WfpLocCore.C_Loc.LoadFormStrings(Me, True)

        Call New CalneRio.C_FormAction(Me).InitCustomActionMenu()
        Dim iMassnahme As Integer
        Dim dtTmp As DataTable = DorlaVex.C_Data.Table("SELECT OBRINO_KOPF.ID_T_OBRINO_MASSNAHMEN  FROM OBRINO_KOPF WHERE OBRINO_KOPF.ID = " & Id_Kopf)

        ' Prefixing "0" turns a NULL measure into "0" and so 0, while 7 becomes "07" and converts
        ' to 7; with no header row iMassnahme stays 0.
        If dtTmp.Rows.Count > 0 Then iMassnahme = ("0" & dtTmp.Rows(0)("ID_T_OBRINO_MASSNAHMEN").ToString)
        dtTmp = Nothing
        ' Only "OBRINO" and "VV" refresh the required-field marks; any other type keeps the designer
        ' settings.
        If strTyp = "OBRINO" Then
            Call LanreTo.C_Controls.RefreshEingabePlicht(Me.Controls, C_OBRINO.GetMassnamheTyp(iMassnahme), "xtpPLAN")
        ElseIf strTyp = "VV" Then
            Call LanreTo.C_Controls.RefreshEingabePlicht(Me.Controls, C_OBRINO.GetMassnamheTyp(iMassnahme), "xtpVOLLZUG")
        End If

        ValueData()

        ucGridMaterial.Run(strTyp, Id_Kopf, Id_AclOrg)
        ucGridFreiText.Run(strTyp, Id_Kopf, Id_AclOrg)

        RefreshData()

        ' In execution mode ("VV") the target (Soll) values are frozen and only actual (Ist)
        ' values are editable; in plan mode it is the reverse, matching SaveData, which leaves out
        ' the Soll columns for "VV".
        Select Case strTyp
            Case "VV"
                ucnSonstMasseSoll.ValueLock = True
                ucnSonstFlacheSoll.ValueLock = True
                ucnSonstAufwandSoll.ValueLock = True

                ucnSonstMasseIst.ValueLock = False
                ucnSonstFlacheIst.ValueLock = False
                ucnSonstAufwandIst.ValueLock = False
            Case Else
                ucnSonstMasseSoll.ValueLock = False
                ucnSonstFlacheSoll.ValueLock = False
                ucnSonstAufwandSoll.ValueLock = False

                ucnSonstMasseIst.ValueLock = True
                ucnSonstFlacheIst.ValueLock = True
                ucnSonstAufwandIst.ValueLock = True
        End Select
        ' True means view mode, so after loading nothing is editable until EnableButtons(False) is
        ' called.
        EnableButtons(True)
        ' When no saved layout is loaded, the grid columns are sized to fit their content instead.
        If Not LanviVo.C_Position.LoadUctDX(Me, {ucGridFreiText.gcFreiText, ucGridMaterial.gcMaterial}) Then
            ucGridFreiText.gvFreiText.BestFitColumns()
            ucGridMaterial.gvMaterial.BestFitColumns()
        End If

    End Sub

    Public Overrides Sub EnableButtons(pValue As Boolean)
        ' This must be set before EnableGrid runs below, because EnableGrid copies it onto the ID
        ' column button.
        bolEditMode = Not pValue

        JalviVia.C_Layout.EnabledGroupBoxDX(Not pValue, gcControlsSonst1)
        JalviVia.C_Layout.EnabledGroupBoxDX(Not pValue, gcControlsSonst2)


        EnableGrid(ucGridFreiText.gvFreiText, pValue)
        EnableGrid(ucGridMaterial.gvMaterial, pValue)

    End Sub
    Public Overrides Sub Close()

        LanviVo.C_Position.SaveUctDX(Me, {ucGridFreiText.gcFreiText, ucGridMaterial.gcMaterial})

    End Sub

    Public Overrides Sub RefreshData()
        ucGridMaterial.RefreshGrid()
        ucGridFreiText.RefreshGrid()

        ' Reset so that, when no row is found, Id_Plan stays 0 and SaveData builds its statement
        ' as a new record for this header.
        Id_Plan = 0
        Dim dtTemp As DataTable

        Dim dtrow As DataRow = Nothing
        Select Case strTyp
            Case "VV"
                dtTemp = DorlaVex.C_Data.Table("wfp_OBRINO_VOLLZUG_SONSTIGE_SEL", {DorlaVex.C_Data.ParBindInt32("pID_OBRINO_KOPF", Id_Kopf)})
            Case Else
                dtTemp = DorlaVex.C_Data.Table("wfp_OBRINO_PLAN_SONSTIGE_SEL", {DorlaVex.C_Data.ParBindInt32("pID_OBRINO_KOPF", Id_Kopf)})
        End Select
        If dtTemp.Rows.Count > 0 Then
            dtrow = dtTemp.Rows(0)
            ' Same "0" prefix conversion as in Run, so a NULL ID yields 0.
            Id_Plan = ("0" & dtrow("ID").ToString)
            uchSonstMassnahme.ValueID = dtrow("ID_T_MASSNAHME").ToString
            uchSonstMassnahme.Value = dtrow("T_MASSNAHME_KURZ").ToString
            uchSonstMassnahme.ValueLong = dtrow("T_MASSNAHME_LANG").ToString

            ucrSonstBemerkung.Value = dtrow("BEMERKUNG").ToString
            ucrSonstNotice.Value = dtrow("NOTIZ").ToString

            ucnSonstFlacheIst.Value = dtrow("FLAECHE_IST_FBW").ToString
            ucnSonstFlacheSoll.Value = dtrow("FLAECHE_SOLL_FBW").ToString
            ucnSonstMasseIst.Value = dtrow("MASSE_IST").ToString
            ucnSonstMasseSoll.Value = dtrow("MASSE_SOLL").ToString
            ucnSonstAufwandIst.Value = dtrow("AUFWAND_IST").ToString
            ucnSonstAufwandSoll.Value = dtrow("AUFWAND_SOLL").ToString

        End If
    End Sub

    ''' <summary>
    ''' Returns 0 when a required field in either group box is empty or a grid fails to save, since
    ''' Exit Function leaves the Integer result at 0; otherwise it returns Id_Plan.
    ''' </summary>
    Public Overrides Function SaveData() As Integer
        If Not LanviVo.C_Layout.RequiredCheckDX("", gcControlsSonst1) Then
            Return 0
        End If
        If Not LanviVo.C_Layout.RequiredCheckDX("", gcControlsSonst2) Then
            Return 0
        End If
        If Not ucGridMaterial.SaveGrid Then
            Exit Function
        End If
        If Not ucGridFreiText.SaveGrid Then
            Exit Function
        End If
        Dim strTableName As String
        Select Case strTyp
            Case "VV"
                strTableName = "OBRINO_VOLLZUG_SONSTIGE"
            Case Else
                strTableName = "OBRINO_PLAN_SONSTIGE"
        End Select

        ' Header, creating user and creation date only get a column name while Id_Plan is 0, i.e.
        ' for a new record. For "VV" the Soll columns get an empty name because those fields are
        ' locked there.
        LanviVo.C_Layout.ExecuteFormatSQL(strTableName, "ID", Id_Plan, {
                {IIf(Id_Plan = 0, "ID_OBRINO_KOPF", ""), Id_Kopf},
                {IIf(Id_Plan = 0, "ID_USERS", ""), LanviVo.C_SharedData.ID_User},
                {IIf(Id_Plan = 0, "DATUM", ""), "GETDATE()"},
                {"ID_USERS_ANDERUNG", LanviVo.C_SharedData.ID_User},
                {"DATUM_ANDERUNG", "GETDATE()"},
                {"ID_T_MASSNAHME", uchSonstMassnahme},
                {IIf(strTyp = "VV", "", "MASSE_SOLL"), ucnSonstMasseSoll},
                {"MASSE_IST", ucnSonstMasseIst},
                {IIf(strTyp = "VV", "", "FLAECHE_SOLL_FBW"), ucnSonstFlacheSoll},
                {"FLAECHE_IST_FBW", ucnSonstFlacheIst},
                {IIf(strTyp = "VV", "", "AUFWAND_SOLL"), ucnSonstAufwandSoll},
                {"AUFWAND_IST", ucnSonstAufwandIst},
                {"BEMERKUNG", ucrSonstBemerkung},
                {"NOTIZ", ucrSonstNotice}
                })

        Return Id_Plan
    End Function

    Public Overrides Sub SetFlache(dFlache As Decimal)
        Me.ucnSonstFlacheSoll.Value = dFlache
    End Sub

    ''' <summary>
    ''' pValue True means view mode: sorting is allowed, but editing and the new-item row at the
    ''' bottom are turned off. The ID column's first button follows bolEditMode.
    ''' </summary>
    Private Sub EnableGrid(gv As DevExpress.XtraGrid.Views.Grid.GridView, pValue As Boolean)
        gv.OptionsCustomization.AllowSort = pValue
        gv.OptionsBehavior.Editable = Not pValue
        gv.OptionsView.NewItemRowPosition = If(pValue, DevExpress.XtraGrid.Views.Grid.NewItemRowPosition.None, DevExpress.XtraGrid.Views.Grid.NewItemRowPosition.Bottom)
        If Not gv.Columns("ID") Is Nothing Then
            With gv.Columns("ID")
                .OptionsColumn.AllowEdit = Not pValue
                .OptionsColumn.AllowFocus = Not pValue
                .OptionsColumn.ReadOnly = Not pValue
            End With
            If Not gv.Columns("ID").ColumnEdit Is Nothing AndAlso TypeOf gv.Columns("ID").ColumnEdit Is DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit Then DirectCast(gv.Columns("ID").ColumnEdit, DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit).Buttons(0).Enabled = bolEditMode
        End If
    End Sub

    Private Sub ValueData()
        ' Offers only measures whose UNZULASSIG flag is 0 or NULL, in LDNR order; ISNULL also
        ' turns a missing STANDART into 0.
        LanviVo.C_Comm.uchSQL(Me.uchSonstMassnahme, "SELECT T_MASSNAHME.ID, T_MASSNAHME.KURZ,T_MASSNAHME.LANG, ISNULL(T_MASSNAHME.STANDART,0) _STANDART  FROM T_MASSNAHME WHERE ISNULL(T_MASSNAHME.UNZULASSIG,0)=0 ORDER BY T_MASSNAHME.LDNR")
    End Sub
End Class
