' Loads the CIM heads eligible for matching into the grid. RefreshData builds an ID filter, reads
' the head rows and passes their IDs with the help-source IDs to a custom stored procedure, whose
' result is kept in _dataSourceZuorden. It then joins the heads to a detail table in a new DataSet
' and binds the heads to gcCIM. Finally it makes only the ID column editable and sets the column
' captions. A wait dialog stays open for the whole run and is closed in Finally.
Imports DevExpress.XtraBars
Imports DevExpress.XtraBars.Ribbon
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports Microsoft.Data.SqlClient
Imports MidetorAI
Imports LanviVo
Imports CalbeTra
Imports JalviVia
Imports ValvaLia
Imports DorlaVex
Imports MidetorNGgen
Imports MidetorNGrep
Imports WfpNGgen


Partial Public Class F_CIM_Abgleich
    Inherits RibbonForm

#Region "Properties"

#End Region

#Region "Methode"

    Private Sub RefreshData()

        ' The wait form opens before the Try so that the Finally block can always close it; the
        ' outer Try has no Catch, so an exception still propagates to the caller after the dialog
        ' is closed.
        ValvaLia.WaitFormDialog.ShowForm(Me, ColString("311"), ColString("205"))
        Try

        ' The help source must be filled first, because its IDs are collected into HelpField
        ' further down.
        Fill_HelpDatasource()
        ' Returns the IDs of heads that are not cancelled, are released, and have no HAB row
        ' referencing them (the LEFT JOIN plus IS NULL test). The text is used as a subquery in
        ' the main SELECT rather than run on its own. 0 is written directly in front of IDsCIM, so
        ' a value such as ",12,15" gives IN (0,12,15). When the CIM_FREIGABE_ABGLEICH option is
        ' nonzero, a head also needs a matching release date.
        Dim IDs As String = " SELECT CIM_KOPF.ID  " &
            " FROM CIM_KOPF  " &
            " LEFT JOIN  HAB ON HAB.ID_CIM_KOPF = CIM_KOPF.ID " &
            " WHERE CIM_KOPF.DATUM_STORNO IS NULL AND CIM_KOPF.DATUM_FREIGABE IS NOT NULL AND HAB.ID_CIM_KOPF Is NULL " &
            If(IDsCIM = "", "", $" AND  CIM_KOPF.ID IN (0{IDsCIM}) ") &
            C_Selection.ACL_ORG("CIM_KOPF", C_SharedData.ID_ACL) &
            If(C_Optionen.GetNumber("CIM_FREIGABE_ABGLEICH") <> 0, "AND CIM_KOPF.DATUM_FREIGABE_ABGLEICH IS NOT NULL ", " ")

        ' The CIM_STATUS join is limited to the row with the highest ID for each head, so each
        ' head gets at most one status (the latest by ID) and is not repeated. DATA_CNT is a
        ' constant integer 0 column, which is later hidden in the grid.
        Dim CIMTable As DataTable = C_Data.Table(
            "SELECT CIM_KOPF.ID  ,CIM_KOPF.NUMMER  ,CIM_KOPF.DATUM_AUSSTELLUNG  ,T_TRANSPORTMITTEL.KURZ T_TRANSPORTMITTEL_KURZ   ,CIM_KOPF.TRANSPORTMITTEL_NR  ,VERTRAG_KOPF.NUMMER VERTRAG_KOPF_NUMMER " &
            ",CIM_KOPF.GV_ID  ,CIM_KOPF.NHM_NR   ,CIM_KOPF.VERSAND_NR  ,T_CIM_STATUS.KURZ T_CIM_STATUS_KURZ , T_CIM_STATUS.LANG T_CIM_STATUS_LANG  ,CONVERT( INTEGER ,0) AS DATA_CNT  " &
            ",CIM_KOPF_FREE.FREITEXT1,CIM_KOPF_FREE.FREITEXT2,CIM_KOPF_FREE.FREITEXT3,CIM_KOPF_FREE.FREITEXT4,CIM_KOPF_FREE.FREITEXT5  " &
            ",CIM_KOPF_FREE.FREINUM1,CIM_KOPF_FREE.FREINUM2,CIM_KOPF_FREE.FREINUM3,CIM_KOPF_FREE.FREINUM4,CIM_KOPF_FREE.FREINUM5 " &
            ",CIM_KOPF_FREE.FREIDATUM1,CIM_KOPF_FREE.FREIDATUM2,CIM_KOPF_FREE.FREIDATUM3,CIM_KOPF_FREE.FREIDATUM4,CIM_KOPF_FREE.FREIDATUM5 " &
            ",T_RELTABLE1.KURZ AS T_RELTABLE1_KURZ " &
            ",T_RELTABLE2.KURZ AS T_RELTABLE2_KURZ " &
            ",T_RELTABLE3.KURZ AS T_RELTABLE3_KURZ " &
            ",T_RELTABLE4.KURZ AS T_RELTABLE4_KURZ " &
            ",T_RELTABLE5.KURZ AS T_RELTABLE5_KURZ " &
            ",USERS.KURZ AS BENUTZER, CIM_KOPF.DATUM, USERS_AND.KURZ AS BENUTZER_AND, CIM_KOPF.DATUM_ANDERUNG  " &
            "FROM CIM_KOPF  " &
            "LEFT JOIN CIM_KOPF_FREE ON CIM_KOPF_FREE.ID_CIM_KOPF = CIM_KOPF.ID  " &
            "LEFT JOIN CIM_STATUS on CIM_STATUS.ID_CIM_KOPF =CIM_KOPF.ID and  CIM_STATUS.ID = (select MAX(ID) from CIM_STATUS where ID_CIM_KOPF = CIM_KOPF.ID)  " &
            "LEFT join T_CIM_STATUS on T_CIM_STATUS.ID = CIM_STATUS.ID_T_CIM_STATUS  " &
            "LEFT JOIN BEREITSMELDUNG ON BEREITSMELDUNG.ID = CIM_KOPF.ID_BEREITSMELDUNG  " &
            "LEFT JOIN ANNAHMESCHEIN ON ANNAHMESCHEIN.ID = CIM_KOPF.ID_ANNAHMESCHEIN  " &
            "LEFT JOIN T_TRANSPORTMITTEL ON T_TRANSPORTMITTEL.ID = CIM_KOPF.ID_T_TRANSPORTMITTEL  " &
            "LEFT JOIN VERTRAG_KOPF ON VERTRAG_KOPF.ID =CIM_KOPF.ID_VERTRAG_KOPF  " &
            "LEFT JOIN T_RELTABLE T_RELTABLE1 ON T_RELTABLE1.ID = CIM_KOPF_FREE.ID_T_RELTABLE1  " &
            "LEFT JOIN T_RELTABLE T_RELTABLE2 ON T_RELTABLE2.ID = CIM_KOPF_FREE.ID_T_RELTABLE2  " &
            "LEFT JOIN T_RELTABLE T_RELTABLE3 ON T_RELTABLE3.ID = CIM_KOPF_FREE.ID_T_RELTABLE3  " &
            "LEFT JOIN T_RELTABLE T_RELTABLE4 ON T_RELTABLE4.ID = CIM_KOPF_FREE.ID_T_RELTABLE4  " &
            "LEFT JOIN T_RELTABLE T_RELTABLE5 ON T_RELTABLE5.ID = CIM_KOPF_FREE.ID_T_RELTABLE5  " &
            "LEFT JOIN USERS ON USERS.ID = CIM_KOPF.ID_USERS  " &
            "LEFT JOIN USERS USERS_AND ON USERS_AND.ID = CIM_KOPF.ID_USERS_ANDERUNG  " &
            $"WHERE CIM_KOPF.ID IN ( {IDs})  ORDER BY CIM_KOPF.NUMMER, CIM_KOPF.TRANSPORTMITTEL_NR ")

        ' Runs on the head table before its IDs are read and before it is added to the DataSet.
        RefreshDataDetailCustomFields(CIMTable)
        Dim CIMField As String = ""
        Dim HelpField As String = ""
        Dim TypDaten As String
        ' Builds a comma-separated ID list without a leading comma, for example rows with IDs 3
        ' and 8 give "3,8". An empty table leaves the list as "".
        For r As Integer = 0 To CIMTable.Rows.Count - 1
            CIMField = CIMField & (If(CIMField = "", "", ",")) & CIMTable.Rows(r)("ID")
        Next

        ' Builds the same kind of list from the help source rows.
        For t As Integer = 0 To _dataSourceHelp.Rows.Count - 1
            HelpField = HelpField & (If(HelpField = "", "", ",")) & _dataSourceHelp.Rows(t)("ID")
        Next


        TypDaten = GetAbgleichGroupLevel()

        ' The stored procedure runs inside an explicit transaction. It is committed only when the
        ' call returns, and rolled back on any exception.
        C_Data.BeginTransaction()
        Try
            ' The size of each list parameter is the length of its string, so lists of any length
            ' are passed whole.
            _dataSourceZuorden = C_Data.Table("cust_midetor_CIM_KOPF_ABGLEICH_DATA_ZUORDNEN",
                                     New SqlParameter() {
                                     C_Data.ParBindNVarCh("pIDs_CIM", CIMField.Length, CIMField),
                                     C_Data.ParBindNVarCh("pIDs_DATA", HelpField.Length, HelpField),
                                     C_Data.ParBindNVarCh("pTYP", 20, TypDaten),
                                     C_Data.ParBindInt32("pID_USERS", C_SharedData.ID_User),
                                     C_Data.ParBindInt32("pID_ACL", C_SharedData.ID_ACL)})
            C_Data.Commit()
        Catch ex As Exception
            C_Data.Rollback()
            C_MssgBox.Meldung("FE-G1-14{" & vbCrLf &
                      "SQL Cust Stored procedure [cust_midetor_CIM_KOPF_ABGLEICH_DATA_ZUORDNEN]" & vbCrLf &
                      ex.Message & "}", ucMssgBoxTyp.Critical, "", "")
            ' After a failure an empty table takes the place of the result, so the code below
            ' still has a non-null table.
            _dataSourceZuorden = New DataTable
        End Try

        ' The result must contain ID_CIM_KOPF and ID_DATA. If the call has already failed, the
        ' empty replacement table also fails this check, so the user sees a second message.
        If Not (_dataSourceZuorden.Columns.Contains("ID_CIM_KOPF") And _dataSourceZuorden.Columns.Contains("ID_DATA")) Then
            C_MssgBox.Meldung("FE-G1-14{" & vbCrLf &
                                "SQL Cust Stored procedure [cust_midetor_CIM_KOPF_ABGLEICH_DATA_ZUORDNEN]" & vbCrLf &
                                "Ungültige Spalten}", ucMssgBoxTyp.Critical, "", "")
            _dataSourceZuorden = New DataTable
        End If

        ' A new DataSet is created on each refresh, so no tables or relations from an earlier run
        ' carry over.
        dsSource = New DataSet
        ' The head table is named KOPF inside the DataSet.
        CIMTable.TableName = "KOPF"
        Dim detailTable As DataTable = CreateDetailDatasource()

        dsSource.Tables.Add(CIMTable)
        dsSource.Tables.Add(detailTable)

        ' Links each head's ID to the detail rows' ID_CIM_KOPF. Passing False creates no
        ' constraints, so detail rows are not forced to match an existing head, and head IDs do
        ' not get a unique constraint.
        dsSource.Relations.Add("Detail", CIMTable.Columns("ID"), detailTable.Columns("ID_CIM_KOPF"), False)

        ' Runs once the relation exists and before the grid is bound.
        PrefillData(0)

        ' ForceInitialize makes the grid create its columns now, so that the loop below can set
        ' them up right away.
        gcCIM.DataSource = CIMTable
        gcCIM.ForceInitialize()

        ' Pro Spalte festlegen ob sie bearbeitet werden kann oder nicht kann
        With gvCIM
            ' Every column except ID is locked: it cannot be edited, focused or reached with Tab.
            For x As Integer = 0 To .Columns.Count - 1
                If .Columns(x).FieldName <> "ID" Then
                    .Columns(x).OptionsColumn.AllowEdit = False
                    .Columns(x).OptionsColumn.AllowFocus = False
                    .Columns(x).OptionsColumn.ReadOnly = True
                    .Columns(x).OptionsColumn.TabStop = False
                End If
                Select Case .Columns(x).FieldName
                    ' The ID column is the only interactive one. Its caption comes from the ribbon
                    ' button, it cannot be hidden, and its button editor calls ShowGridHelp.
                    Case "ID"
                        .Columns(x).Caption = bbiAswahlData.Caption
                        .Columns(x).OptionsColumn.AllowEdit = True
                        .Columns(x).OptionsColumn.AllowFocus = True
                        .Columns(x).OptionsColumn.ReadOnly = False
                        .Columns(x).OptionsColumn.TabStop = True
                        .Columns(x).OptionsColumn.AllowShowHide = False

                        .Columns(x).ColumnEdit = C_GridDX.FormatButtonEdit("ADD", AddressOf ShowGridHelp)
                    Case "NUMMER"
                        .Columns(x).Caption = ColString("3605")
                    Case "DATUM_AUSSTELLUNG"
                        .Columns(x).Caption = ColString("3608")
                        ' The date format is applied through the shared grid helper, not set
                        ' directly on the column.
                        C_GridDX.gvColumnFormat(.Columns(x), "dd.MM.YYYY")
                    Case "T_TRANSPORTMITTEL_KURZ"
                        .Columns(x).Caption = ColString("2209")
                    Case "TRANSPORTMITTEL_NR"
                        .Columns(x).Caption = ColString("3606")
                    Case "VERTRAG_KOPF_NUMMER"
                        .Columns(x).Caption = ColString("2194")
                    Case "GV_ID"
                        .Columns(x).Caption = ColString("3646")
                    Case "NHM_NR"
                        .Columns(x).Caption = ColString("3648")
                    Case "VERSAND_NR"
                        .Columns(x).Caption = ColString("3647")
                    Case "T_CIM_STATUS_KURZ"
                        .Columns(x).Caption = ColString("5124")
                    Case "T_CIM_STATUS_LANG"
                        .Columns(x).Caption = ColString("5123")
                    Case "FREITEXT1"
                        .Columns(x).Caption = ColString("3612")
                    Case "FREITEXT2"
                        .Columns(x).Caption = ColString("3613")
                    Case "FREITEXT3"
                        .Columns(x).Caption = ColString("3614")
                    Case "FREITEXT4"
                        .Columns(x).Caption = ColString("3615")
                    Case "FREITEXT5"
                        .Columns(x).Caption = ColString("3616")
                    Case "FREIDATUM1"
                        .Columns(x).Caption = ColString("3622")
                    Case "FREIDATUM2"
                        .Columns(x).Caption = ColString("3623")
                    Case "FREIDATUM3"
                        .Columns(x).Caption = ColString("3624")
                    Case "FREIDATUM4"
                        .Columns(x).Caption = ColString("3625")
                    Case "FREIDATUM5"
                        .Columns(x).Caption = ColString("3626")
                    Case "FREINUM1"
                        .Columns(x).Caption = ColString("3617")
                    Case "FREINUM2"
                        .Columns(x).Caption = ColString("3618")
                    Case "FREINUM3"
                        .Columns(x).Caption = ColString("3619")
                    Case "FREINUM4"
                        .Columns(x).Caption = ColString("3620")
                    Case "FREINUM5"
                        .Columns(x).Caption = ColString("3621")
                    Case "T_RELTABLE1_KURZ"
                        .Columns(x).Caption = ColString("3627")
                    Case "T_RELTABLE2_KURZ"
                        .Columns(x).Caption = ColString("3628")
                    Case "T_RELTABLE3_KURZ"
                        .Columns(x).Caption = ColString("3629")
                    Case "T_RELTABLE4_KURZ"
                        .Columns(x).Caption = ColString("3630")
                    Case "T_RELTABLE5_KURZ"
                        .Columns(x).Caption = ColString("3631")
                    Case "BENUTZER"
                        .Columns(x).Caption = ColString("60")
                    Case "BENUTZER_AND"
                        .Columns(x).Caption = ColString("61")
                    Case "DATUM"
                        .Columns(x).Caption = ColString("62")
                    Case "DATUM_ANDERUNG"
                        .Columns(x).Caption = ColString("63")
                    ' DATA_CNT is hidden and kept out of the customization form, so users cannot
                    ' show it.
                    Case "DATA_CNT"
                        .Columns(x).OptionsColumn.ShowInCustomizationForm = False
                        .Columns(x).Visible = False
                    Case Else
                        ' Any other column whose name starts with ID is kept out of the
                        ' customization form but stays visible. The ID column itself is handled by
                        ' the earlier case.
                        If .Columns(x).FieldName.StartsWith("ID") Then
                            .Columns(x).OptionsColumn.ShowInCustomizationForm = False
                        End If
                End Select
            Next x
        End With

        ' Loading Formular ausblenden 

        Finally
        ' Runs on both success and failure, so the wait dialog never stays open.
        WaitFormDialog.CloseForm()
        End Try

    End Sub

#End Region

#Region "Templates"


#End Region

End Class
