' Shows and edits the timber-harvest ("Holzeinschlag") details of one header record, as a plan or,
' for type "VV", as the execution record. Run loads the lookup lists and child grids, reads the
' row through RefreshData, sets the field locks and then puts the view into read-only mode through
' EnableButtons(True). SaveData writes the child grids first and then the harvest row of the table
' that matches strTyp. Close stores the layout of the same three grids that Run restores. Every
' type-dependent step branches on "VV" versus all other values, so the two modes use different
' grids, tables and editable fields.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid

Partial Public Class ucOBRINO_PlanHE
    Inherits ucOBRINO_PlanBase

    ''' <summary>
    ''' True while the form is in edit mode; EnableButtons sets it, and EnableGrid reads it to
    ''' enable the ID column's button, so it must be set before the grids are toggled.
    ''' </summary>
    Private bolEditMode As Boolean
    Public Sub New()

        ' Dieser Aufruf ist zur Designerunterstützung erforderlich.
        InitializeComponent()
        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.

        Me.xsc.AutoScrollMinSize = New Drawing.Size(gcMainPlan.Size.Width - 30, gcMainPlan.Size.Height - 30)

    End Sub


    Private Sub uc_Resize(sender As Object, e As EventArgs) Handles MyBase.Resize
        ' Gives the upper and lower grid halves equal height on every resize.
        Me.scGrid.SplitterPosition = CInt(Me.scGrid.Height / 2)
    End Sub

    ''' <summary>
    ''' The steps depend on order: lookups and child grids are set up before RefreshData, because
    ''' RefreshData reads the timber-list grid's row count and volume in VV mode.
    ''' </summary>
    Public Overrides Sub Run()

        WfpLocCore.C_Loc.LoadFormStrings(Me, True)
        Call New CalneRio.C_FormAction(Me).InitCustomActionMenu()

        ValueData()

        ucGridMaterial.Run(strTyp, Id_Kopf, Id_AclOrg)

        Dim dtb As Data.DataTable
        Dim intID_T_OBRINO_MASSNAHMEN As Integer
        ' Reads the measure id of the header, which selects the required-field set.
        dtb = DorlaVex.C_Data.Table("SELECT OBRINO_KOPF.ID_T_OBRINO_MASSNAHMEN  FROM OBRINO_KOPF WHERE OBRINO_KOPF.ID = " & Id_Kopf)
        If (dtb.Rows.Count > 0) Then
            ' Prefixing "0" makes an empty value become 0 on the implicit conversion; "12" becomes
            ' "012", which is 12. With no header row the id stays 0.
            intID_T_OBRINO_MASSNAHMEN = "0" & dtb.Rows(0)("ID_T_OBRINO_MASSNAHMEN").ToString
        End If
        dtb = Nothing

        ' A strTyp other than OBRINO or VV gets no required-field refresh but is otherwise handled
        ' like OBRINO.
        If strTyp = "OBRINO" Then
            LanreTo.C_Controls.RefreshEingabePlicht(Me.Controls, C_OBRINO.GetMassnamheTyp(intID_T_OBRINO_MASSNAHMEN), "xtpPLAN")
        ElseIf strTyp = "VV" Then
            LanreTo.C_Controls.RefreshEingabePlicht(Me.Controls, C_OBRINO.GetMassnamheTyp(intID_T_OBRINO_MASSNAHMEN), "xtpVOLLZUG")
        End If

        ' VV shows the timber lists and hides the assortment grid; every other type does the
        ' reverse.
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

        ucGridFreiText.Run(strTyp, Id_Kopf, Id_AclOrg)

        Call RefreshData()

        ' In VV the planned (Soll) values are fixed and the actual (Ist) values are entered. The
        ' actual mass is locked only when timber lists exist, because RefreshData then takes it
        ' from their volume. Other types allow editing of Soll and lock Ist.
        Select Case strTyp
            Case "VV"
                uchHERuckeart.ValueLock = True
                ucrHEAusschBestand.ValueLock = True
                ucnHeMasseSoll.ValueLock = True
                ucnHeFlacheSoll.ValueLock = True
                ucnHeAufwandSoll.ValueLock = True

                ucnHeMasseIst.ValueLock = (ucGridHolzlisten.gvHolzlisten.RowCount > 0)
                ucnHeFlacheIst.ValueLock = False
                ucnHeAufwandIst.ValueLock = False

            Case Else
                ucnHeMasseSoll.ValueLock = False
                ucnHeFlacheSoll.ValueLock = False
                ucnHeAufwandSoll.ValueLock = False
                ucnHeMasseIst.ValueLock = True
                ucnHeFlacheIst.ValueLock = True
                ucnHeAufwandIst.ValueLock = True
        End Select

        ' True means view mode; the editable controls stay disabled until EnableButtons(False) is
        ' called.
        Call EnableButtons(True)

        ' The grid set must match the one passed to SaveUctDX in Close, so that a stored layout
        ' maps to the same grids.
        Dim arrGrid() As DevExpress.XtraGrid.GridControl
        Select Case strTyp
            Case "VV"
                arrGrid = {ucGridHolzlisten.gcHolzlisten, ucGridFreiText.gcFreiText, ucGridMaterial.gcMaterial}
            Case Else
                arrGrid = {ucGridSortiment.gcSortiment, ucGridFreiText.gcFreiText, ucGridMaterial.gcMaterial}
        End Select

        ' If no stored layout is restored, the columns are fitted to their content instead.
        If True = LanviVo.C_Position.LoadUctDX(Me, arrGrid) Then
            'nop
        Else
            Select Case strTyp
                Case "VV"
                    ucGridHolzlisten.gvHolzlisten.BestFitColumns()
                Case Else
                    ucGridSortiment.gvSortiment.BestFitColumns()
            End Select
            ucGridMaterial.gvMaterial.BestFitColumns()
            ucGridFreiText.gvFreiText.BestFitColumns()
        End If

        Select Case strTyp
            Case "VV"
                'nop
            Case Else
                ' Users may hide and move assortment columns, except for the key and quantity
                ' columns below, which stay visible.
                ucGridSortiment.gvSortiment.OptionsCustomization.AllowQuickHideColumns = True
                ucGridSortiment.gvSortiment.OptionsCustomization.AllowColumnMoving = True
                With ucGridSortiment.gvSortiment
                    For intST As Integer = 0 To .Columns.Count - 1
                        Select Case .Columns(intST).FieldName
                            Case "ID"
                                .Columns(intST).OptionsColumn.AllowShowHide = False
                            Case "ID_T_HOLZART"
                                .Columns(intST).OptionsColumn.AllowShowHide = False
                            Case "ID_T_HOLZSORTE"
                                .Columns(intST).OptionsColumn.AllowShowHide = False
                            Case "MENGE"
                                .Columns(intST).OptionsColumn.AllowShowHide = False
                        End Select
                    Next
                End With
        End Select

        ' Called directly so the splitter is also centred at the first display, before any resize
        ' event.
        uc_Resize(Nothing, Nothing)


    End Sub

    ''' <summary>
    ''' pValue True means view mode: group boxes disabled, grids sortable but not editable. False
    ''' reverses this. In VV the timber-list grid is left unchanged.
    ''' </summary>
    Public Overrides Sub EnableButtons(ByVal pValue As Boolean)
        bolEditMode = Not pValue

        JalviVia.C_Layout.EnabledGroupBoxDX(Not pValue, gcControlsHE1)
        JalviVia.C_Layout.EnabledGroupBoxDX(Not pValue, gcControlsHE2)

        Select Case Me.strTyp
            Case "VV"
                'nop
            Case Else
                EnableGrid(ucGridSortiment.gvSortiment, pValue)
        End Select

        EnableGrid(ucGridFreiText.gvFreiText, pValue)
        EnableGrid(ucGridMaterial.gvMaterial, pValue)

    End Sub


    ''' <summary>
    ''' Stores the column layout of the grids shown in the current mode.
    ''' </summary>
    Public Overrides Sub Close()
        Select Case Me.strTyp
            Case "VV"
                LanviVo.C_Position.SaveUctDX(Me, {ucGridHolzlisten.gcHolzlisten, ucGridFreiText.gcFreiText, ucGridMaterial.gcMaterial})
            Case Else
                LanviVo.C_Position.SaveUctDX(Me, {ucGridSortiment.gcSortiment, ucGridFreiText.gcFreiText, ucGridMaterial.gcMaterial})
        End Select


    End Sub

    ''' <summary>
    ''' Child grids are refreshed first, because the VV branch below reads the timber-list row count
    ''' and volume.
    ''' </summary>
    Public Overrides Sub RefreshData()

        ucGridMaterial.RefreshGrid()
        ucGridFreiText.RefreshGrid()

        Select Case strTyp
            Case "VV"
                ucGridHolzlisten.RefreshGrid()
            Case Else
                ucGridSortiment.RefreshGrid()
        End Select

        Dim dtb As Data.DataTable
        Select Case Me.strTyp
            Case "VV"
                dtb = DorlaVex.C_Data.Table("wfp_OBRINO_VOLLZUG_HOLZEINSCHLAG_SEL",
                                              {DorlaVex.C_Data.ParBindInt32("pID_OBRINO_KOPF", Id_Kopf)})
            Case Else
                dtb = DorlaVex.C_Data.Table("wfp_OBRINO_PLAN_HOLZEINSCHLAG_SEL",
                                              {DorlaVex.C_Data.ParBindInt32("pID_OBRINO_KOPF", Id_Kopf)})
        End Select
        Dim row As Data.DataRow = Nothing
        ' Reset to 0 so that a missing row leaves the record marked as new for SaveData. When no
        ' row is found, the controls keep their previous values.
        Me.Id_Plan = 0
        If dtb.Rows.Count > 0 Then
            row = dtb.Rows(0)
            ' Same "0" prefix conversion as in Run, so an empty ID gives 0.
            Me.Id_Plan = "0" & row("ID").ToString
            uchHeNA.ValueID = row("ID_T_NA").ToString
            uchHeNA.Value = row("T_NA_KURZ").ToString
            uchHeNA.ValueLong = row("T_NA_LANG").ToString
            uctHeBestand.Value = row("BESTAND").ToString
            uctHeBestockZiel.Value = row("BESTOCKUNGSZIEL").ToString
            ucrHeBemerkung.Value = row("BEMERKUNG").ToString
            ucrHeNotice.Value = row("NOTIZ").ToString
            ucnHeEingriff.Value = row("EINGRIFF").ToString
            ucnHeEinreihung.Value = row("EINREIHUNG").ToString

            ucnHeFlacheIst.Value = row("FLAECHE_IST_FBW").ToString
            Select Case strTyp
                Case "VV"
                    ' With no timber lists, the stored actual mass is shown and stays editable.
                    ' Otherwise the summed volume of the lists replaces it and the field is
                    ' locked.
                    If (ucGridHolzlisten.gvHolzlisten.RowCount = 0) Then
                        ucnHeMasseIst.Value = row("MASSE_IST").ToString
                        ucnHeMasseIst.ValueLock = False
                    Else
                        ucnHeMasseIst.Value = ucGridHolzlisten.Kubatur
                        ucnHeMasseIst.ValueLock = True
                    End If
                Case Else
                    ucnHeMasseIst.Value = row("MASSE_IST").ToString
            End Select

            ucnHeAufwandIst.Value = row("AUFWAND_IST").ToString

            Me.uchHERuckeart.ValueID = row("ID_T_RUECKEART").ToString
            Me.uchHERuckeart.Value = row("T_RUECKEART_KURZ").ToString
            Me.uchHERuckeart.ValueLong = row("T_RUECKEART_LANG").ToString
            Me.ucnHeMasseSoll.Value = row("MASSE_SOLL").ToString
            Me.ucnHeFlacheSoll.Value = row("FLAECHE_SOLL_FBW").ToString
            Me.ucnHeAufwandSoll.Value = row("AUFWAND_SOLL").ToString
            Me.ucrHEAusschBestand.Value = row("AUSSCHEIDENDER_BESTAND").ToString
        End If

    End Sub

    ''' <summary>
    ''' Required-field checks and child-grid saves run before the harvest row is written; any
    ''' failure returns 0 and writes no harvest row.
    ''' </summary>
    Public Overrides Function SaveData() As Integer

        If False = LanviVo.C_Layout.RequiredCheckDX("", gcControlsHE1) Then Return 0
        If False = LanviVo.C_Layout.RequiredCheckDX("", gcControlsHE2) Then Return 0

        If Not ucGridMaterial.SaveGrid Then Return 0
        If Not ucGridFreiText.SaveGrid Then Return 0

        Select Case strTyp
            Case "VV"
                'nop
            Case Else
                ' The timber-list grid is not saved here in VV mode.
                If Not ucGridSortiment.SaveGrid Then Return 0
        End Select


        Dim strTable As String

        Select Case Me.strTyp
            Case "VV"
                strTable = "OBRINO_VOLLZUG_HOLZEINSCHLAG"
            Case Else
                strTable = "OBRINO_PLAN_HOLZEINSCHLAG"
        End Select

        ' Each pair gives a column name and a value or control. A name built by IIf is empty when
        ' its condition fails: the creator, header link and creation date are named only while
        ' Id_Plan is 0, and the Soll, Rückeart and outgoing-stand columns only outside VV.
        LanviVo.C_Layout.ExecuteFormatSQL(strTable, "ID", Id_Plan, {
               {IIf(Id_Plan = 0, "ID_OBRINO_KOPF", ""), Me.Id_Kopf},
               {IIf(Id_Plan = 0, "ID_USERS", ""), LanviVo.C_SharedData.ID_User},
               {IIf(Id_Plan = 0, "DATUM", ""), "GETDATE()"},
               {"ID_USERS_ANDERUNG", LanviVo.C_SharedData.ID_User},
               {"DATUM_ANDERUNG", "GETDATE()"},
               {"ID_T_NA", uchHeNA},
               {IIf(strTyp = "VV", "", "ID_T_RUECKEART"), uchHERuckeart},
               {"EINGRIFF", ucnHeEingriff},
               {"EINREIHUNG", ucnHeEinreihung},
               {"BESTAND", uctHeBestand},
               {"BESTOCKUNGSZIEL", uctHeBestockZiel},
               {IIf(strTyp = "VV", "", "MASSE_SOLL"), ucnHeMasseSoll},
               {"MASSE_IST", ucnHeMasseIst},
               {IIf(strTyp = "VV", "", "FLAECHE_SOLL_FBW"), ucnHeFlacheSoll},
               {"FLAECHE_IST_FBW", ucnHeFlacheIst},
               {IIf(strTyp = "VV", "", "AUFWAND_SOLL"), ucnHeAufwandSoll},
               {"AUFWAND_IST", ucnHeAufwandIst},
               {IIf(strTyp = "VV", "", "AUSSCHEIDENDER_BESTAND"), ucrHEAusschBestand},
               {"BEMERKUNG", ucrHeBemerkung},
               {"NOTIZ", ucrHeNotice}})

        ' Returns Id_Plan as held by this control; the early exits above return 0.
        Return Id_Plan

    End Function

    ''' <summary>
    ''' An area passed in goes to the actual area in VV and to the planned area otherwise.
    ''' </summary>
    Public Overrides Sub SetFlache(dFlache As Decimal)
        Select Case Me.strTyp
            Case "VV"
                Me.ucnHeFlacheIst.Value = dFlache.ToString
            Case Else
                Me.ucnHeFlacheSoll.Value = dFlache.ToString
        End Select
    End Sub

    ''' <summary>
    ''' When pValue is True, sorting is allowed, editing is off and the new-item row is hidden. When
    ''' False, the grid is editable with a new-item row at the bottom. The ID column and the first
    ''' button of a button editor on it follow edit mode.
    ''' </summary>
    Private Sub EnableGrid(ByVal gv As GridView, ByVal pValue As Boolean)
        gv.OptionsCustomization.AllowSort = pValue

        gv.OptionsBehavior.Editable = Not pValue

        gv.OptionsView.NewItemRowPosition = If(pValue, DevExpress.XtraGrid.Views.Grid.NewItemRowPosition.None, DevExpress.XtraGrid.Views.Grid.NewItemRowPosition.Bottom)
        If Not (gv.Columns("ID") Is Nothing) Then

            With gv.Columns("ID")
                .OptionsColumn.AllowEdit = Not pValue
                .OptionsColumn.AllowFocus = Not pValue
                .OptionsColumn.ReadOnly = Not pValue
            End With
            If Not (gv.Columns("ID").ColumnEdit Is Nothing) Then
                If TypeOf gv.Columns("ID").ColumnEdit Is DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit Then
                    CType(gv.Columns("ID").ColumnEdit, DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit).Buttons.Item(0).Enabled = bolEditMode
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Both lookups list only entries not flagged as disallowed, ordered by LDNR, with the default
    ''' flag read as 0 when it is null.
    ''' </summary>
    Private Sub ValueData()
        LanviVo.C_Comm.uchSQL(uchHeNA, "SELECT T_NA.ID, T_NA.KURZ,T_NA.LANG, ISNULL(T_NA.STANDART,0) _STANDART  " &
                                                           "FROM T_NA " &
                                                           "WHERE ISNULL(T_NA.UNZULASSIG,0)=0 " &
                                                           "ORDER BY T_NA.LDNR")
        LanviVo.C_Comm.uchSQL(uchHERuckeart, "SELECT T_RUECKEART.ID, T_RUECKEART.KURZ,T_RUECKEART.LANG, ISNULL(T_RUECKEART.STANDART,0) _STANDART  " &
                                                 "FROM T_RUECKEART " &
                                                 "WHERE ISNULL(T_RUECKEART.UNZULASSIG,0)=0 " &
                                                 "ORDER BY T_RUECKEART.LDNR")

    End Sub

End Class
