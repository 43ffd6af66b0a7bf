' Shows and edits the care data of one header record, either as a plan or, when strTyp is "VV", as
' its execution. Run fills the lookup lists and starts the child grids, then RefreshData loads the
' single care row and EnableButtons(True) puts the control into view mode. In edit mode SaveData
' checks required fields, saves the child grids and then writes the care row. Id_Plan links the
' two: RefreshData sets it from the loaded row, or to 0 when none exists, and SaveData passes it
' as the key. strTyp decides the grid set (wood lists or assortment) and which target or actual
' fields can be edited.
Imports WfpAI
Imports LanviVo.C_Comm
Imports LanviVo.C_OBRINO
Imports JalviVia.C_Layout
Imports LanviVo
Imports LanviVo.C_SharedData
Imports DorlaVex
Imports DorlaVex.C_Data
Imports WfpLocCore
Imports ObneZo.C_OBRINO
Imports LanreTo
Imports CalneRio

Public Class ucOBRINO_PlanPflege

    ''' <summary>
    ''' Localized string collections loaded in Run; section 0 for the form and section 2 for grids.
    ''' </summary>
    Private ColString As Collection = Nothing
    Private ColStringGrid As Collection = Nothing
    ''' <summary>
    ''' True while the control is in edit mode; EnableGrid reads it to enable the ID column button.
    ''' </summary>
    Private bolEditMode As Boolean
#Region "constructors"

    Public Sub New()

        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

        ' Die Initialisierungen nach dem InitializeComponent()-Aufruf hinzufügen.
        xsc.AutoScrollMinSize = New Size(gcMainPlan.Size.Width - 30, gcMainPlan.Size.Height - 30)

    End Sub

#End Region

#Region "setting the control"

