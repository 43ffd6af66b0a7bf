' Keeps the contract grid and the model menu of F_HAB_Anderung in step with the database. When a
' riceVertrag cell passes validation, the INCOTERM_MATRIX setting is on and the focused row has
' IST_WALDBESITZER set, the grid rows are cleared or refilled with VERTRAG_KOPF and ADR data and
' their INCOTERM flags are set. Modelle_Show runs the model dialog with the current unlock fields,
' then InitModelle rebuilds the bsiModelle submenu and selects one item through Model_Changed.
' Model_Changed stores the chosen item on bsiModelle, rebuilds arlUnlockFileds from its tag and
' then relocks the fields.
Imports LanviVo
Imports LanviVo.C_MssgBox
Imports LanviVo.C_SharedData
Imports DorlaVex.C_Data
Imports WfpLocCore.C_Loc
Imports LanreTo.C_AppSettings
Imports CalneRio.C_Uni
Imports WfpNGgen.C_Selection

Partial Public Class F_HAB_Anderung
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private Sub riceVertrag_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles riceVertrag.Validating
        ' The cell keeps focus when c_hab rejects the value, and the rest of the handler runs only
        ' after a successful check.
        e.Cancel = Not c_hab.RechData_GridVertrag_Validating("HAB", ID_ACL, 0, sender)
        If GetAppSettings(Of Boolean)("INCOTERM_MATRIX") AndAlso Not e.Cancel AndAlso gvDef_Stamm.GetFocusedRowCellValue("IST_WALDBESITZER") Then
            ' The "0" prefix turns an empty or DBNull cell into 0, so "" becomes "0" and gives 0,
            ' while "57" becomes "057" and gives 57.
            Dim intVertrag As Integer = CInt("0" & gvDef_Stamm.GetFocusedRowCellValue("VERTRAG_KOPF_ID").ToString)

            c_hab.Incoterm_Visible(intVertrag, gcDef_Stamm.DataSource)
            If intVertrag = 0 Then
                'Perform the Scan Vertrag
                With gcDef_Stamm.DataSource
                    For I As Integer = 0 To .Rows.Count - 1
                        ' Contract and address columns stay only on rows that have no KV link,
                        ' INCOTERM 0 and IS_VISIBLE 1; every other row loses them.
                        If .Rows(I)("ID_VERTRAG_KOPF_KV").ToString <> "" OrElse .Rows(I)("INCOTERM") <> 0 OrElse .Rows(I)("IS_VISIBLE") <> 1 Then
                            .Rows(I)("VERTRAG_KOPF_ID") = DBNull.Value
                            .Rows(I)("VERTRAG_KOPF_NUMMER") = DBNull.Value

                            .Rows(I)("ADR_ID") = DBNull.Value
                            .Rows(I)("ADR_NUMMER") = DBNull.Value
                            .Rows(I)("KURZBEZEICHNUNG") = DBNull.Value
                        End If

                        ' All rows then get the KV link cleared and the flags reset, whether or
                        ' not their columns were blanked.
                        .Rows(I)("ID_VERTRAG_KOPF_KV") = DBNull.Value
                        .Rows(I)("IS_VISIBLE") = 1
                        .Rows(I)("INCOTERM") = 0
                    Next
                End With
            Else
                'Perform the Real Vertrag
                Dim tbVertrag As DataTable = Table("SELECT " &
                        "A.ID_T_KAT_ADRESS," &
                        "A.ID_VERTRAG_KOPF," &
                        "VERTRAG_KOPF.NUMMER VKNR," &
                        "ADR.ID AS ADR_ID," &
                        "ADR.NUMMER AS ADR_NUMMER," &
                        "ADR.KURZBEZEICHNUNG " &
                        "FROM " &
                        "(SELECT VERTRAG_KOPF.ID_T_KAT_ADRESS,MAX(VERTRAG_KOPF.ID) ID_VERTRAG_KOPF " &
                        "FROM VERTRAG_KOPF_KV " &
                        "INNER JOIN VERTRAG_KOPF ON VERTRAG_KOPF.ID = VERTRAG_KOPF_KV.ID_VERTRAG_KOPF AND VERTRAG_KOPF.DATUM_ABGESCHLOSSEN IS NULL AND VERTRAG_KOPF.DATUM_FREIGABE IS NOT NULL " & ACL("VERTRAG_KOPF", If(uchACL.ValueID = "", ID_ACL, uchACL.ValueID)) &
                        " WHERE VERTRAG_KOPF_KV.ID_VERTRAG_KOPF_KV = " & intVertrag &
                        " GROUP BY VERTRAG_KOPF.ID_T_KAT_ADRESS HAVING COUNT(VERTRAG_KOPF.ID_T_KAT_ADRESS) = 1 " &
                        "UNION ALL " &
                        "SELECT VERTRAG_KOPF.ID_T_KAT_ADRESS,VERTRAG_KOPF.ID FROM VERTRAG_KOPF WHERE VERTRAG_KOPF.ID = 0" & intVertrag &
                        ") A " &
                        "LEFT JOIN VERTRAG_KOPF ON VERTRAG_KOPF.ID = A.ID_VERTRAG_KOPF " &
                        "LEFT JOIN ADR ON ADR.ID = VERTRAG_KOPF.ID_ADR_KU")

                ' Answering Yes assigns contracts row by row; any other answer only resets the
                ' link and INCOTERM flags.
                If Meldung("FE-HE-27", ucMssgBoxTyp.YesNo, "", "") = vbYes Then
                    'Perform the Scan Vertrag
                    For I As Integer = 0 To gvDef_Stamm.RowCount - 1
                        Dim arrRows() As DataRow = Nothing
                        ' Rows with IS_VISIBLE 2 or no address category are never looked up, so
                        ' they fall into the keep-or-clear check below.
                        If gvDef_Stamm.GetRowCellValue(I, "IS_VISIBLE") = 2 OrElse gvDef_Stamm.GetRowCellValue(I, "T_KAT_ADRESS_ID").ToString = "" Then
                            arrRows = Nothing
                        Else
                            ' tbVertrag has one row for each address category with exactly one
                            ' open, released head linked to intVertrag, plus the head whose own ID
                            ' is intVertrag ("0" & 57 reads as 057, that is 57).
                            arrRows = tbVertrag.Select("ID_T_KAT_ADRESS = " & gvDef_Stamm.GetRowCellValue(I, "T_KAT_ADRESS_ID"))
                        End If
                        If arrRows Is Nothing OrElse arrRows.Length = 0 Then
                            ' With no match, the current contract survives only if both ids are
                            ' set and the database still has an open, released head with that ID,
                            ' address category and link to intVertrag.
                            If gvDef_Stamm.GetRowCellValue(I, "VERTRAG_KOPF_ID").ToString = "" OrElse gvDef_Stamm.GetRowCellValue(I, "T_KAT_ADRESS_ID").ToString = "" OrElse Table("SELECT VERTRAG_KOPF.ID FROM VERTRAG_KOPF_KV " &
                                    "INNER JOIN VERTRAG_KOPF ON VERTRAG_KOPF.ID = VERTRAG_KOPF_KV.ID_VERTRAG_KOPF AND VERTRAG_KOPF.DATUM_ABGESCHLOSSEN IS NULL AND VERTRAG_KOPF.DATUM_FREIGABE IS NOT NULL " & ACL("VERTRAG_KOPF", If(uchACL.ValueID = "", ID_ACL, uchACL.ValueID)) &
                                    " WHERE VERTRAG_KOPF_KV.ID_VERTRAG_KOPF_KV = " & intVertrag & " AND VERTRAG_KOPF.ID_T_KAT_ADRESS = " & gvDef_Stamm.GetRowCellValue(I, "T_KAT_ADRESS_ID") & " AND VERTRAG_KOPF.ID = " & gvDef_Stamm.GetRowCellValue(I, "VERTRAG_KOPF_ID")).Rows.Count = 0 Then
                                gvDef_Stamm.SetRowCellValue(I, "VERTRAG_KOPF_ID", DBNull.Value)
                                gvDef_Stamm.SetRowCellValue(I, "VERTRAG_KOPF_NUMMER", DBNull.Value)

                                gvDef_Stamm.SetRowCellValue(I, "ADR_ID", DBNull.Value)
                                gvDef_Stamm.SetRowCellValue(I, "ADR_NUMMER", DBNull.Value)
                                gvDef_Stamm.SetRowCellValue(I, "KURZBEZEICHNUNG", DBNull.Value)
                            End If
                        Else
                            ' The first matching row supplies the contract number and customer
                            ' address columns together.
                            gvDef_Stamm.SetRowCellValue(I, "VERTRAG_KOPF_ID", arrRows(0).Item("ID_VERTRAG_KOPF"))
                            gvDef_Stamm.SetRowCellValue(I, "VERTRAG_KOPF_NUMMER", arrRows(0).Item("VKNR"))

                            gvDef_Stamm.SetRowCellValue(I, "ADR_ID", arrRows(0).Item("ADR_ID"))
                            gvDef_Stamm.SetRowCellValue(I, "ADR_NUMMER", arrRows(0).Item("ADR_NUMMER"))
                            gvDef_Stamm.SetRowCellValue(I, "KURZBEZEICHNUNG", arrRows(0).Item("KURZBEZEICHNUNG"))
                        End If

                        ' IS_VISIBLE 2 rows and rows whose KV link is empty or -1 get INCOTERM 1,
                        ' and rows with a real link get 2.
                        If gvDef_Stamm.GetRowCellValue(I, "IS_VISIBLE") = 2 Then
                            gvDef_Stamm.SetRowCellValue(I, "INCOTERM", 1)
                        ElseIf gvDef_Stamm.GetRowCellValue(I, "ID_VERTRAG_KOPF_KV").ToString = "" OrElse gvDef_Stamm.GetRowCellValue(I, "ID_VERTRAG_KOPF_KV") = -1 Then
                            gvDef_Stamm.SetRowCellValue(I, "INCOTERM", 1)
                        Else
                            gvDef_Stamm.SetRowCellValue(I, "INCOTERM", 2)
                        End If
                    Next
                Else
                    'Perform the Scan Vertrag
                    With gcDef_Stamm.DataSource
                        For I As Integer = 0 To .Rows.Count - 1
                            ' Only rows other than IS_VISIBLE 2 with a real KV link are kept as
                            ' they are, with INCOTERM 0. All other rows become visible and
                            ' unlinked with INCOTERM 1.
                            If .Rows(I)("IS_VISIBLE") <> 2 Then
                                If .Rows(I)("ID_VERTRAG_KOPF_KV").ToString <> "" AndAlso .Rows(I)("ID_VERTRAG_KOPF_KV").ToString <> -1 Then
                                    .Rows(I)("INCOTERM") = 0
                                    Continue For
                                End If
                            End If
                            .Rows(I)("IS_VISIBLE") = 1
                            .Rows(I)("ID_VERTRAG_KOPF_KV") = DBNull.Value
                            .Rows(I)("INCOTERM") = 1
                        Next
                    End With
                End If
            End If
        End If
    End Sub

    Private Sub riceVertrag_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles riceVertrag.DoubleClick
        ' A double-click opens the same help as releasing the Ctrl key in the cell.
        riceVertrag_KeyUp(sender, New System.Windows.Forms.KeyEventArgs(Keys.ControlKey))
    End Sub

    Private Sub riceVertrag_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles riceVertrag.KeyUp
        c_hab.RechData_GridVertragHelp(Me, ID_ACL, sender, e)
    End Sub

    Private Sub bbiModelle_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiModelle.ItemClick
        Modelle_Show()
    End Sub
    Private Sub Modelle_Show()
        ' Model_Changed stores the current model ID in bsiModelle.Name, and a non-numeric name
        ' falls back to the default entry 0.
        Dim ID_MODELS As Integer = IIf(IsNumeric(bsiModelle.Name), bsiModelle.Name, 0)
        With New CalneRio.F_ModelsDX
            .Run(strRelation, Models(), ID_MODELS, Nothing)
            .Dispose()
        End With
        ' After the dialog closes, the menu is rebuilt from the database and the same ID is
        ' selected again if it still exists.
        InitModelle(ID_MODELS)
        PerformLayoutChanges()
    End Sub
    ''' <summary>
    ''' Joins the unlock field numbers with ";", so 3, 7 and 12 become "3;7;12". This is the format
    ''' Model_Changed splits when reading a model's tag.
    ''' </summary>
    Private Function Models() As String
        Dim strModels As String = ""
        For I As Integer = 0 To arlUnlockFileds.Count - 1
            strModels = strModels & IIf(strModels = "", "", ";") & arlUnlockFileds.Item(I)
        Next
        Return strModels
    End Function
    Private Function InitModelle(ByVal ID_MODELS As Integer) As Boolean
        ' A negative ID means the standard model for strRelation is used. If that query returns no
        ' rows, the negative ID matches nothing and the default entry stays selected.
        If ID_MODELS < 0 Then
            With Table(StandardModel(strRelation))
                If .Rows.Count > 0 Then
                    ID_MODELS = CInt("0" & .Rows(0).Item(0).ToString)
                End If
            End With
        End If
        InitModelle = False
        ' The old items and their Model_Changed handlers are removed first, so rebuilding the menu
        ' does not pile up handlers.
        CalneRio.C_Menu.DisposeItems(Me.bsiModelle.ItemLinks, AddressOf Model_Changed)

        Me.bsiModelle.ItemLinks.Clear()

        Dim colLocalCodes As Collection = LoadColString(0, "214", "")

        ' The first entry, captioned with local text 214, has an empty tag and ID 0. It stays
        ' selected unless a database model matches ID_MODELS.
        Dim bbiModel As New DevExpress.XtraBars.BarButtonItem(rcAdr.Manager, colLocalCodes.Item("214"))
        AddHandler bbiModel.ItemClick, AddressOf Model_Changed
        bbiModel.Tag = ""
        bbiModel.Name = 0
        Dim bliModel As DevExpress.XtraBars.BarItemLink = bsiModelle.AddItem(bbiModel)
        Dim tbModels As DataTable = Table("wfp_MODELS_REL_SEL", New Microsoft.Data.SqlClient.SqlParameter() {
                                          ParBindInt32("ID_USER", ID_User),
                                          ParBindInt32("ID_ACL", ID_ACL),
                                          ParBindNVarCh("RELATION", 70, strRelation)})
        For I As Integer = 0 To tbModels.Rows.Count - 1
            bbiModel = New DevExpress.XtraBars.BarButtonItem(rcAdr.Manager, tbModels.Rows(I).Item("NAME").ToString)
            bbiModel.Tag = tbModels.Rows(I).Item("MODEL").ToString
            bbiModel.Name = tbModels.Rows(I).Item("ID").ToString
            ' IDs are compared as strings. The matching link becomes the one passed to
            ' Model_Changed and makes the function return True.
            If tbModels.Rows(I).Item("ID").ToString = ID_MODELS.ToString Then
                bliModel = bsiModelle.AddItem(bbiModel)
                InitModelle = True
            Else
                bsiModelle.AddItem(bbiModel)
            End If
            AddHandler bbiModel.ItemClick, AddressOf Model_Changed
        Next
        tbModels = Nothing
        ' This call passes a BarItemLink with no event args, which is why Model_Changed reads
        ' sender.Item in that case.
        Model_Changed(bliModel, Nothing)
    End Function

    Private Sub Model_Changed(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs)
        ' A Nothing e marks the call from InitModelle, while a menu click supplies the clicked
        ' item in e.Item.
        If e Is Nothing Then
            bsiModelle.Caption = sender.Item.Caption
            bsiModelle.Tag = sender.Item.Tag
            bsiModelle.Name = sender.Item.Name
        Else
            bsiModelle.Caption = e.Item.Caption
            bsiModelle.Tag = e.Item.Tag
            bsiModelle.Name = e.Item.Name
        End If
        ' The list is replaced, not appended to, so only the newly selected model's fields stay
        ' unlocked.
        arlUnlockFileds = New ArrayList
        If bsiModelle.Tag <> "" Then
            ' A tag such as "3;7;12" yields 3, 7 and 12. An entry that is not an integer makes
            ' Convert.ToInt32 throw.
            Dim strLockFields() As String = Split(bsiModelle.Tag, ";")
            For I As Integer = 0 To UBound(strLockFields)
                arlUnlockFileds.Add(Convert.ToInt32(strLockFields(I)))
            Next
        End If
        ' The unlock list must be complete before the fields are locked, the buttons enabled and
        ' the layout refreshed.
        LockFields(False)
        EnableButtons(True)
        PerformLayoutChanges()
    End Sub
End Class
