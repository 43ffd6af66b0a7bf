' Handles the lookup fields and the document list of a contract-header edit control. Most lookup
' lists are built as SQL strings, and many of them are filtered by the organisation chosen in
' uchACLorg; changing that organisation re-checks every dependent lookup. The document grid
' changes sort order by writing ORDNUNG straight to the database and then reloading. The
' origin-country and NUTS fields keep a comma list of IDs in Tag and readable text in Value, and
' handlers convert in both directions so that typed text and picker selections end up in the same
' form.
Imports ObraBex
Imports LanviVo

Partial Public Class ucVertragKopf_edit
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Offers only entries not marked UNZULASSIG whose type is configured for module VERTRAG_KOPF,
    ''' position 5. The organisation's ACL filter is appended, and CInt("0" &amp; ValueID) turns an
    ''' empty selection into 0 and "12" into 12.
    ''' </summary>
    Private Sub uchRelTable5_ValueDataSource() Handles uchRelTable5.ValueDataSource
        C_Comm.uchSQL(uchRelTable5, "SELECT T_RELTABLE.ID, T_RELTABLE.KURZ, T_RELTABLE.LANG, T_RELTABLE.BESCHREIBUNG, ISNULL(T_RELTABLE.STANDART,0) _STANDART FROM T_RELTABLE WHERE ISNULL(T_RELTABLE.UNZULASSIG,0)=0 AND T_RELTABLE.ID_T_RELTABLE_TYP IN(SELECT ID_T_RELTABLE_TYP FROM EINST_REL_POS WHERE MODUL = 'VERTRAG_KOPF' AND POS = 5)" & MidetorNGgen.C_Selection.ACL("T_RELTABLE", CInt("0" & uchACLorg.ValueID)) & " ORDER BY T_RELTABLE.LDNR")
    End Sub
    ''' <summary>
    ''' Each lookup listed here builds its list from the organisation, so a new organisation can
    ''' make current values invalid; ValueCheck lets each control re-validate.
    ''' </summary>
    Private Sub uchACLorg_ValueChanged() Handles uchACLorg.ValueChanged
        uchAdrAnsprechWB.ValueCheck()
        uchAdressES.ValueCheck()
        uchRelTable1.ValueCheck()
        uchRelTable2.ValueCheck()
        uchRelTable3.ValueCheck()
        uchRelTable4.ValueCheck()
        uchRelTable5.ValueCheck()
        uchFiskalvertretung.ValueCheck()
    End Sub
    ''' <summary>
    ''' Lists contact persons linked to an address. stID starts as a subquery over all ACL addresses
    ''' and is used when no organisation is selected.
    ''' </summary>
    Private Sub uchAdrAnsprechWB_ValueDataSource() Handles uchAdrAnsprechWB.ValueDataSource

        Dim stACL As String
        Dim stID As String
        stID = "SELECT ID_ADR FROM ACL"

        If uchACLorg.ValueID <> "" Then
            stACL = "SELECT  ACL4.ID_ADR , ACL3.ID_ADR , ACL2.ID_ADR, ACL1.ID_ADR,  ACL0.ID_ADR   FROM ACL LEFT JOIN ACL ACL0 ON ACL0.ID = ACL.ID_ACL_0 " & _
                    " LEFT JOIN ACL ACL1 ON ACL1.ID = ACL.ID_ACL_1 " & _
                    " LEFT JOIN ACL ACL2 ON ACL2.ID = ACL.ID_ACL_2 " & _
                    " LEFT JOIN ACL ACL3 ON ACL3.ID = ACL.ID_ACL_3 " & _
                    " LEFT JOIN ACL ACL4 ON ACL4.ID = ACL.ID_ACL_4 " & _
                    " WHERE ACL.ID = " & uchACLorg.ValueID
            With DorlaVex.C_Data.Table(stACL)
                ' Scans from the last column (ACL0) back to the first (ACL4) and stops at the
                ' first non-empty value. For example, if ACL0 is NULL and ACL1 is 17, stID becomes
                ' "17". This reads Rows(0), so the ACL row must exist.
                For i As Integer = .Columns.Count - 1 To 0 Step -1
                    If .Rows(0)(i).ToString <> "" Then
                        stID = .Rows(0)(i).ToString
                        Exit For
                    End If
                Next
            End With
        End If


        ' stID is either a single ID or the fallback subquery, and both fit inside IN (...).
        stACL = "SELECT ADR.ID, ADR.NUMMER, ADR.KURZBEZEICHNUNG FROM ADR WHERE ADR.UNZULASSIG = 0" & _
                " AND ADR.ID IN (SELECT ADR_ANSPRECH.ID_ADR_ANSPP FROM ADR_ANSPRECH WHERE ADR_ANSPRECH.ID_ADR IN (" & stID & "))" & _
                " ORDER BY ADR.NUMMER, ADR.KURZBEZEICHNUNG"
        C_Comm.uchSQL(uchAdrAnsprechWB, stACL)
    End Sub

    ''' <summary>
    ''' Opens the address search with the key from AK and the current organisation. If the search
    ''' returns True, the control is told to take the chosen value from the ID column. The form is
    ''' disposed either way.
    ''' </summary>
    Private Sub uchAdressES_ValuePressCtrl() Handles uchAdressES.ValuePressCtrl
        Dim frm As New CalneRio.F_Adresse_Suchen
        With frm
            If .Run(uchAdressES.ValueID, AK, CInt("0" & uchACLorg.ValueID)) Then
                uchAdressES.ValuePressCtrlOK = "ID"
            End If
        End With
        frm.Dispose()
    End Sub
    ''' <summary>
    ''' MainFromWhere fills stFrom and stWhere for the AK key and the organisation. The WHERE
    ''' keyword is added only when a condition came back.
    ''' </summary>
    Private Sub uchAdressES_ValueDataSource() Handles uchAdressES.ValueDataSource
        Dim stFrom As String = ""
        Dim stWhere As String = ""
        MidetorNGgen.C_Selection.MainFromWhere(AK, stFrom, stWhere, CInt("0" & uchACLorg.ValueID))

        C_Comm.uchSQL(uchAdressES, "SELECT ADR.ID, ADR.NUMMER, ADR.KURZBEZEICHNUNG FROM " & stFrom & IIf(stWhere = "", "", " WHERE " & stWhere))
    End Sub
    ''' <summary>
    ''' Chooses the address-selection key from the place-of-fulfilment type. With no selection or no
    ''' matching row it stays ADR_HELP. TYP ZUGEORD gives "ADR_ZUGEORD_" plus IdAdr. Otherwise the
    ''' category types are joined, so types A and B give "ADR_KAT_A_B_HELP".
    ''' </summary>
    Private Function AK() As String
        AK = "ADR_HELP"
        If uchErfullungsort.ValueID <> "" Then
            With DorlaVex.C_Data.Table("SELECT T_KAT_ADRESS_ID,TYP FROM T_ERFUELLUNGSORT_TYP WHERE ID = " & uchErfullungsort.ValueID)
                If .Rows.Count <> 0 Then
                    If .Rows(0).Item("TYP").ToString = "ZUGEORD" Then
                        AK = "ADR_ZUGEORD_" & IdAdr
                    ElseIf .Rows(0).Item("T_KAT_ADRESS_ID").ToString <> "" Then
                        Dim stKat As String = ""
                        ' T_KAT_ADRESS_ID is placed inside IN (...), so it may hold one ID or a
                        ' comma list.
                        With DorlaVex.C_Data.Table("SELECT TYP FROM T_KAT_ADRESS WHERE ID IN (" & .Rows(0).Item("T_KAT_ADRESS_ID").ToString & ")")
                            For iX As Integer = 0 To .Rows.Count - 1
                                stKat = stKat & "_" & .Rows(iX).Item("TYP").ToString
                            Next
                        End With
                        If stKat <> "" Then
                            AK = "ADR_KAT" & stKat & "_HELP"
                        End If
                    End If
                End If
            End With
        End If
    End Function

#Region "GridView"
    Private Sub gvKopfDoc_HiddenEditor(sender As Object, e As EventArgs) Handles gvKopfDoc.HiddenEditor
    End Sub
    ''' <summary>
    ''' Editing is allowed only on data rows (handle &gt;= 0) whose DOKUMENT ends in ".pdf" in any
    ''' letter case. Any other case is cancelled, with a message for non-PDF rows.
    ''' </summary>
    Private Sub gvKopfDoc_ShowingEditor(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles gvKopfDoc.ShowingEditor
        If gvKopfDoc.FocusedRowHandle >= 0 Then
            If Not Strings.Right(gvKopfDoc.GetFocusedRowCellValue("DOKUMENT"), 4).Equals(".PDF", StringComparison.CurrentCultureIgnoreCase) Then
                C_MssgBox.ucMssgBox("Nur PDF!")
                e.Cancel = True
            End If
        Else
            e.Cancel = True
        End If
    End Sub
    ''' <summary>
    ''' Swaps ORDNUNG with the previous row, where ORDNUNG is the data-source index + 1. For
    ''' example, at index 2 the focused row is set to NULL, the row at index 1 gets 3, and the
    ''' focused row gets 2. Clearing the focused row first frees its number before the neighbour
    ''' takes it. The reload is keyed by ID so focus follows the moved document.
    ''' </summary>
    Private Sub bbiDocUp_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiDocUp.ItemClick
        If gvKopfDoc.GetFocusedDataSourceRowIndex >= 1 Then
            Dim stOrdnung As String = gvKopfDoc.GetFocusedDataSourceRowIndex
            DorlaVex.C_Data.ExecuteSQL("UPDATE VERTRAG_KOPF_DOKUMENTE SET ORDNUNG = NULL WHERE ID = " & gvKopfDoc.GetDataRow(gvKopfDoc.FocusedRowHandle).Item("ID"))
            DorlaVex.C_Data.ExecuteSQL("UPDATE VERTRAG_KOPF_DOKUMENTE SET ORDNUNG = " & gvKopfDoc.GetFocusedDataSourceRowIndex + 1 & " WHERE ID = " & gvKopfDoc.GetDataRow(gvKopfDoc.GetRowHandle(gvKopfDoc.GetFocusedDataSourceRowIndex - 1)).Item("ID"))
            DorlaVex.C_Data.ExecuteSQL("UPDATE VERTRAG_KOPF_DOKUMENTE SET ORDNUNG = " & stOrdnung & " WHERE ID = " & gvKopfDoc.GetDataRow(gvKopfDoc.FocusedRowHandle).Item("ID"))
            RefreshHabKopfDoc(gvKopfDoc.GetDataRow(gvKopfDoc.FocusedRowHandle).Item("ID"))
            istChange = True
        End If
    End Sub
    ''' <summary>
    ''' The mirror of moving up; the last row cannot move. For example, at index 1 the row at index
    ''' 2 gets 2 and the focused row gets 3 (stOrdnung = index + 2).
    ''' </summary>
    Private Sub bbiDocDown_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiDocDown.ItemClick
        If gvKopfDoc.FocusedRowHandle >= 0 AndAlso gvKopfDoc.GetFocusedDataSourceRowIndex <> gvKopfDoc.RowCount - 1 Then
            Dim stOrdnung As String = gvKopfDoc.GetFocusedDataSourceRowIndex + 2
            DorlaVex.C_Data.ExecuteSQL("UPDATE VERTRAG_KOPF_DOKUMENTE SET ORDNUNG = NULL WHERE ID = " & gvKopfDoc.GetDataRow(gvKopfDoc.FocusedRowHandle).Item("ID"))
            DorlaVex.C_Data.ExecuteSQL("UPDATE VERTRAG_KOPF_DOKUMENTE SET ORDNUNG = " & gvKopfDoc.GetFocusedDataSourceRowIndex + 1 & " WHERE ID = " & gvKopfDoc.GetDataRow(gvKopfDoc.GetRowHandle(gvKopfDoc.GetFocusedDataSourceRowIndex + 1)).Item("ID"))
            DorlaVex.C_Data.ExecuteSQL("UPDATE VERTRAG_KOPF_DOKUMENTE SET ORDNUNG = " & stOrdnung & " WHERE ID = " & gvKopfDoc.GetDataRow(gvKopfDoc.FocusedRowHandle).Item("ID"))
            RefreshHabKopfDoc(gvKopfDoc.GetDataRow(gvKopfDoc.FocusedRowHandle).Item("ID"))
            istChange = True
        End If
    End Sub
#End Region

    ''' <summary>
    ''' Recalculates the exchange rate for the new currency on the delivery-from date, or on the
    ''' contract date when that is empty. The first argument is a query for the contract header's
    ''' address category.
    ''' </summary>
    Private Sub uchWahrung_ValueChanged() Handles uchWahrung.ValueChanged
        ucnKurs.Value = c_verm.Kurs("SELECT ID_T_KAT_ADRESS FROM VERTRAG_KOPF WHERE ID = " & IdVertragKopf, uchWahrung.ValueID, IIf(ucdDatumLieferVon.Value = "", ucdVertragsdatum.Value, ucdDatumLieferVon.Value))
    End Sub

    ''' <summary>
    ''' Custom add-ons run only for a saved contract header; with IdVertragKopf = 0 nothing runs and
    ''' False is returned.
    ''' </summary>
    Private Function ExecuteCustomAddon(pAction As String) As Boolean

        If IdVertragKopf = 0 Then Return False
        Return New CalneRio.C_FormAction(Me).ExecuteCustomAddOn(Me.Name, pAction, CalneRio.FormActionParameter.FillParamters("VERTRAG_KOPF", IdVertragKopf))

    End Function
    ''' <summary>
    ''' Rebuilds both representations from an ID list: Tag gets "1,5" style IDs and Value gets long
    ''' names joined by ", ", ordered by LDNR and then short code. An empty list clears both.
    ''' </summary>
    Private Sub FillNation(IDs As String)
        uctHerkunftsland.Tag = ""
        uctHerkunftsland.Value = ""
        If IDs <> "" Then
            With DorlaVex.C_Data.Table("SELECT ID,KURZ_NATIO KURZ,LANG FROM T_NATIONEN WHERE ID IN (" & IDs & ") ORDER BY LDNR,KURZ_NATIO")
                For iX As Integer = 0 To .Rows.Count - 1
                    uctHerkunftsland.Tag = uctHerkunftsland.Tag & IIf(uctHerkunftsland.Tag = "", "", ",") & .Rows(iX).Item("ID").ToString
                    uctHerkunftsland.Value = uctHerkunftsland.Value & IIf(uctHerkunftsland.Value = "", "", ", ") & .Rows(iX).Item("LANG").ToString
                Next
            End With
        End If
    End Sub
    ''' <summary>
    ''' Opens a multi-select grid with check boxes, preselected from the IDs in Tag. When it is
    ''' confirmed, st holds the chosen IDs.
    ''' </summary>
    Private Sub uctHerkunftsland_ValuePressCtrl() Handles uctHerkunftsland.ValuePressCtrl
        Dim stSQL As String = "SELECT ID,KURZ_NATIO KURZ,LANG FROM T_NATIONEN WHERE UNZULASSIG=0 ORDER BY LDNR,KURZ_NATIO"
        Dim st As String = uctHerkunftsland.Tag
        C_Position.GridHelpMultiselectCheckBox = True
        If C_Position.GridHelp(ParentForm, uctHerkunftsland.ValueCaption, st, stSQL) Then
            FillNation(st)
        End If
    End Sub

    ''' <summary>
    ''' Converts typed text back to IDs. Each comma-separated entry is trimmed, quoted with its
    ''' quotes doubled, and matched against either the short or the long name; entries that match
    ''' nothing are dropped. FillNation then rewrites the text, so "DE, Frankreich" shows the long
    ''' names of both matches.
    ''' </summary>
    Private Sub uctHerkunftsland_ValueChanged() Handles uctHerkunftsland.ValueChanged
        Dim iDs As String = ""
        If uctHerkunftsland.Value <> "" Then
            Dim arNationen = Split(uctHerkunftsland.Value, ",")
            For i As Integer = 0 To UBound(arNationen)
                iDs = iDs & IIf(iDs = "", "", ",") & "'" & Trim(arNationen(i)).Replace("'", "''") & "'"
            Next
            With DorlaVex.C_Data.Table("SELECT ID FROM T_NATIONEN WHERE KURZ_NATIO IN (" & iDs & ") OR LANG IN (" & iDs & ") ORDER BY LDNR,KURZ_NATIO")
                iDs = ""
                For Ix As Integer = 0 To .Rows.Count - 1
                    iDs = iDs & IIf(iDs = "", "", ",") & .Rows(Ix).Item("ID").ToString
                Next
            End With
        End If
        FillNation(iDs)
    End Sub

    Private Sub uctNuts_ValuePressCtrl() Handles uctNuts.ValuePressCtrl
        With Me.uctNuts

            ' When the selection is confirmed, Tag holds the chosen NUTS IDs, which are expanded
            ' through dbo.Split to list their codes, sorted, in Value.
            If F_Nuts_Auswahl.Run(Me.uctNuts.ValueCaption, .Tag) Then


                Me.uctNuts.Value = ""
                If .Tag <> "" Then
                    With DorlaVex.C_Data.Table("SELECT NUTS.CODE FROM NUTS WHERE ID IN (SELECT A.ID FROM dbo.Split('" & .Tag & "') A) ORDER BY NUTS.CODE")
                        For iX As Integer = 0 To .Rows.Count - 1
                            Me.uctNuts.Value = Me.uctNuts.Value & IIf(Me.uctNuts.Value = "", "", ", ") & .Rows(iX).Item("CODE").ToString
                        Next
                    End With
                End If
            End If

        End With
    End Sub

    ''' <summary>
    ''' Rebuilds Tag from the typed codes: each trimmed code is looked up by exact match, codes not
    ''' found are dropped, and Value is rewritten with the matched codes joined by ", ".
    ''' </summary>
    Private Sub uctNuts_ValueChanged() Handles uctNuts.ValueChanged
        uctNuts.Tag = ""
        If uctNuts.Value <> "" Then

            Dim stValue As String = ""
            Dim strs() As String = Strings.Split(uctNuts.Value, ",")
            For i As Integer = 0 To UBound(strs)
                With DorlaVex.C_Data.Table("SELECT ID,CODE FROM NUTS WHERE NUTS.CODE = '" & Trim(strs(i)).Replace("'", "''") & "'")


                    If .Rows.Count > 0 Then

                        uctNuts.Tag = uctNuts.Tag & IIf(uctNuts.Tag = "", "", ",") & .Rows(0).Item("ID").ToString
                        stValue = stValue & IIf(stValue = "", "", ", ") & .Rows(0).Item("CODE").ToString


                    End If
                End With

            Next

            uctNuts.Value = stValue

        End If
    End Sub

    Private Sub uchRelTable1_ValueChanged() Handles uchRelTable1.ValueChanged

    End Sub

    ''' <summary>
    ''' Gives IdVertragKopf as a string through Visual Basic's implicit conversion.
    ''' </summary>
    Private ReadOnly Property stIdVertragKopf As String
        Get
            Return IdVertragKopf
        End Get
    End Property

End Class