#Region "scrollbar"

    ''' <summary>
    ''' Keeps both grid panes at equal height, e.g. a height of 400 puts the splitter at 200.
    ''' </summary>
    Private Sub uc_Resize(sender As Object, e As EventArgs) Handles Me.Resize

        'setting the splitter position
        scGrid.SplitterPosition = scGrid.Height / 2

    End Sub

#End Region


#End Region

#Region "form functions"

#Region "run"

    ''' <summary>
    ''' run the form
    ''' </summary>
    ''' <remarks></remarks>
    Public Overrides Sub Run()

        ' Stays 0 when the header row is not found, and that value is passed to GetMassnamheTyp.
        Dim iIDMassnahme As Integer
        'load language resource strring
        ColString = C_Loc.LoadColString(0, "300,3005,2698,998,326,311,205,325", "")
        ColStringGrid = C_Loc.LoadColString(2, "11,3087,3104,3090,3101,3084,2806,2807,317,318,319,320,321,322,325,611,721,619,366,328,324,3108,3109,3110,3111,3112,3113,3114,3115,3116,3117,3118,3119,3120,3121,3143,3151,3152,3396,3453,3454,3455,3456,3457,3458,3459,3460,3447,487", "")

        'load captions from form resource file
        C_Loc.LoadFormStrings(Me, True)

        'init actions
        Dim cFA As New CalneRio.C_FormAction(Me)

        'init custom action menu
        cFA.InitCustomActionMenu()

        Dim dt As DataTable = Table("SELECT OBRINO_KOPF.ID_T_OBRINO_MASSNAHMEN  FROM OBRINO_KOPF WHERE OBRINO_KOPF.ID = " & Id_Kopf)

        With dt

            If .Rows.Count > 0 Then

                ' Prefixing "0" turns an empty or DBNull value into 0, while "17" becomes "017"
                ' and parses to 17.
                iIDMassnahme = CInt("0" & .Rows(0).Item("ID_T_OBRINO_MASSNAHMEN").ToString)

            End If

        End With

        ' Required fields depend on the measure type and the tab: plan for "OBRINO", execution for
        ' "VV". Any other strTyp leaves them untouched.
        If strTyp = "OBRINO" Then

            C_Controls.RefreshEingabePlicht(Controls, C_OBRINO.GetMassnamheTyp(iIDMassnahme), "xtpPLAN")

        ElseIf strTyp = "VV" Then

            C_Controls.RefreshEingabePlicht(Controls, C_OBRINO.GetMassnamheTyp(iIDMassnahme), "xtpVOLLZUG")

        End If

        'value data
        ValueData()

        'run the grid custom
        ucGridMaterial.Run(strTyp, Id_Kopf, Id_AclOrg)
        ' In both modes the material and free text grids are run with the same type and header
        ' keys.
        ucGridFreiText.Run(strTyp, Id_Kopf, Id_AclOrg)

        Select Case strTyp

            ' Execution shows the wood list grid and hides the assortment grid, and plan mode does
            ' the reverse, so only the visible grid is run.
            Case Is = "VV"

                ucGridSortiment.Visible = False
                ucGridHolzlisten.Visible = True

                ucGridHolzlisten.Run(Id_Kopf)

            Case Else

                ucGridSortiment.Visible = True
                ucGridHolzlisten.Visible = False

                ucGridSortiment.Run(Id_Kopf, Id_AclOrg)

        End Select

        'refresh data
        RefreshData()

        Select Case strTyp

            Case Is = "VV"

                ' During execution the target values are read-only. The actual mass is also locked
                ' when wood lists exist, because RefreshData then takes it from their volume.
                ucnPflegeMasseSoll.ValueLock = True
                ucnPflegeFlacheSoll.ValueLock = True
                ucnPflegeAufwandSoll.ValueLock = True

                ucnPflegeMasseIst.ValueLock = ucGridHolzlisten.gvHolzlisten.RowCount > 0
                ucnPflegeFlacheIst.ValueLock = False
                ucnPflegeAufwandIst.ValueLock = False

            Case Else

                ' In plan mode only the target fields can be edited and all actual fields are
                ' locked.
                ucnPflegeMasseSoll.ValueLock = False
                ucnPflegeFlacheSoll.ValueLock = False
                ucnPflegeAufwandSoll.ValueLock = False

                ucnPflegeMasseIst.ValueLock = True
                ucnPflegeFlacheIst.ValueLock = True
                ucnPflegeAufwandIst.ValueLock = True

        End Select


        'enable the button
        EnableButtons(True)

        'prepare for position
        Dim gcPosition As DevExpress.XtraGrid.GridControl()

        ' This grid set and its order must match the arrays in Close so that saved and loaded
        ' layouts line up.
        Select Case strTyp

            Case Is = "VV"

                gcPosition = New DevExpress.XtraGrid.GridControl() {ucGridFreiText.gcFreiText, ucGridMaterial.gcMaterial, ucGridHolzlisten.gcHolzlisten}

            Case Else

                gcPosition = New DevExpress.XtraGrid.GridControl() {ucGridFreiText.gcFreiText, ucGridMaterial.gcMaterial, ucGridSortiment.gcSortiment}

        End Select


        'load the user control position
        If Not C_Position.LoadUctDX(Me, gcPosition) Then

            ' When LoadUctDX reports False, the columns of each of the three grids are sized to
            ' their content instead.
            Select Case strTyp

                Case Is = "VV"

                    ucGridHolzlisten.gvHolzlisten.BestFitColumns()

                Case Else

                    ucGridSortiment.gvSortiment.BestFitColumns()

            End Select


            ucGridMaterial.gvMaterial.BestFitColumns()
            ucGridFreiText.gvFreiText.BestFitColumns()

        End If

        Select Case strTyp

            ' In plan mode, users may hide and move assortment columns, but the key and quantity
            ' columns below stay visible. This runs after the layout load so the saved layout
            ' cannot change these options.
            Case Is <> "VV"

                ucGridSortiment.gvSortiment.OptionsCustomization.AllowQuickHideColumns = True
                ucGridSortiment.gvSortiment.OptionsCustomization.AllowColumnMoving = True

                With ucGridSortiment.gvSortiment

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


        ' Sets the splitter once after loading, because no Resize event has fired yet for the
        ' final layout.
        uc_Resize(Nothing, Nothing)

    End Sub

#End Region

#Region "enable buttons"

    ''' <summary>
    ''' set the status of the button
    ''' </summary>
    ''' <param name="pValue"></param>
    ''' <remarks></remarks>
    Overrides Sub EnableButtons(ByVal pValue As Boolean)

        'set the editmode
        bolEditMode = Not pValue

        'enabled the control
        EnabledGroupBoxDX(Not pValue, gcControlsPflege1)
        EnabledGroupBoxDX(Not pValue, gcControlsPflege2)

        'enable the defect
        EnableGrid(ucGridFreiText.gvFreiText, pValue)
        EnableGrid(ucGridMaterial.gvMaterial, pValue)

        ' The assortment grid exists only in plan mode, so it is switched only then.
        If strTyp <> "VV" Then
            EnableGrid(ucGridSortiment.gvSortiment, pValue)
        End If


    End Sub

#End Region

