' Opens a modal wage-data dialog for one address record, then returns whether anything changed.
' Run stores the read-only flag and address ID, loads localized strings and the action menu, and
' fills the values and ten grids. It then selects the requested tab, appends the address number
' and short name to the caption, and restores the grid layouts. Finally it calls each grid's
' focused-row handler once before showing the dialog.
Imports DevExpress.XtraEditors
Imports WfpLocCore
Imports DorlaVex
Imports LanviVo

Partial Public Class F_Adr_Arb_Lohn_Daten
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

#Region "Var and Const"
#End Region

#Region "Extern"
    Public Function Run(ByVal pReadOnly As Boolean, ByVal pIdAdr As Integer, ByVal pActiveTab As String) As Boolean
        bolReadOnly = pReadOnly
        ID_ADR = pIdAdr
        C_Loc.LoadFormStrings(Me, True)
        Dim objFA As New C_FormAction(Me)

        objFA.InitCustomActionMenu()

        ValueData()
        RefreshGridFerienguthaben(0)
        RefreshGridUberzeit(0)
        RefreshGridDienstaltersgeschenk(0)
        RefreshGridVonDatumFrei1(0)
        RefreshGridVonDatumFrei2(0)
        RefreshGridSollstundenfaktor(0)
        RefreshGridLohngruppe(0)
        RefreshGridVonBisDatumFrei1(0)
        RefreshGridVonBisDatumFrei2(0)
        RefreshGridVonBisDatumFrei3(0)

        ' If no tab name equals pActiveTab, the current selection stays as it is.
        For i As Integer = 0 To xtcLohnDaten.TabPages.Count - 1
            If xtcLohnDaten.TabPages(i).Name = pActiveTab Then
                xtcLohnDaten.SelectedTabPage = xtcLohnDaten.TabPages(i)
            End If
        Next

        EnableButtons(True)

        ' The leading "0" is concatenated as text, so ID 12 gives "ID = 012", which still compares
        ' numerically as 12. Rows(0) fails if no address row exists.
        Dim dtTmp As DataTable = C_Data.Table("SELECT NUMMER,KURZBEZEICHNUNG FROM ADR WHERE ID = 0" & ID_ADR)
        Me.Text &= " ( " & dtTmp.Rows(0)("NUMMER") & " - " & dtTmp.Rows(0)("KURZBEZEICHNUNG") & ")"
        dtTmp = Nothing

        C_Position.LoadFormDX(Me, {gcFerienguthaben, gcUberzeit, gcDienstaltersgeschenk, gcVonDatumFrei1, gcVonDatumFrei2, gcSollstundenfaktor, gcLohngruppe, gcVonBisDatumFrei1, gcVonBisDatumFrei2, gcVonBisDatumFrei3})
        ' Each handler runs with Nothing arguments so that dependent state matches the rows
        ' focused after the layouts are restored.
        gvFerienguthaben_FocusedRowChanged(Nothing, Nothing)
        gvUberzeit_FocusedRowChanged(Nothing, Nothing)
        gvDienstaltersgeschenk_FocusedRowChanged(Nothing, Nothing)
        gvVonDatumFrei1_FocusedRowChanged(Nothing, Nothing)
        gvVonDatumFrei2_FocusedRowChanged(Nothing, Nothing)
        gvSollstundenfaktor_FocusedRowChanged(Nothing, Nothing)
        gvLohngruppe_FocusedRowChanged(Nothing, Nothing)
        gvVonBisDatumFrei1_FocusedRowChanged(Nothing, Nothing)
        gvVonBisDatumFrei2_FocusedRowChanged(Nothing, Nothing)
        gvVonBisDatumFrei3_FocusedRowChanged(Nothing, Nothing)

        ' ShowDialog blocks until the form closes, so bolChange holds the result of the whole
        ' session.
        Me.ShowDialog()

        Return bolChange
    End Function
#End Region

End Class
