' Prepares an edit page for one RECH_KOPF invoice header. Run stores the header id and mode flags,
' checks the user's ZUABSCHLAGE permission and restores the grid layout saved in CONFIG_HOLZ. It
' then loads the HOLZ units and sets up the buttons. The host reads the resulting state through
' the read-only properties. The wizard constructor sets isWizard, which Run uses to hide the close
' group.
Imports System.Collections
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraBars.Ribbon
Imports DevExpress.XtraGrid.Views.Grid
Imports ObraBex
Imports DevExpress.Utils
Imports DevExpress.Utils.Svg
Imports DorlaVex
Imports DevExpress.XtraEditors
Imports CalbeTra
Imports LanviVo
Imports WfpNGgen

Partial Public Class ucHolz_edit
    Inherits BaseWizzardPage

#Region "Windows Form Designer generated code"

    Private WithEvents badcKopfx As DevExpress.XtraBars.BarAndDockingController
    Private WithEvents pmExport As DevExpress.XtraBars.PopupMenu
    Private WithEvents pmReport As DevExpress.XtraBars.PopupMenu

#End Region

    'Der Nutzer klickt auf den Button zum Weitergehen, schliesst Rechnung aber noch irgendwo ab
    Public ReadOnly Property IsGoNextStepWizard() As Boolean
        Get
            Return bolGoNextStepWizard
        End Get
    End Property

    Private cbMain As New ModuleConfig
    Private alME As New ArrayList

    Public Sub New()
        InitializeComponent()
    End Sub

    Public Sub New(ByVal pIsWizard As Boolean)
        Me.New()
        isWizard = pIsWizard
    End Sub

    Public ReadOnly Property isChanged As Boolean
        Get
            Return bolChange
        End Get
    End Property

    Public ReadOnly Property IsEditing As Boolean
        Get
            ' Editing is inferred from the close button, so this is true whenever bbiClose is
            ' disabled, whatever disabled it.
            Return Not bbiClose.Enabled
        End Get
    End Property

    Public ReadOnly Property IsWeiter As Boolean
        Get
            Return bolWeiter
        End Get
    End Property

    Public Sub Run(pIdRechKopf As Integer, pReadOnly As Boolean, pNew As Boolean)
        IdRechKopf = pIdRechKopf
        bolReadOnly = pReadOnly
        bolNew = pNew
        bolWeiter = False
        ' Uses the deputy's id when one is set (nonzero), otherwise the user's own id. It is
        ' permitted only if exactly one USERS row matches.
        bolZUABSCHLAGE = C_Data.Table("SELECT ID FROM USERS WHERE ZUABSCHLAGE = 1 AND ID = " & IIf(C_SharedData.ID_USER_VERTRETER = 0, C_SharedData.ID_User, C_SharedData.ID_USER_VERTRETER)).Rows.Count = 1
        bolChange = False
        'Gruppierung ermitteln
        Dim lDt As DataTable = C_Data.Table("SELECT CONFIG_HOLZ FROM RECH_KOPF WHERE ID  = " & CStr(IdRechKopf))
        If lDt.Rows.Count = 1 Then

            cbMain = C_Gen.FillModuleColumns("RECH_HDS", "")
            Dim lArray() As String = Split(lDt.Rows(0).Item(0).ToString, "|")
            ' Pads or truncates to three elements, so missing parts become Nothing. "Col" keeps
            ' grouping on with zero groups, and "Col|0|3" turns grouping off with 3 groups.
            ReDim Preserve lArray(2)
            gvMain.Tag = IIf(IsNothing(lArray(0)), "", lArray(0))
            bolGrouping = (IsNothing(lArray(1))) OrElse (lArray(1).ToString = "1")
            ' Prefixing "0" turns an empty third part into "0" and "3" into "03", so CInt always
            ' gets digits.
            NumberOfGroups = CInt(If(IsNothing(lArray(2)), 0, "0" & lArray(2).ToString))
            ' The grid is only refreshed when the header row exists.
            RefreshGrid()
        End If
        lDt = Nothing
        ' TYP names the quantity column each unit fills, with the first set flag winning. FM units
        ' sort first at -10, and units with no listed flag sort by LDNR.
        Dim lSQL As String = "SELECT ID,(CASE WHEN FM = 1 THEN 'KUBATUR' WHEN RM=1 THEN 'MENGE_RM' WHEN ATTO=1 THEN 'MENGE_ATTO' WHEN SRM=1 THEN 'MENGE_SRM' WHEN MWH=1 THEN 'MENGE_MWH' WHEN TRANSP=1 THEN 'MENGE_TRANSP' WHEN LUTRO=1 THEN 'MENGE_LUTRO' ELSE 'MENGE' END) AS TYP,KURZ FROM T_ME WHERE HOLZ = 1 ORDER BY (CASE WHEN FM = 1 THEN -10 WHEN RM=1 THEN -9 WHEN ATTO=1 THEN -8 WHEN SRM=1 THEN -7 WHEN MWH=1 THEN -6 WHEN LUTRO=1 THEN -5 ELSE T_ME.LDNR END)"
        alME = New System.Collections.ArrayList
        Dim lDt2 As DataTable = C_Data.Table(lSQL)
        For lInd As Integer = 0 To lDt2.Rows.Count - 1
            ' Each entry is an object array of ID, TYP and KURZ in that order.
            alME.Add(New Object() {lDt2.Rows(lInd).Item("ID"), lDt2.Rows(lInd).Item("TYP").ToString, lDt2.Rows(lInd).Item("KURZ").ToString})
        Next
        lDt2 = Nothing
        If bolNew Then
            ' A new invoice opens directly in edit mode by simulating the edit click.
            bbiBearbeiten.PerformClick()
        Else
            EnableButtons(True)
        End If

        If isWizard Then
            rpgClose.Visible = False
        Else
            ' Outside the wizard, new invoices show Weiter and existing ones show Close, never
            ' both.
            bbiWeiter.Visibility = IIf(bolNew, BarItemVisibility.Always, BarItemVisibility.Never)
            bbiClose.Visibility = IIf(bolNew = False, BarItemVisibility.Always, BarItemVisibility.Never)
        End If
    End Sub


End Class