#Region "close the form"

    ''' <summary>
    ''' edit save position
    ''' </summary>
    ''' <remarks></remarks>
    Public Overrides Sub Close()

        ' Saves the layout of the same grid set that Run loaded for this mode.
        Select Case strTyp
                'save position
            Case Is = "VV"

                Call C_Position.SaveUctDX(Me, New DevExpress.XtraGrid.GridControl() {ucGridFreiText.gcFreiText, ucGridMaterial.gcMaterial, ucGridHolzlisten.gcHolzlisten})

            Case Else

                Call C_Position.SaveUctDX(Me, New DevExpress.XtraGrid.GridControl() {ucGridFreiText.gcFreiText, ucGridMaterial.gcMaterial, ucGridSortiment.gcSortiment})

        End Select

    End Sub

#End Region

#Region "refresh data"

    ''' <summary>
    ''' refresh data
    ''' </summary>
    ''' <remarks></remarks>
    Public Overrides Sub RefreshData()

        ucGridMaterial.RefreshGrid()
        ucGridFreiText.RefreshGrid()

        ' The visible grid is refreshed before the care row is read, because the execution branch
        ' below depends on its row count.
        Select Case strTyp
            Case Is = "VV"
                ucGridHolzlisten.RefreshGrid()
            Case Else
                ucGridSortiment.RefreshGrid()
        End Select

        Dim dt As DataTable

        Select Case strTyp

            Case Is = "VV"

                ' Plan and execution rows come from separate stored procedures, and each is keyed
                ' by the header ID.
                dt = Table("wfp_OBRINO_VOLLZUG_PFLEGE_SEL", New Microsoft.Data.SqlClient.SqlParameter() {ParBindInt32("pID_OBRINO_KOPF", Id_Kopf)})

            Case Else

                dt = Table("wfp_OBRINO_PLAN_PFLEGE_SEL", New Microsoft.Data.SqlClient.SqlParameter() {ParBindInt32("pID_OBRINO_KOPF", Id_Kopf)})

        End Select

        ' Reset so that a header without a care row leaves Id_Plan at 0, which SaveData then
        ' treats as a new row.
        Id_Plan = 0

        Dim dr As DataRow = Nothing

        With dt

            If .Rows.Count > 0 Then

                ' Only the first returned row is shown.
                dr = .Rows(0)

                Id_Plan = CInt("0" & dr.Item("ID").ToString)

                uchPflegeNA.ValueID = dr.Item("ID_T_NA").ToString
                uchPflegeNA.Value = dr.Item("T_NA_KURZ").ToString
                uchPflegeNA.ValueLong = dr.Item("T_NA_LANG").ToString

                ' ValueFill sets the ID, short text and long text in one call, as the three
                ' separate assignments above do for the NA control.
                uchPflegeHA1.ValueFill(dr.Item("ID_T_HOLZART_HIERACHIE1").ToString, dr.Item("T_HA1_KURZ").ToString, dr.Item("T_HA1_LANG").ToString)
                uchPflegeHA2.ValueFill(dr.Item("ID_T_HOLZART_HIERACHIE2").ToString, dr.Item("T_HA2_KURZ").ToString, dr.Item("T_HA2_LANG").ToString)
                uchPflegeHA3.ValueFill(dr.Item("ID_T_HOLZART_HIERACHIE3").ToString, dr.Item("T_HA3_KURZ").ToString, dr.Item("T_HA3_LANG").ToString)
                uchPflegeHA4.ValueFill(dr.Item("ID_T_HOLZART_HIERACHIE4").ToString, dr.Item("T_HA4_KURZ").ToString, dr.Item("T_HA4_LANG").ToString)
                uchPflegeHA5.ValueFill(dr.Item("ID_T_HOLZART_HIERACHIE5").ToString, dr.Item("T_HA5_KURZ").ToString, dr.Item("T_HA5_LANG").ToString)

                uctPflegeArt.Value = dr.Item("ART").ToString
                uctPflegeBestand.Value = dr.Item("BESTAND").ToString
                uctPflegeBestockZiel.Value = dr.Item("BESTOCKUNGSZIEL").ToString
                ucnAlterKultur.Value = dr.Item("ALTER_KULTUR").ToString
                ucnPflegepfade.Value = dr.Item("PFLEGEPFADE").ToString

                ucrPflegeBemerkung.Value = dr.Item("BEMERKUNG").ToString
                ucrPflegeNotice.Value = dr.Item("NOTIZ").ToString

                ucnPflegeFlacheIst.Value = dr.Item("FLAECHE_IST_FBW").ToString
                ucnPflegeFlacheSoll.Value = dr.Item("FLAECHE_SOLL_FBW").ToString

                Select Case strTyp

                    Case Is = "VV"

                        ' Without wood lists, the stored actual mass is shown and can be edited;
                        ' with them, it is the wood list volume and is locked.
                        If ucGridHolzlisten.gvHolzlisten.RowCount = 0 Then

                            ucnPflegeMasseIst.Value = dr.Item("MASSE_IST").ToString
                            ucnPflegeMasseIst.ValueLock = False

                        Else

                            ucnPflegeMasseIst.Value = ucGridHolzlisten.Kubatur
                            ucnPflegeMasseIst.ValueLock = True

                        End If

                    Case Else

                        ucnPflegeMasseIst.Value = dr.Item("MASSE_IST").ToString

                End Select


                ' Target values are loaded in both modes, even though during execution they stay
                ' locked and are not written back.
                ucnPflegeMasseSoll.Value = dr.Item("MASSE_SOLL").ToString

                ucnPflegeAufwandIst.Value = dr.Item("AUFWAND_IST").ToString
                ucnPflegeAufwandSoll.Value = dr.Item("AUFWAND_SOLL").ToString

            End If

        End With

    End Sub

