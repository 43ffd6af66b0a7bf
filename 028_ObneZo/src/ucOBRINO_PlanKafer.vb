' Shows and saves one detail record that belongs to the head record Id_Kopf. strTyp picks the
' variant: "VV" reads and writes the VOLLZUG procedure and table and shows the Holzlisten grid,
' while any other value uses the PLAN ones and the Sortiment grid. Run is the entry point: it
' loads strings, input rules and lookups, starts the sub-grids, calls RefreshData, then sets
' locks, view mode and grid layouts. Id_Plan is shared state: RefreshData resets and fills it, and
' SaveData reads it to decide which creation columns it names. EnableButtons records the mode in
' bolEditMode, which EnableGrid then reads.
Imports System.Windows.Forms
Imports LanviVo.C_Comm
Imports LanviVo.C_Layout
Imports LanviVo.C_Position
Imports LanviVo.C_SharedData
Imports CalbeTra.C_Enum
Imports JalviVia.C_Layout
Imports ObraBex.G_BaseControl
Imports ObraBex.G_Enum
Imports ObraBex.ucHelp
Imports ObraBex.ucNumber
Imports DorlaVex.C_Data
Imports GalleZa
Imports WfpLocCore.C_Loc
Imports ObneZo.C_OBRINO
Imports ObneZo.cSQL
Imports LanreTo.C_Controls
Imports CalneRio.C_FormAction


