' Shows an offer's deductions, its VAT breakdown and its cash-discount terms in one grid, and lets
' the user pick or clear a deduction model. Run stores the offer head ID, loads captions and the
' action menu, then calls RefreshData, which rebuilds the grid table and the model lookup from the
' database. The bolLoad flag is held around that first load so that the lookup value set during
' refresh is not saved back. Picking or clearing a model saves it, recalculates taxes, calls
' RefreshData again and marks the parent F_Angebot form as changed.
Imports DevExpress.XtraGrid.Views.Grid

Public Class ucAngebotAbschlag_info

    ''' <summary>
    ''' True only while Run performs its initial refresh, so EditValueChanged ignores the value
    ''' RefreshData assigns to the lookup.
    ''' </summary>
    Private bolLoad As Boolean
    Private ID_Kopf As Integer
    ''' <summary>
    ''' Relation key of the form "ABSCHLAG_" plus the address type, used both to list models and to
    ''' read the current model.
    ''' </summary>
    Private strRelation As String

    ''' <summary>
    ''' Must run before any user interaction, because the event handlers rely on ID_Kopf set here.
    ''' </summary>
    Sub Run(ByVal _ID_Kopf As Integer, ByVal _bolReadOnly As Boolean)
        ID_Kopf = _ID_Kopf
        'LoadStrings
        MidetorLocCore.C_Loc.LoadFormStrings(Me, True)
        'Menu
        Dim oFormAction As New CalneRio.C_FormAction(Me)
        oFormAction.InitCustomActionMenu()
        bolLoad = True
        RefreshData(ID_Kopf)
        ' ReadOnly only blocks picking or clearing a model. The grid is already non-editable from the
        ' designer.
        lueModeleAbschlag.Properties.ReadOnly = _bolReadOnly
        bolLoad = False
    End Sub

    ''' <summary>
    ''' Builds one four-column table with rows in a fixed order: deduction lines, VAT lines, then
    ''' the gross total and any cash-discount block. It then binds the model lookup and sets grid
    ''' captions.
    ''' </summary>
    Private Sub RefreshData(ByVal ID_KOPF As Integer)

        Const lngProgramKey As Integer = 0
        ' Caption keys for the BEZEICHNUNG, MWST, PREIS and AUS columns, looked up by the same
        ' strings further down.
        Const strFilter_LocString As String = "1265,1270,1272,1273"
        Dim LocStringColl As Collection = MidetorLocCore.C_Loc.LoadColString(lngProgramKey, strFilter_LocString, "")
        Dim dr As DataRow
        Dim table As New DataTable
        table.Columns.Add("BEZEICHNUNG", GetType(String))
        table.Columns.Add("AUS", GetType(Double))
        table.Columns.Add("MWST", GetType(String))
        table.Columns.Add("PREIS", GetType(Double))

        ' The head is the left side of the LEFT JOINs, so an offer without deductions still
        ' returns one row, with null deduction fields and the address type set.
        Dim tbl As DataTable = DorlaVex.C_Data.Table("SELECT ANGEBOT_ABSCHLAG.BEZEICHNUNG,ANGEBOT_ABSCHLAG.PREIS,T_MWST.KURZ AS MWST,ANGEBOT_KOPF.ID_T_KAT_ADRESS, T_KAT_ADRESS.TYP FROM ANGEBOT_KOPF LEFT JOIN T_KAT_ADRESS ON T_KAT_ADRESS.ID = ANGEBOT_KOPF.ID_T_KAT_ADRESS LEFT JOIN ANGEBOT_ABSCHLAG ON ANGEBOT_ABSCHLAG.ID_ANGEBOT_KOPF = ANGEBOT_KOPF.ID LEFT JOIN T_MWST ON T_MWST.ID = ANGEBOT_ABSCHLAG.ID_T_MWST WHERE ANGEBOT_KOPF.ID = " & ID_KOPF & " ORDER BY ANGEBOT_ABSCHLAG.LINE")

        For li = 0 To tbl.Rows.Count - 1
            dr = table.NewRow
            dr("BEZEICHNUNG") = tbl.Rows(li)("BEZEICHNUNG").ToString
            dr("MWST") = tbl.Rows(li)("MWST").ToString
            If Not IsDBNull(tbl.Rows(li)("PREIS")) Then
                dr("PREIS") = CalbeTra.c_format.to_string(tbl.Rows(li)("PREIS"), "0.00")
            End If
            table.Rows.Add(dr)
            Dim ID_T_KAT_ADRESS As Integer = tbl.Rows(li)("ID_T_KAT_ADRESS")
            ' Every row carries the same head data, so the value left after the loop is the last
            ' row's address type.
            strRelation = "ABSCHLAG_" & tbl.Rows(li)("TYP").ToString
        Next
        tbl = Nothing

        Dim TableName As String = "midetor_MODELS_REL_SEL"
        Dim Params() As Microsoft.Data.SqlClient.SqlParameter = {
                                                    DorlaVex.C_Data.ParBindInt32("ID_USER", LanviVo.C_SharedData.ID_User),
                                                    DorlaVex.C_Data.ParBindInt32("ID_ACL", LanviVo.C_SharedData.ID_ACL),
                                                    DorlaVex.C_Data.ParBindNVarCh("RELATION", 70, strRelation)
                                                    }
        Dim TblModels As DataTable = DorlaVex.C_Data.Table(TableName, Params)
        ' Walks backwards so the removal does not shift the indices still to be visited; only the
        ' first two columns remain, and the change handler reads an ID column from them.
        For li = TblModels.Columns.Count - 1 To 2 Step -1
            TblModels.Columns.Remove(TblModels.Columns(li))
        Next
        JalviVia.C_Fill.LookUpEdit(lueModeleAbschlag, TblModels)
        ' Selects the model currently stored for this offer; during Run, bolLoad keeps this
        ' assignment from being saved.
        lueModeleAbschlag.EditValue = C_Abschlag.ActualAngebotAbschlag(ID_KOPF, strRelation)


        ' VAT lines fill AUS with the net base and PREIS with the tax amount, while BEZEICHNUNG
        ' stays empty.
        Dim table_mwst As DataTable = DorlaVex.C_Data.Table("SELECT ANGEBOT_MWST.PREIS_GRUND,T_MWST.KURZ,ANGEBOT_MWST.PREIS FROM ANGEBOT_MWST LEFT JOIN T_MWST ON T_MWST.ID = ANGEBOT_MWST.ID_T_MWST WHERE ANGEBOT_MWST.ID_ANGEBOT_KOPF = " & ID_KOPF & " ORDER BY ANGEBOT_MWST.ID")
        For i = 0 To table_mwst.Rows.Count - 1
            dr = table.NewRow
            If Not IsDBNull(table_mwst.Rows(i)("PREIS_GRUND")) Then
                dr("AUS") = CalbeTra.c_format.to_string(table_mwst.Rows(i)("PREIS_GRUND"), "0.00")
            End If

            dr("MWST") = table_mwst.Rows(i)("KURZ").ToString
            If Not IsDBNull(table_mwst.Rows(i)("PREIS")) Then
                dr("PREIS") = CalbeTra.c_format.to_string(table_mwst.Rows(i)("PREIS"), "0.00")
            End If
            table.Rows.Add(dr)
        Next
        table_mwst = Nothing

        Dim tbl_kopf As DataTable
        tbl_kopf = DorlaVex.C_Data.Table("SELECT ANGEBOT_KOPF.BRUTTOPREIS,ANGEBOT_KOPF.SKONTO1,ANGEBOT_KOPF.DATUM_SKONTO1,DATEDIFF(day,ANGEBOT_KOPF.DATUM_RECH,ANGEBOT_KOPF.DATUM_SKONTO1) AS SKONTOTAGE1,ANGEBOT_KOPF.SKONTO1_PREIS,ANGEBOT_KOPF.BRUTTOPREIS_SKONTO1,ANGEBOT_KOPF.SKONTO2,ANGEBOT_KOPF.DATUM_SKONTO2,DATEDIFF(day,ANGEBOT_KOPF.DATUM_RECH,ANGEBOT_KOPF.DATUM_SKONTO2) AS SKONTOTAGE2,ANGEBOT_KOPF.SKONTO2_PREIS,ANGEBOT_KOPF.BRUTTOPREIS_SKONTO2,ANGEBOT_KOPF.SKONTO_GRUND FROM ANGEBOT_KOPF WHERE ANGEBOT_KOPF.ID = " & ID_KOPF)
        ' The whole summary block, including the discount lines, appears only when a gross price
        ' is stored.
        If Not IsDBNull(tbl_kopf.Rows(0)("BRUTTOPREIS")) Then
            dr = table.NewRow
            dr("BEZEICHNUNG") = "Gesamt Brutto Rechnungsbetrag"
            dr("PREIS") = CalbeTra.c_format.to_string(tbl_kopf.Rows(0)("BRUTTOPREIS"), "0.00")
            table.Rows.Add(dr)
            If Not IsDBNull(tbl_kopf.Rows(0)("SKONTO1")) Or Not IsDBNull(tbl_kopf.Rows(0)("SKONTO2")) Then
                dr = table.NewRow
                ' Adds an empty row as a visual gap before the discount lines.
                table.Rows.Add(dr)
                If Not IsDBNull(tbl_kopf.Rows(0)("SKONTO1")) Then
                    dr = table.NewRow
                    ' A discount of 2 over 10 days gives "2.0% Skonto bei Zahlung innerhalb 10
                    ' Tagen bis zum" followed by the date as dd.MM.yyyy.
                    dr("BEZEICHNUNG") = CalbeTra.c_format.to_string(tbl_kopf.Rows(0)("SKONTO1"), "0.0") & "% Skonto bei Zahlung innerhalb " & tbl_kopf.Rows(0)("SKONTOTAGE1").ToString & " Tagen bis zum " & CalbeTra.c_format.to_string(tbl_kopf.Rows(0)("DATUM_SKONTO1"), "dd.MM.yyyy")
                    If Not IsDBNull(tbl_kopf.Rows(0)("SKONTO_GRUND")) Then
                        dr("AUS") = CalbeTra.c_format.to_string(tbl_kopf.Rows(0)("SKONTO_GRUND"), "0.00")
                    End If
                    If Not IsDBNull(tbl_kopf.Rows(0)("SKONTO1_PREIS")) Then
                        ' In discount rows the MWST column holds the discount amount, not a tax
                        ' code.
                        dr("MWST") = CalbeTra.c_format.to_string(tbl_kopf.Rows(0)("SKONTO1_PREIS"), "0.00")
                    End If
                    If Not IsDBNull(tbl_kopf.Rows(0)("BRUTTOPREIS_SKONTO1")) Then
                        dr("PREIS") = CalbeTra.c_format.to_string(tbl_kopf.Rows(0)("BRUTTOPREIS_SKONTO1"), "0.00")
                    End If
                    table.Rows.Add(dr)
                End If
                If Not IsDBNull(tbl_kopf.Rows(0)("SKONTO2")) Then
                    dr = table.NewRow
                    dr("BEZEICHNUNG") = CalbeTra.c_format.to_string(tbl_kopf.Rows(0)("SKONTO2"), "0.0") & "% Skonto bei Zahlung innerhalb " & tbl_kopf.Rows(0)("SKONTOTAGE2").ToString & " Tagen bis zum " & CalbeTra.c_format.to_string(tbl_kopf.Rows(0)("DATUM_SKONTO2"), "dd.MM.yyyy")
                    If Not IsDBNull(tbl_kopf.Rows(0)("SKONTO_GRUND")) Then
                        dr("AUS") = CalbeTra.c_format.to_string(tbl_kopf.Rows(0)("SKONTO_GRUND"), "0.00")
                    End If
                    If Not IsDBNull(tbl_kopf.Rows(0)("SKONTO2_PREIS")) Then
                        dr("MWST") = CalbeTra.c_format.to_string(tbl_kopf.Rows(0)("SKONTO2_PREIS"), "0.00")
                    End If
                    If Not IsDBNull(tbl_kopf.Rows(0)("BRUTTOPREIS_SKONTO2")) Then
                        dr("PREIS") = CalbeTra.c_format.to_string(tbl_kopf.Rows(0)("BRUTTOPREIS_SKONTO2"), "0.00")
                    End If
                    table.Rows.Add(dr)
                End If
                dr = table.NewRow
                ' Closes the block with the undiscounted gross amount as the net-terms price.
                dr("BEZEICHNUNG") = "Nettobetrag Zahlbar innerhalb 30 Tagen"
                If Not IsDBNull(tbl_kopf.Rows(0)("BRUTTOPREIS")) Then
                    dr("PREIS") = CalbeTra.c_format.to_string(tbl_kopf.Rows(0)("BRUTTOPREIS"), "0.00")
                End If
                table.Rows.Add(dr)
            End If
        End If
        tbl_kopf = Nothing

        gcAbschlag.DataSource = table
        With gvAbschlag
            For li = 0 To .Columns.Count - 1
                Select Case .Columns(li).FieldName
                    Case "BEZEICHNUNG" : .Columns(li).Caption = LocStringColl.Item("1265")
                    Case "AUS"
                        ' Displays amounts with thousands grouping and two decimals.
                        .Columns(li).Caption = LocStringColl.Item("1273") : .Columns(li).ColumnEdit = JalviVia.C_GridDX.FormatColNum("###,###,###,##0.00")
                    Case "MWST" : .Columns(li).Caption = LocStringColl.Item("1270")
                    Case "PREIS"
                        .Columns(li).Caption = LocStringColl.Item("1272") : .Columns(li).ColumnEdit = JalviVia.C_GridDX.FormatColNum("###,###,###,##0.00")
                End Select
            Next
        End With

    End Sub


    ''' <summary>
    ''' Hides every entry of the grid's built-in context menu.
    ''' </summary>
    Private Sub gvMain_PopupMenuShowing(sender As Object, e As DevExpress.XtraGrid.Views.Grid.PopupMenuShowingEventArgs) Handles gvAbschlag.PopupMenuShowing
        JalviVia.C_GridDX.AllMenuInVisible(e)
    End Sub

    ''' <summary>
    ''' bolLoad is false outside Run, so any user change goes through save, tax recalculation and
    ''' reload. The parent form must be an F_Angebot, or the cast fails.
    ''' </summary>
    Private Sub lueModeleAbschlag_EditValueChanged(sender As Object, e As EventArgs) Handles lueModeleAbschlag.EditValueChanged
        If Not bolLoad Then
            ' Stores the ID of the chosen lookup row as the offer's deduction model.
            C_Abschlag.SaveAngebotAbschlag(ID_Kopf, CInt(lueModeleAbschlag.GetColumnValue("ID")))
            C_Angebot.MakeTaxes(ID_Kopf)
            RefreshData(ID_Kopf)
            CType(Me.ParentForm, F_Angebot).bolChange = True
        End If
    End Sub

    Private Sub lueModeleAbschlag_KeyDown(sender As Object, e As KeyEventArgs) Handles lueModeleAbschlag.KeyDown
        ' Delete or Backspace clears the model unless the control is read-only; saving 0 records
        ' that the offer has no model.
        If (e.KeyCode = Keys.Delete Or e.KeyCode = Keys.Back) And Not lueModeleAbschlag.Properties.ReadOnly Then
            sender.EditValue = Nothing
            C_Abschlag.SaveAngebotAbschlag(ID_Kopf, 0)
            C_Angebot.MakeTaxes(ID_Kopf)
            RefreshData(ID_Kopf)
            CType(Me.ParentForm, F_Angebot).bolChange = True
        End If
    End Sub
End Class