#End Region

#Region "save data"

    ''' <summary>
    ''' save the data
    ''' </summary>
    ''' <returns></returns>
    Overrides Function SaveData() As Integer

        Dim strTable As String

        'check if everything entered
        If Not LanviVo.C_Layout.RequiredCheckDX("", gcControlsPflege1) Then Return 0
        If Not LanviVo.C_Layout.RequiredCheckDX("", gcControlsPflege2) Then Return 0

        'save the data
        'Material
        If Not ucGridMaterial.SaveGrid() Then Return 0
        'FreiText
        If Not ucGridFreiText.SaveGrid() Then Return 0

        'Sortiment
        If strTyp <> "VV" Then
            If Not ucGridSortiment.SaveGrid() Then Return 0
        End If

        Select Case strTyp
            Case Is = "VV"
                strTable = "OBRINO_VOLLZUG_PFLEGE"
            Case Else
                strTable = "OBRINO_PLAN_PFLEGE"
        End Select

        ' Each pair is a column name and a value or control. The header, creator and creation date
        ' columns get a name only when Id_Plan is 0, that is, for a new row, and the target
        ' columns get an empty name during execution. GETDATE() is passed as text.
        LanviVo.C_Layout.ExecuteFormatSQL(strTable, "ID", Id_Plan, New Object(,) {
                                {IIf(Id_Plan = 0, "ID_OBRINO_KOPF", ""), Id_Kopf},
                                {IIf(Id_Plan = 0, "ID_USERS", ""), ID_User},
                                {IIf(Id_Plan = 0, "DATUM", ""), "GETDATE()"},
                                {"ID_USERS_ANDERUNG", ID_User},
                                {"DATUM_ANDERUNG", "GETDATE()"},
                                {"ID_T_NA", uchPflegeNA},
                                {"ID_T_HOLZART_HIERACHIE1", uchPflegeHA1},
                                {"ID_T_HOLZART_HIERACHIE2", uchPflegeHA2},
                                {"ID_T_HOLZART_HIERACHIE3", uchPflegeHA3},
                                {"ID_T_HOLZART_HIERACHIE4", uchPflegeHA4},
                                {"ID_T_HOLZART_HIERACHIE5", uchPflegeHA5},
                                {"ART", uctPflegeArt},
                                {"BESTAND", uctPflegeBestand},
                                {"BESTOCKUNGSZIEL", uctPflegeBestockZiel},
                                {"ALTER_KULTUR", ucnAlterKultur},
                                {"PFLEGEPFADE", ucnPflegepfade},
                                {IIf(strTyp = "VV", "", "MASSE_SOLL"), ucnPflegeMasseSoll},
                                {"MASSE_IST", ucnPflegeMasseIst},
                                {IIf(strTyp = "VV", "", "FLAECHE_SOLL_FBW"), ucnPflegeFlacheSoll},
                                {"FLAECHE_IST_FBW", ucnPflegeFlacheIst},
                                {IIf(strTyp = "VV", "", "AUFWAND_SOLL"), ucnPflegeAufwandSoll},
                                {"AUFWAND_IST", ucnPflegeAufwandIst},
                                {"BEMERKUNG", ucrPflegeBemerkung},
                                {"NOTIZ", ucrPflegeNotice}
                            })

        ' Returns Id_Plan as it stands after ExecuteFormatSQL.
        Return Id_Plan

    End Function

