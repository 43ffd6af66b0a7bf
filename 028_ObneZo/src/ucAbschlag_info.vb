' Builds a read-only summary grid for one invoice head: its positions, tax lines, gross total and
' a discount breakdown, with a lookup for choosing a model. Run must be called first. It stores
' the head ID and fills the lookup only when IST_ABSCHLAGSZAHLUNG is not set, then builds the grid
' through RefreshData. Choosing or clearing a model follows the same path each time: it saves the
' choice, recomputes taxes with C_Rech.MakeTaxes, rebuilds the grid and flags the parent F_Rech as
' changed. The shared bolLoad flag keeps the initial assignment in Run from being saved.
Imports WfpLocCore.C_Loc
Imports JalviVia.C_Fill
Imports JalviVia.C_GridDX
Imports DorlaVex.C_Data
Imports LanviVo.C_SharedData
Imports CalbeTra.c_format
Imports CalneRio

Public Class ucAbschlag_info
    ''' <summary>
    ''' True only while Run fills the controls, so EditValueChanged ignores values that Run sets
    ''' itself.
    ''' </summary>
    Private bolLoad As Boolean
    ''' <summary>
    ''' Set by Run and read by both lookup handlers, so those handlers depend on Run having run
    ''' first.
    ''' </summary>
    Private ID_RechKopf As Integer

    Public Sub Run(_ID_Kopf As Integer, _bolReadOnly As Boolean)
        Dim bolAbschlag As Boolean
        Dim strSource As String
        Dim tblRow As DataTable
        Dim tblAbschlag As DataTable

        ID_RechKopf = _ID_Kopf
        LoadFormStrings(Me, True)
        Call New C_FormAction(Me).InitCustomActionMenu()

        bolLoad = True

        'Modelle und Auffuellung zuweisen
        tblRow = Table("SELECT RECH_KOPF.IST_ABSCHLAGSZAHLUNG,T_KAT_ADRESS.TYP" _
            & " FROM RECH_KOPF LEFT JOIN T_KAT_ADRESS ON T_KAT_ADRESS.ID = RECH_KOPF.ID_T_KAT_ADRESS" _
            & " WHERE RECH_KOPF.ID = " & ID_RechKopf)
        ' The relation name depends on the address type: TYP "K" gives "ABSCHLAG_K", and a head
        ' with no matching address gives "ABSCHLAG_". Rows(0) requires the head row to exist.
        strSource = "ABSCHLAG_" & tblRow.Rows(0)("TYP").ToString()
        ' An empty or DBNull flag counts as False, and AndAlso makes the Boolean conversion run
        ' only on a non-empty value.
        bolAbschlag = tblRow.Rows(0)("IST_ABSCHLAGSZAHLUNG").ToString <> "" AndAlso tblRow.Rows(0)("IST_ABSCHLAGSZAHLUNG")
        tblRow = Nothing
        If bolAbschlag = False Then
            tblAbschlag = Table("midetor_MODELS_REL_SEL",
                                {ParBindInt32("ID_USER", ID_User),
                                 ParBindInt32("ID_ACL", ID_ACL),
                                 ParBindNVarCh("RELATION", 70, strSource)})
            ' Keeps only columns 0 and 1 of the result. The loop runs backwards so that each
            ' removal leaves lower indices unchanged: with five columns it removes 4, 3, then 2.
            For i As Integer = tblAbschlag.Columns.Count - 1 To 2 Step -1
                tblAbschlag.Columns.Remove(tblAbschlag.Columns(i))
            Next
            LookUpEdit(lueModeleAbschlag, tblAbschlag)
            ' This runs while bolLoad is still True, so the preselected model is not saved again.
            lueModeleAbschlag.EditValue = C_Abschlag.ActualRechAbschlag(ID_RechKopf, strSource)
        End If

        RefreshData(ID_RechKopf)

        ' When the invoice is flagged, the lookup stays hidden because it was never filled.
        lueModeleAbschlag.Visible = Not bolAbschlag

        lueModeleAbschlag.Properties.ReadOnly = _bolReadOnly

        bolLoad = False
    End Sub

    Private Sub RefreshData(ID_RECH_KOPF As Integer)
        Dim locString As Collection
        Dim dataRow As DataRow
        Dim tblData As DataTable
        Dim tblRow As DataTable

        ' Strings fetched under these keys become the four grid captions.
        locString = LoadColString(0, "1265,1270,1272,1273", "")

        ' One flat table holds several sections, and the columns change meaning by section. In
        ' discount rows, AUS holds the discount base and MWST holds the discount amount instead of
        ' a tax code.
        tblData = New DataTable
        tblData.Columns.Add("BEZEICHNUNG", GetType(String))
        tblData.Columns.Add("AUS", GetType(Double))
        tblData.Columns.Add("MWST", GetType(String))
        tblData.Columns.Add("PREIS", GetType(Double))

        'Positionen laden
        tblRow = Table("SELECT RECH_ABSCHLAG.BEZEICHNUNG,RECH_ABSCHLAG.PREIS,T_MWST.KURZ AS MWST" _
            & " FROM RECH_KOPF LEFT JOIN RECH_ABSCHLAG ON RECH_ABSCHLAG.ID_RECH_KOPF = RECH_KOPF.ID" _
            & " LEFT JOIN T_MWST ON T_MWST.ID = RECH_ABSCHLAG.ID_T_MWST" _
            & " WHERE RECH_KOPF.ID = " & ID_RECH_KOPF _
            & " ORDER BY RECH_ABSCHLAG.LINE")
        ' The query starts from RECH_KOPF with a left join, so a head with no positions still
        ' yields one row, with empty text and no price.
        For i As Integer = 0 To tblRow.Rows.Count - 1
            dataRow = tblData.NewRow
            dataRow("BEZEICHNUNG") = tblRow.Rows(i)("BEZEICHNUNG").ToString
            dataRow("MWST") = tblRow.Rows(i)("MWST").ToString
            If IsDBNull(tblRow.Rows(i)("PREIS")) = False Then dataRow("PREIS") = to_string(tblRow.Rows(i)("PREIS"), "0.00")
            tblData.Rows.Add(dataRow)
        Next
        tblRow = Nothing

        'Steuerpositionen laden
        tblRow = Table("SELECT RECH_MWST.PREIS_GRUND,T_MWST.KURZ,RECH_MWST.PREIS" _
            & " FROM RECH_MWST LEFT JOIN T_MWST ON T_MWST.ID = RECH_MWST.ID_T_MWST" _
            & " WHERE RECH_MWST.ID_RECH_KOPF = " & ID_RECH_KOPF _
            & " ORDER BY RECH_MWST.ID")
        ' In tax rows, AUS is the base amount, MWST is the tax short code and PREIS is the tax
        ' amount; BEZEICHNUNG stays empty.
        For i As Integer = 0 To tblRow.Rows.Count - 1
            dataRow = tblData.NewRow
            If IsDBNull(tblRow.Rows(i)("PREIS_GRUND")) = False Then dataRow("AUS") = to_string(tblRow.Rows(i)("PREIS_GRUND"), "0.00")
            dataRow("MWST") = tblRow.Rows(i)("KURZ").ToString()
            If IsDBNull(tblRow.Rows(i)("PREIS")) = False Then dataRow("PREIS") = to_string(tblRow.Rows(i)("PREIS"), "0.00")
            tblData.Rows.Add(dataRow)
        Next
        tblRow = Nothing

        'Skontierung laden
        tblRow = Table("SELECT RECH_KOPF.BRUTTOPREIS,RECH_KOPF.SKONTO1,RECH_KOPF.DATUM_SKONTO1,DATEDIFF(day,RECH_KOPF.DATUM_RECH,RECH_KOPF.DATUM_SKONTO1) AS SKONTOTAGE1,RECH_KOPF.SKONTO1_PREIS,RECH_KOPF.BRUTTOPREIS_SKONTO1" _
            & ",RECH_KOPF.SKONTO2,RECH_KOPF.DATUM_SKONTO2,DATEDIFF(day,RECH_KOPF.DATUM_RECH,RECH_KOPF.DATUM_SKONTO2) AS SKONTOTAGE2,RECH_KOPF.SKONTO2_PREIS,RECH_KOPF.BRUTTOPREIS_SKONTO2" _
            & ",RECH_KOPF.SKONTO_GRUND,RECH_KOPF.NETTOTAGE" _
            & ",RECH_KOPF.DATUM_NETTO" _
            & " FROM RECH_KOPF" _
            & " WHERE RECH_KOPF.ID = " & ID_RECH_KOPF)
        ' The whole discount section, including the gross-total row, appears only when BRUTTOPREIS
        ' is not null.
        If IsDBNull(tblRow.Rows(0)("BRUTTOPREIS")) = False Then
            dataRow = tblData.NewRow
            dataRow("BEZEICHNUNG") = MeldungText("IN-HV-04")
            dataRow("PREIS") = to_string(tblRow.Rows(0)("BRUTTOPREIS"), "0.00")
            tblData.Rows.Add(dataRow)
            ' A blank separator row and the breakdown are added only when at least one discount
            ' level has both a percentage and an amount.
            If (IsDBNull(tblRow.Rows(0)("SKONTO1")) = False AndAlso IsDBNull(tblRow.Rows(0)("SKONTO1_PREIS")) = False) Or (IsDBNull(tblRow.Rows(0)("SKONTO2")) = False AndAlso IsDBNull(tblRow.Rows(0)("SKONTO2_PREIS")) = False) Then
                'Leerzeile
                dataRow = tblData.NewRow
                tblData.Rows.Add(dataRow)
                'Skontaufstellung
                If IsDBNull(tblRow.Rows(0)("SKONTO1")) = False AndAlso IsDBNull(tblRow.Rows(0)("SKONTO1_PREIS")) = False Then
                    dataRow = tblData.NewRow
                    ' The text key carries three braced arguments: the percentage with one
                    ' decimal, the days from invoice date to discount date, and that date. For
                    ' example, SKONTO1 2 and SKONTOTAGE1 10 produce "{2.0}{10}{…}", with the
                    ' decimal mark set by to_string.
                    dataRow("BEZEICHNUNG") = MeldungText("IN-HV-05{" & to_string(tblRow.Rows(0)("SKONTO1"), "0.0") & "}{" & tblRow.Rows(0)("SKONTOTAGE1").ToString & "}{" & to_string(tblRow.Rows(0)("DATUM_SKONTO1"), "dd.MM.yyyy") & "}")
                    If IsDBNull(tblRow.Rows(0)("SKONTO_GRUND")) = False Then dataRow("AUS") = to_string(tblRow.Rows(0)("SKONTO_GRUND"), "0.00")
                    If IsDBNull(tblRow.Rows(0)("SKONTO1_PREIS")) = False Then dataRow("MWST") = to_string(tblRow.Rows(0)("SKONTO1_PREIS"), "0.00")
                    If IsDBNull(tblRow.Rows(0)("BRUTTOPREIS_SKONTO1")) = False Then dataRow("PREIS") = to_string(tblRow.Rows(0)("BRUTTOPREIS_SKONTO1"), "0.00")
                    tblData.Rows.Add(dataRow)
                End If
                ' The second level is handled like the first and gets its own row only when both
                ' of its values are present.
                If IsDBNull(tblRow.Rows(0)("SKONTO2")) = False AndAlso IsDBNull(tblRow.Rows(0)("SKONTO2_PREIS")) = False Then
                    dataRow = tblData.NewRow
                    dataRow("BEZEICHNUNG") = MeldungText("IN-HV-05{" & to_string(tblRow.Rows(0)("SKONTO2"), "0.0") & "}{" & tblRow.Rows(0)("SKONTOTAGE2").ToString & "}{" & to_string(tblRow.Rows(0)("DATUM_SKONTO2"), "dd.MM.yyyy") & "}")
                    If IsDBNull(tblRow.Rows(0)("SKONTO_GRUND")) = False Then dataRow("AUS") = to_string(tblRow.Rows(0)("SKONTO_GRUND"), "0.00")
                    If IsDBNull(tblRow.Rows(0)("SKONTO2_PREIS")) = False Then dataRow("MWST") = to_string(tblRow.Rows(0)("SKONTO2_PREIS"), "0.00")
                    If IsDBNull(tblRow.Rows(0)("BRUTTOPREIS_SKONTO2")) = False Then dataRow("PREIS") = to_string(tblRow.Rows(0)("BRUTTOPREIS_SKONTO2"), "0.00")
                    tblData.Rows.Add(dataRow)
                End If
                'Nettopreis
                dataRow = tblData.NewRow
                ' An empty or zero NETTOTAGE selects the plain IN-HV-06 text; otherwise IN-HV-07
                ' receives the day count and the net due date.
                If tblRow.Rows(0)("NETTOTAGE").ToString <> "" AndAlso CInt(tblRow.Rows(0)("NETTOTAGE").ToString) <> 0 Then
                    dataRow("BEZEICHNUNG") = MeldungText("IN-HV-07{" & tblRow.Rows(0)("NETTOTAGE").ToString & "}{" & to_string(tblRow.Rows(0)("DATUM_NETTO"), "dd.MM.yyyy") & "}")
                Else
                    dataRow("BEZEICHNUNG") = MeldungText("IN-HV-06")
                End If
                ' The closing net row repeats the full gross price.
                If IsDBNull(tblRow.Rows(0)("BRUTTOPREIS")) = False Then dataRow("PREIS") = to_string(tblRow.Rows(0)("BRUTTOPREIS"), "0.00")
                tblData.Rows.Add(dataRow)
            End If
        End If
        tblRow = Nothing

        ' After binding, captions and number formats are applied by field name to each column the
        ' view holds.
        gcAbschlag.DataSource = tblData
        With gvAbschlag
            For i As Integer = 0 To .Columns.Count - 1
                Select Case .Columns(i).FieldName
                    Case "BEZEICHNUNG"
                        .Columns(i).Caption = locString("1265")
                    Case "AUS"
                        .Columns(i).Caption = locString("1273")
                        .Columns(i).ColumnEdit = FormatColNum("###,###,###,##0.00")
                    Case "MWST"
                        .Columns(i).Caption = locString("1270")
                    Case "PREIS"
                        .Columns(i).Caption = locString("1272")
                        .Columns(i).ColumnEdit = FormatColNum("###,###,###,##0.00")
                End Select
            Next
        End With
    End Sub

    ''' <summary>
    ''' Hands the grid's context-menu event to AllMenuInVisible.
    ''' </summary>
    Private Sub gvMain_PopupMenuShowing(sender As Object, e As DevExpress.XtraGrid.Views.Grid.PopupMenuShowingEventArgs) Handles gvAbschlag.PopupMenuShowing
        AllMenuInVisible(e)
    End Sub

    Private Sub lueModeleAbschlag_EditValueChanged(sender As Object, e As System.EventArgs) Handles lueModeleAbschlag.EditValueChanged
        If bolLoad = False Then
            ' The steps run in this order so that RefreshData shows the tax lines MakeTaxes has
            ' just recomputed. The model ID is read from the selected lookup row.
            C_Abschlag.SaveRechAbschlag(ID_RechKopf, CInt(lueModeleAbschlag.GetColumnValue("ID")))
            C_Rech.MakeTaxes(ID_RechKopf)
            RefreshData(ID_RechKopf)
            ' DirectCast assumes the host form is F_Rech; any other parent throws.
            DirectCast(ParentForm, F_Rech).bolChange = True
        End If
    End Sub

    Private Sub lueModeleAbschlag_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles lueModeleAbschlag.KeyDown
        ' Delete or Backspace clears the model unless the lookup is read-only. Saving 0 stands for
        ' no selection and triggers the same recompute and refresh path.
        If (e.KeyCode = Keys.Delete Or e.KeyCode = Keys.Back) AndAlso Not lueModeleAbschlag.Properties.ReadOnly Then
            sender.EditValue = Nothing
            C_Abschlag.SaveRechAbschlag(ID_RechKopf, 0)
            C_Rech.MakeTaxes(ID_RechKopf)
            RefreshData(ID_RechKopf)
            DirectCast(ParentForm, F_Rech).bolChange = True
        End If
    End Sub
End Class