Public Class ucOBRINO_PlanKafer
    Inherits ucOBRINO_PlanBase

    Sub New()
        InitializeComponent()
        ' The scroll area is kept 30 pixels smaller than the main plan group in each direction, so
        ' an 800x600 group gives a minimum scroll size of 770x570.
        xsc.AutoScrollMinSize = New System.Drawing.Size(gcMainPlan.Size.Width - 30, gcMainPlan.Size.Height - 30)
    End Sub
    Private Sub uc_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        ' Height / 2 is a Double that is rounded on assignment, so a height of 301 gives 150.5,
        ' which rounds to the even value 150.
        scGrid.SplitterPosition = scGrid.Height / 2
    End Sub

    ''' <summary>
    ''' Localized string collections, filled once in Run.
    ''' </summary>
    Dim ColString As Collection = Nothing
    Dim ColStringGrid As Collection = Nothing

    Public Overrides Sub Run()
        ColString = LoadColString(C_LocColString.Dialog, "300,3005,2698,998,326,311,205,325")
        ColStringGrid = LoadColString(C_LocColString.Grid, "11,3087,3104,3090,3101,3084,2806,2807,317,318,319,320,321,322,325,611,721,619,366,328,324,3108,3109,3110,3111,3112,3113,3114,3115,3116,3117,3118,3119,3120,3121,3143,3151,3152,3396,3453,3454,3455,3456,3457,3458,3459,3460,3447,487")
        LoadFormStrings(Me, True)
        Call New CalneRio.C_FormAction(Me).InitCustomActionMenu()

        'Laden der UCTreatments
        Dim iIdMassnahme As Integer

        ' Reads the measure id of the head record so the required-input rules below can be looked
        ' up by measure type.
        With DorlaVex.C_Data.Table("SELECT OBRINO_KOPF.ID_T_OBRINO_MASSNAHMEN  FROM OBRINO_KOPF WHERE OBRINO_KOPF.ID = " & Id_Kopf)
            If .Rows.Count > 0 Then
                ' Prefixing "0" makes an empty value convert to 0, while "05" converts to 5; when
                ' no row is found, iIdMassnahme stays 0.
                iIdMassnahme = "0" & .Rows(0)("ID_T_OBRINO_MASSNAHMEN").ToString
            End If
        End With

        'Laden der Einstellungen zur Eingabeplich
        If strTyp = "OBRINO" Then
            ' Only "OBRINO" and "VV" load required-input settings; any other strTyp skips this
            ' step.
            LanreTo.C_Controls.RefreshEingabePlicht(Controls, C_OBRINO.GetMassnamheTyp(iIdMassnahme), "xtpPLAN")
        ElseIf strTyp = "VV" Then
            LanreTo.C_Controls.RefreshEingabePlicht(Controls, C_OBRINO.GetMassnamheTyp(iIdMassnahme), "xtpVOLLZUG")
        End If

        ' Lookup lists must be filled before RefreshData sets their ValueID and Value.
        ValueData()

        ucGridMaterial.Run(strTyp, Id_Kopf, Id_AclOrg)
        ucGridFreiText.Run(strTyp, Id_Kopf, Id_AclOrg)

        Select Case strTyp
            Case "VV"
                ucGridSortiment.Visible = False
                ucGridHolzlisten.Visible = True
                ucGridHolzlisten.Run(Id_Kopf)
            Case Else
                ucGridSortiment.Visible = True
                ucGridHolzlisten.Visible = False
                ucGridSortiment.Run(Id_Kopf, Id_AclOrg)
        End Select
        ' Runs after the sub-grids are started, because the VV branch of RefreshData reads the
        ' Holzlisten row count and Kubatur.
        RefreshData()

        Select Case strTyp
            ' In execution mode the planned (Soll) values are read-only. The actual mass is locked
            ' while Holzlisten rows exist, because it is then taken from their Kubatur.
            Case "VV" 'Vollzug
                ucnKaferMasseSoll.ValueLock = True
                ucnKaferFlacheSoll.ValueLock = True
                ucnKaferAufwandSoll.ValueLock = True

                ucnKaferMasseIst.ValueLock = (ucGridHolzlisten.gvHolzlisten.RowCount > 0)
                ucnKaferFlacheIst.ValueLock = False
                ucnKaferAufwandIst.ValueLock = False

            ' In planning mode only the planned values are editable and all actual (Ist) values
            ' are locked.
            Case Else
                ucnKaferMasseSoll.ValueLock = False
                ucnKaferFlacheSoll.ValueLock = False
                ucnKaferAufwandSoll.ValueLock = False

                ucnKaferMasseIst.ValueLock = True
                ucnKaferFlacheIst.ValueLock = True
                ucnKaferAufwandIst.ValueLock = True

        End Select

        ' True means view mode: the group boxes are disabled and the grids cannot be edited.
        EnableButtons(True)
        ' Keep this grid list in step with the one Close passes to SaveUctDX, so the same grids
        ' are restored and saved.
        Dim gclist() As DevExpress.XtraGrid.GridControl
        Select Case strTyp
            Case "VV"
                gclist = New DevExpress.XtraGrid.GridControl() _
                    {ucGridFreiText.gcFreiText, ucGridMaterial.gcMaterial, ucGridHolzlisten.gcHolzlisten}
            Case Else
                gclist = New DevExpress.XtraGrid.GridControl() _
                    {ucGridFreiText.gcFreiText, ucGridMaterial.gcMaterial, ucGridSortiment.gcSortiment}
        End Select

        ' When LoadUctDX returns False, the visible grids get best-fit column widths instead.
        If Not LanviVo.C_Position.LoadUctDX(Me, gclist) Then
            ucGridMaterial.gvMaterial.BestFitColumns()
            Select Case strTyp
                Case "VV"
                    ucGridHolzlisten.gvHolzlisten.BestFitColumns()
                Case Else
                    ucGridSortiment.gvSortiment.BestFitColumns()
            End Select

            ucGridFreiText.gvFreiText.BestFitColumns()

        End If
        Select Case strTyp
            Case "VV"
            Case Else
                With ucGridSortiment.gvSortiment
                    .OptionsCustomization.AllowQuickHideColumns = True
                    .OptionsCustomization.AllowColumnMoving = True
                    ' Users may hide or move Sortiment columns, except the ID, tree species, grade
                    ' and quantity columns.
                    For i As Integer = 0 To .Columns.Count - 1
                        Select Case .Columns(i).FieldName
                            Case "ID"
                                .Columns(i).OptionsColumn.AllowShowHide = False
                            Case "ID_T_HOLZART"
                                .Columns(i).OptionsColumn.AllowShowHide = False
                            Case "ID_T_HOLZSORTE"
                                .Columns(i).OptionsColumn.AllowShowHide = False
                            Case "MENGE"
                                .Columns(i).OptionsColumn.AllowShowHide = False
                        End Select
                    Next
                End With
        End Select
        ' Called directly so the splitter is set once after loading, not only on a later resize.
        uc_Resize(Nothing, Nothing)
    End Sub
    Dim bolEditMode As Boolean
    Public Overrides Sub EnableButtons(pValue As Boolean)
        ' Must be set before the EnableGrid calls, which use it to enable the ID button.
        bolEditMode = Not pValue
        EnabledGroupBoxDX(Not pValue, gcControlsKafer1)
        EnabledGroupBoxDX(Not pValue, gcControlsKafer2)

        EnableGrid(ucGridFreiText.gvFreiText, pValue)
        EnableGrid(ucGridMaterial.gvMaterial, pValue)
        ' The Holzlisten grid is never switched here; only Sortiment is toggled, and only outside
        ' VV.
        Select Case strTyp
            Case "VV"
            Case Else
                EnableGrid(ucGridSortiment.gvSortiment, pValue)
        End Select
    End Sub

    Public Overrides Sub Close()
        Select Case strTyp
            Case "VV"
                SaveUctDX(Me, New DevExpress.XtraGrid.GridControl() _
                        {ucGridFreiText.gcFreiText, ucGridMaterial.gcMaterial, ucGridHolzlisten.gcHolzlisten})
            Case Else
                SaveUctDX(Me, New DevExpress.XtraGrid.GridControl() _
                        {ucGridFreiText.gcFreiText, ucGridMaterial.gcMaterial, ucGridSortiment.gcSortiment})
        End Select
    End Sub

    Public Overrides Sub RefreshData()
        ' Resetting first means that, when the procedure returns no row, Id_Plan stays 0 and
        ' SaveData names the creation columns. The controls themselves are not cleared in that
        ' case.
        Id_Plan = 0

        ' Sub-grids are refreshed before the header row is read, so the Holzlisten row count and
        ' Kubatur below are current.
        ucGridMaterial.RefreshGrid()
        ucGridFreiText.RefreshGrid()
        Select Case strTyp
            Case "VV"
                ucGridHolzlisten.RefreshGrid()
            Case Else
                ucGridSortiment.RefreshGrid()
        End Select

        Dim dt As DataTable
        Select Case strTyp
            Case "VV"
                dt = DorlaVex.C_Data.Table("wfp_OBRINO_VOLLZUG_KAEFER_SEL", New Microsoft.Data.SqlClient.SqlParameter() { _
                DorlaVex.C_Data.ParBindInt32("pID_OBRINO_KOPF", Id_Kopf)})
            Case Else
                dt = DorlaVex.C_Data.Table("wfp_OBRINO_PLAN_KAEFER_SEL", New Microsoft.Data.SqlClient.SqlParameter() { _
                DorlaVex.C_Data.ParBindInt32("pID_OBRINO_KOPF", Id_Kopf)})

        End Select
        Dim row As DataRow = Nothing
        If dt.Rows.Count > 0 Then
            row = dt.Rows(0)
            ' The same "0" prefix turns an empty ID into 0.
            Id_Plan = "0" & row("ID").ToString()
            uchKaferBefallsKat.ValueID = row("ID_T_OBRINO_BEFALLSKATEGORIE").ToString
            uchKaferBefallsKat.Value = row("T_OBRINO_BEFALLSKATEGORIE_KURZ").ToString
            uchKaferBefallsKat.ValueLong = row("T_OBRINO_BEFALLSKATEGORIE_LANG").ToString
            uchKaferBehandlung.ValueID = row("ID_T_OBRINO_BEHANDLUNGSMASSNAHME").ToString
            uchKaferBehandlung.Value = row("T_OBRINO_BEHANDLUNGSMASSNAHME_KURZ").ToString
            uchKaferBehandlung.ValueLong = row("T_OBRINO_BEHANDLUNGSMASSNAHME_LANG").ToString
            ucrKaferBemerkung.Value = row("BEMERKUNG").ToString
            ucrKaferNotice.Value = row("NOTIZ").ToString

            ucnKaferFlacheIst.Value = row("FLAECHE_IST_FBW").ToString
            ucnKaferFlacheSoll.Value = row("FLAECHE_SOLL_FBW").ToString
            Select Case strTyp
                Case "VV"
                    ' With no Holzlisten rows the stored MASSE_IST is shown and stays editable;
                    ' otherwise the grid's Kubatur replaces it and the field is locked.
                    If ucGridHolzlisten.gvHolzlisten.RowCount = 0 Then
                        ucnKaferMasseIst.Value = row("MASSE_IST").ToString
                        ucnKaferMasseIst.ValueLock = False
                    Else
                        ucnKaferMasseIst.Value = ucGridHolzlisten.Kubatur
                        ucnKaferMasseIst.ValueLock = True
                    End If
                Case Else
                    ucnKaferMasseIst.Value = row("MASSE_IST").ToString
            End Select
            ucnKaferMasseSoll.Value = row("MASSE_SOLL").ToString

            ucnKaferAufwandIst.Value = row("AUFWAND_IST").ToString
            ucnKaferAufwandSoll.Value = row("AUFWAND_SOLL").ToString
        End If
    End Sub

    Public Overrides Function SaveData() As Integer
        ' Returns 0 as soon as a required field is missing, before anything is written.
        If Not RequiredCheckDX("", gcControlsKafer1) Then Return 0
        If Not RequiredCheckDX("", gcControlsKafer2) Then Return 0

        ' Sub-grids are saved first, and any failure returns 0 without writing the header row.
        If Not ucGridMaterial.SaveGrid() Then Return 0
        If Not ucGridFreiText.SaveGrid() Then Return 0
        Select Case strTyp
            Case "VV"
            Case Else
                If Not ucGridSortiment.SaveGrid() Then Return 0
        End Select

        Dim T As String
        Select Case strTyp
            Case "VV"
                T = "OBRINO_VOLLZUG_KAEFER"
            Case Else
                T = "OBRINO_PLAN_KAEFER"
        End Select
        ' The head link, creating user and creation date get a column name only when Id_Plan is 0;
        ' otherwise those pairs carry an empty name. The Soll columns get a name only outside VV,
        ' where they are editable.
        ExecuteFormatSQL(T, "ID", Id_Plan, New Object(,) { _
            {IIf(Id_Plan = 0, "ID_OBRINO_KOPF", ""), Id_Kopf},
            {IIf(Id_Plan = 0, "ID_USERS", ""), LanviVo.C_SharedData.ID_User},
            {IIf(Id_Plan = 0, "DATUM", ""), "GETDATE()"},
            {"ID_USERS_ANDERUNG", LanviVo.C_SharedData.ID_User},
            {"DATUM_ANDERUNG", "GETDATE()"},
            {"ID_T_OBRINO_BEHANDLUNGSMASSNAHME", uchKaferBehandlung},
            {"ID_T_OBRINO_BEFALLSKATEGORIE", uchKaferBefallsKat},
            {IIf(strTyp = "VV", "", "MASSE_SOLL"), ucnKaferMasseSoll},
            {"MASSE_IST", ucnKaferMasseIst},
            {IIf(strTyp = "VV", "", "FLAECHE_SOLL_FBW"), ucnKaferFlacheSoll},
            {"FLAECHE_IST_FBW", ucnKaferFlacheIst},
            {IIf(strTyp = "VV", "", "AUFWAND_SOLL"), ucnKaferAufwandSoll},
            {"AUFWAND_IST", ucnKaferAufwandIst},
            {"BEMERKUNG", ucrKaferBemerkung},
            {"NOTIZ", ucrKaferNotice}
            })
        ' Returns Id_Plan as it stands after ExecuteFormatSQL; every failed check above returns 0.
        Return Id_Plan
    End Function

    ''' <summary>
    ''' The area goes to the field that is editable in the current mode: Ist for VV and Soll for any
    ''' other type.
    ''' </summary>
    Public Overrides Sub SetFlache(dFlache As Decimal)
        Select Case strTyp
            Case "VV"
                ucnKaferFlacheIst.Value = dFlache
            Case Else
                ucnKaferFlacheSoll.Value = dFlache
        End Select
    End Sub

    ''' <summary>
    ''' pValue True means view mode: sorting is on, editing is off and no new-item row is shown. The
    ''' ID column gets the opposite settings.
    ''' </summary>
    Private Sub EnableGrid(gv As DevExpress.XtraGrid.Views.Grid.GridView, pValue As Boolean)
        With gv
            .OptionsCustomization.AllowSort = pValue
            .OptionsBehavior.Editable = Not pValue
            .OptionsView.NewItemRowPosition = If(pValue, DevExpress.XtraGrid.Views.Grid.NewItemRowPosition.None, DevExpress.XtraGrid.Views.Grid.NewItemRowPosition.Bottom)
            If .Columns("ID") IsNot Nothing Then
                With .Columns("ID")
                    .OptionsColumn.AllowEdit = Not pValue
                    .OptionsColumn.AllowFocus = Not pValue
                    .OptionsColumn.ReadOnly = Not pValue
                    If gv.Columns("ID").ColumnEdit IsNot Nothing Then
                        If TypeOf gv.Columns("ID").ColumnEdit Is DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit Then
                            ' The ID button follows bolEditMode, so EnableButtons has to assign it
                            ' before calling this method.
                            CType(gv.Columns("ID").ColumnEdit, DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit).Buttons(0).Enabled = bolEditMode

                        End If
                    End If
                End With
            End If
        End With
    End Sub

    Private Sub ValueData()
        ' Each lookup lists only entries whose UNZULASSIG is null or 0, ordered by LDNR, with
        ' STANDART defaulting to 0.
        uchSQL(uchKaferBefallsKat, "SELECT T_OBRINO_BEFALLSKATEGORIE.ID, T_OBRINO_BEFALLSKATEGORIE.KURZ,T_OBRINO_BEFALLSKATEGORIE.LANG, ISNULL(T_OBRINO_BEFALLSKATEGORIE.STANDART,0) _STANDART " & _
                                   " FROM T_OBRINO_BEFALLSKATEGORIE WHERE ISNULL(T_OBRINO_BEFALLSKATEGORIE.UNZULASSIG,0)=0 " & _
                                   "ORDER BY T_OBRINO_BEFALLSKATEGORIE.LDNR")
        uchSQL(uchKaferBehandlung, "SELECT T_OBRINO_BEHANDLUNGSMASSNAHME.ID, T_OBRINO_BEHANDLUNGSMASSNAHME.KURZ,T_OBRINO_BEHANDLUNGSMASSNAHME.LANG, ISNULL(T_OBRINO_BEHANDLUNGSMASSNAHME.STANDART,0) _STANDART " & _
                                   " FROM T_OBRINO_BEHANDLUNGSMASSNAHME WHERE ISNULL(T_OBRINO_BEHANDLUNGSMASSNAHME.UNZULASSIG,0)=0 " & _
                                   "ORDER BY T_OBRINO_BEHANDLUNGSMASSNAHME.LDNR")
    End Sub

End Class