#End Region

    ''' <summary>
    ''' Writes an area into the field that is editable in the current mode: actual area during
    ''' execution, target area in plan mode.
    ''' </summary>
    Public Overrides Sub SetFlache(ByVal dFlache As Decimal)

        Select Case strTyp

            Case Is = "VV"

                ucnPflegeFlacheIst.Value = dFlache

            Case Else

                ucnPflegeFlacheSoll.Value = dFlache

        End Select

    End Sub

    ''' <summary>
    ''' pValue True means view mode: sorting is allowed, cells are read-only and no new-item row is
    ''' shown. False means edit mode, with a new-item row at the bottom.
    ''' </summary>
    Private Sub EnableGrid(gv As DevExpress.XtraGrid.Views.Grid.GridView, pValue As Boolean)

        gv.OptionsCustomization.AllowSort = pValue

        gv.OptionsBehavior.Editable = Not pValue

        gv.OptionsView.NewItemRowPosition = If(pValue, DevExpress.XtraGrid.Views.Grid.NewItemRowPosition.None, DevExpress.XtraGrid.Views.Grid.NewItemRowPosition.Bottom)

        ' Only grids that have an ID column get its edit options switched. Its first button
        ' follows bolEditMode rather than pValue, so it can be clicked only while editing.
        If gv.Columns("ID") IsNot Nothing Then

            With gv.Columns("ID")

                .OptionsColumn.AllowEdit = Not pValue
                .OptionsColumn.AllowFocus = Not pValue
                .OptionsColumn.ReadOnly = Not pValue

                If gv.Columns("ID").ColumnEdit IsNot Nothing Then

                    If TypeOf gv.Columns("ID").ColumnEdit Is DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit Then

                        CType(gv.Columns("ID").ColumnEdit, DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit).Buttons(0).Enabled = bolEditMode

                    End If

                End If

            End With

        End If

    End Sub

    ''' <summary>
    ''' Fills the lookup controls. Each query returns ID, short text, long text and a _STANDART flag
    ''' (0 when NULL), skips entries flagged as not allowed, and sorts by LDNR. All five wood
    ''' species levels use the same list.
    ''' </summary>
    Private Sub ValueData()

        'Pflege
        'NA
        uchSQL(uchPflegeNA, "SELECT T_NA.ID, T_NA.KURZ,T_NA.LANG, ISNULL(T_NA.STANDART,0) _STANDART  FROM T_NA WHERE ISNULL(T_NA.UNZULASSIG,0)=0 ORDER BY T_NA.LDNR")

        'HA 1
        uchSQL(uchPflegeHA1, "SELECT T_HOLZART.ID, T_HOLZART.KURZ,T_HOLZART.LANG, ISNULL(T_HOLZART.STANDART,0) _STANDART  FROM T_HOLZART WHERE ISNULL(T_HOLZART.UNZULASSIG,0)=0 ORDER BY T_HOLZART.LDNR")

        'Ha 2
        uchSQL(uchPflegeHA2, "SELECT T_HOLZART.ID, T_HOLZART.KURZ,T_HOLZART.LANG, ISNULL(T_HOLZART.STANDART,0) _STANDART  FROM T_HOLZART WHERE ISNULL(T_HOLZART.UNZULASSIG,0)=0 ORDER BY T_HOLZART.LDNR")

        'Ha 3
        uchSQL(uchPflegeHA3, "SELECT T_HOLZART.ID, T_HOLZART.KURZ,T_HOLZART.LANG, ISNULL(T_HOLZART.STANDART,0) _STANDART  FROM T_HOLZART WHERE ISNULL(T_HOLZART.UNZULASSIG,0)=0 ORDER BY T_HOLZART.LDNR")

        'Ha 4
        uchSQL(uchPflegeHA4, "SELECT T_HOLZART.ID, T_HOLZART.KURZ,T_HOLZART.LANG, ISNULL(T_HOLZART.STANDART,0) _STANDART  FROM T_HOLZART WHERE ISNULL(T_HOLZART.UNZULASSIG,0)=0 ORDER BY T_HOLZART.LDNR")

        'Ha 5
        uchSQL(uchPflegeHA5, "SELECT T_HOLZART.ID, T_HOLZART.KURZ,T_HOLZART.LANG, ISNULL(T_HOLZART.STANDART,0) _STANDART  FROM T_HOLZART WHERE ISNULL(T_HOLZART.UNZULASSIG,0)=0 ORDER BY T_HOLZART.LDNR")

    End Sub

#End Region

End Class
