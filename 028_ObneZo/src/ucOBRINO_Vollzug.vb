' Hosts the execution ("VV") view of one header record, chosen by Id_Kopf, in tabs for areas,
' documents and a plan control whose concrete type is picked from the header's measure flags. Run
' must follow setting Id_Kopf: it loads strings, reads the header, builds and starts the plan
' control, starts the area and document controls, and restores grid layouts, which Close saves
' again. SaveData, StartEdit and CancelEdit act only while the plan tab is selected. They reach
' the plan control as the first control on that tab.
Imports DevExpress.XtraGrid.Views.Base
Imports CalneRio
Imports LanviVo
Imports DorlaVex
Imports WfpLocCore

Public Class ucOBRINO_Vollzug

    Public Event OnXtraTabClick()
    Public Event OnXtraTabFlacheClick()

    Private _IdKopf As Integer = 0
    ''' <summary>
    ''' Starts from the shared ACL id and is replaced in Run by the header's value.
    ''' </summary>
    Private _Id_AclOrg As Integer = C_SharedData.ID_ACL
    Private Id_MassnahmeTyp As Integer = 0
    ''' <summary>
    ''' True while EnableButtons(False) is in effect; tab clicks are then ignored.
    ''' </summary>
    Private bolEditMode As Boolean

    ''' <summary>
    ''' Stays Nothing when the header row is missing or no flag is set, which leaves the plan tab
    ''' empty.
    ''' </summary>
    Dim ucPlan As ucOBRINO_PlanBase = Nothing
    Dim ColString As Collection = Nothing

    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>
    Public Property Id_Kopf() As Integer
        Get
            Return _IdKopf
        End Get
        Set(ByVal value As Integer)
            _IdKopf = value
            ' Keeps the plan control's id in step once it exists.
            If ucPlan IsNot Nothing Then ucPlan.Id_Kopf = value
        End Set
    End Property
    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>
    Public Property Id_AclOrg() As Integer
        Get
            Return _Id_AclOrg
        End Get
        Set(ByVal value As Integer)
            _Id_AclOrg = value
            If ucPlan IsNot Nothing Then ucPlan.Id_AclOrg = value
        End Set
    End Property

    Public Sub Run()
        ColString = C_Loc.LoadColString(0, "721", "")
        C_Loc.LoadFormStrings(Me, True)
        Dim fAction = New CalneRio.C_FormAction(Me)
        fAction.InitCustomActionMenu()
        Dim dt As DataTable = C_Data.Table("SELECT OBRINO_KOPF.ID_ACL_ORG,OBRINO_KOPF.ID_T_OBRINO_MASSNAHMEN," &
                                         "T_OBRINO_MASSNAHMEN.IST_HOLZEINSCHLAG , T_OBRINO_MASSNAHMEN.IST_PFLANZUNG , " &
                                         "T_OBRINO_MASSNAHMEN.IST_PFLEGE, T_OBRINO_MASSNAHMEN.IST_KAEFER ,  " &
                                         "T_OBRINO_MASSNAHMEN.IST_SONSTIGES FROM OBRINO_KOPF LEFT JOIN T_OBRINO_MASSNAHMEN " &
                                         "ON T_OBRINO_MASSNAHMEN.ID = OBRINO_KOPF.ID_T_OBRINO_MASSNAHMEN WHERE OBRINO_KOPF.ID = " & _IdKopf)
        If dt.Rows.Count > 0 Then
            ' The "0" prefix turns an empty DBNull string into "0" before implicit conversion,
            ' e.g. "" gives 0 and "17" gives "017", which is 17.
            Id_AclOrg = "0" & dt.Rows(0)("ID_ACL_ORG").ToString
            Id_MassnahmeTyp = "0" & dt.Rows(0)("ID_T_OBRINO_MASSNAHMEN").ToString
            ' Flags are tested in this fixed order and the first set one wins, so a header with
            ' both IST_HOLZEINSCHLAG and IST_PFLEGE gets the HE plan.
            If FlagSet(dt.Rows(0)("IST_HOLZEINSCHLAG")) Then
                ucPlan = New ucOBRINO_PlanHE
            ElseIf FlagSet(dt.Rows(0)("IST_PFLEGE")) Then
                ucPlan = New ucOBRINO_PlanPflege
            ElseIf FlagSet(dt.Rows(0)("IST_PFLANZUNG")) Then
                ucPlan = New ucOBRINO_PlanPfanzung
            ElseIf FlagSet(dt.Rows(0)("IST_KAEFER")) Then
                ucPlan = New ucOBRINO_PlanKafer
            ElseIf FlagSet(dt.Rows(0)("IST_SONSTIGES")) Then
                ucPlan = New ucOBRINO_PlanSonstige
            End If
        End If
        dt = Nothing
        ' /////////////////////////////////////////
        ucFlache.Run(Id_Kopf, Id_MassnahmeTyp, "VV")
        ' SEGMENT_ID >> FlächenUserControl
        AddHandler ucFlache.OnXtraTabClick, Sub() RaiseEvent OnXtraTabFlacheClick()
        ' /////////////////////////////////////////

        ' SEGMENT_ID >> PlanUserControl
        If ucPlan IsNot Nothing Then
            ' Type and ids are assigned before the plan control's Run, which uses them.
            ucPlan.strTyp = "VV"
            ucPlan.Id_Kopf = Id_Kopf
            ucPlan.Id_AclOrg = Id_AclOrg
            xtpPlan.Controls.Add(ucPlan)
            ucPlan.Dock = System.Windows.Forms.DockStyle.Fill
            ucPlan.Run()
        End If
        ' SEGMENT_ID >> PlanUserControlEnd

        ' SEGMENT_ID >> DokumentenUserControl
        ucDokumente.Run(_IdKopf, "VV")
        ' SEGMENT_ID >> DokumentenUserControlEnd
        EnableButtons(True)

        ' A False result means no saved layout was loaded, so columns are best-fitted instead.
        If Not C_Position.LoadUctDX(Me, New DevExpress.XtraGrid.GridControl() {ucFlache.gcQuasator, ucFlache.gcGemarkung, ucFlache.gcFlache, ucDokumente.gcDoc}) Then
            ucFlache.gvFlache.BestFitColumns()
            ucFlache.gvQuasator.BestFitColumns()
            ucFlache.gvGemarkung.BestFitColumns()
            ucDokumente.gvDoc.BestFitColumns()
        End If
    End Sub

    Public Sub Close()
        ' Same grid list as the load in Run, so layouts map back to the same grids.
        C_Position.SaveUctDX(Me, New DevExpress.XtraGrid.GridControl() {ucFlache.gcQuasator, ucFlache.gcGemarkung, ucFlache.gcFlache, ucDokumente.gcDoc})
        If ucPlan IsNot Nothing Then ucPlan.Close()
    End Sub

    Private Function FlagSet(ByVal pValue As Object) As Boolean
        ' AndAlso keeps CBool from ever seeing DBNull, which counts as False.
        Return Not IsDBNull(pValue) AndAlso CBool(pValue)
    End Function

    Public Sub EnableButtons(ByVal pValue As Boolean)
        ' While editing (pValue False) only the selected page stays enabled; with three pages and
        ' index 1 selected, pages 0 and 2 are disabled.
        bolEditMode = Not pValue
        For i As Integer = 0 To xtcVollzug.TabPages.Count - 1
            xtcVollzug.TabPages(i).PageEnabled = pValue OrElse xtcVollzug.SelectedTabPageIndex = i
        Next
    End Sub

    Public Function SaveData() As Integer
        ' Stays 0 when another tab is selected.
        SaveData = 0
        If xtcVollzug.SelectedTabPage.Name = xtpPlan.Name Then
            SaveData = CType(xtpPlan.Controls(0), ucOBRINO_PlanBase).SaveData()
            ' A positive result counts as success, after which the plan leaves edit state and
            ' reloads.
            If SaveData > 0 Then
                CType(xtpPlan.Controls(0), ucOBRINO_PlanBase).EnableButtons(True)
                CType(xtpPlan.Controls(0), ucOBRINO_PlanBase).RefreshData()
            End If
        End If
    End Function

    Public Function StartEdit(ByVal bolIsNew As Boolean) As Boolean
        ' For a new entry on the plan tab, the user confirms, then the stored procedure creates
        ' the record for this header and user, and the plan and areas are reloaded.
        If bolIsNew AndAlso xtcVollzug.SelectedTabPage.Name = xtpPlan.Name Then
            If C_MssgBox.Meldung("SI-MP-01", ucMssgBoxTyp.YesNo, "", "") = MsgBoxResult.Yes Then
                Dim cmd = "cust_wfp_OBRINO_VOLLZUG_INS"
                C_Data.Table(cmd, New Microsoft.Data.SqlClient.SqlParameter() {C_Data.ParBindInt32("pID_OBRINO_KOPF", Id_Kopf),
                    C_Data.ParBindInt32("pID_USER", C_SharedData.ID_User)})
                CType(xtpPlan.Controls(0), ucOBRINO_PlanBase).EnableButtons(True)
                CType(xtpPlan.Controls(0), ucOBRINO_PlanBase).RefreshData()
                ucFlache.RefreshData()
                ucFlache.gvFlache.BestFitColumns()
                ucFlache.gvQuasator.BestFitColumns()
                ucFlache.gvGemarkung.BestFitColumns()
            End If
            ' False in both branches, so the caller does not enter edit mode for a new entry.
            Return False
        ElseIf xtcVollzug.SelectedTabPage.Name = xtpPlan.Name Then
            ' Editing an existing plan puts its buttons into edit state.
            CType(xtpPlan.Controls(0), ucOBRINO_PlanBase).EnableButtons(False)
            Return True
        End If
        Return True
    End Function

    ''' <summary>
    ''' Restores the plan's buttons and reloads it, dropping unsaved input.
    ''' </summary>
    Public Sub CancelEdit()
        If xtcVollzug.SelectedTabPage.Name = xtpPlan.Name Then
            CType(xtpPlan.Controls(0), ucOBRINO_PlanBase).EnableButtons(True)
            CType(xtpPlan.Controls(0), ucOBRINO_PlanBase).RefreshData()
        End If
    End Sub

    Private Sub xtcAuftrag_Click(ByVal sender As Object, ByVal e As EventArgs) Handles xtcVollzug.Click
        If Not bolEditMode Then
            EnableButtons(True)
            RaiseEvent OnXtraTabClick()
        End If
    End Sub

End Class
