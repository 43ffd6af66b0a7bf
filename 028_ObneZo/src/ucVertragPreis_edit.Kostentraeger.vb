' Handles the price grid of a contract editor and the alternative cost bearers ("Kostenträger")
' attached to the contract header IdVertragKopf. Toolbar and grid events act on the current
' contract. They open row editing, close the host form, write a header flag, let the user pick
' storage places, and add, re-address or delete VERTRAG_ABRECH entries. Each cost-bearer entry
' appears as a grid band named "gb" plus its ID, built by BandAdd. BandAdd places these bands
' after "gbWB" and other such bands, followed by the "gbSUM" and "gbLIEF" bands. SumPreis then
' recomputes SUMPREIS on the contract's price rows from the bearer prices flagged IST_PREIS.
Imports DevExpress.Utils
Imports DevExpress.XtraBars
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports ValvaLia
Partial Public Class ucVertragPreis_edit
    Inherits ucBaseVertragPreis_Edit

    ''' <summary>
    ''' Editing starts only when the edit item is enabled and visible and the mouse pointer,
    ''' converted to grid client coordinates, lies on a data row, so double-clicks on headers or
    ''' empty grid space do nothing.
    ''' </summary>
    Private Sub gvPreis_DoubleClick(sender As Object, e As System.EventArgs) Handles gvPreis.DoubleClick
        If bbiBearbeiten.Enabled And bbiBearbeiten.Visibility = BarItemVisibility.Always Then
            If CType(sender, DevExpress.XtraGrid.Views.Grid.GridView).CalcHitInfo(CType(sender, DevExpress.XtraGrid.Views.Grid.GridView).GridControl.PointToClient(Control.MousePosition)).InRow Then
                bbiBearbeiten.PerformClick()
            End If
        End If

    End Sub
    ''' <summary>
    ''' The sender is used late-bound. The focused-row handler is rerun only when the focused handle
    ''' still yields a data row, so an emptied grid does not trigger it.
    ''' </summary>
    Private Sub gvPreis_RowCountChanged(sender As Object, e As System.EventArgs) Handles gvPreis.RowCountChanged
        If Not IsNothing(sender.GetDataRow(sender.FocusedRowHandle)) Then
            gvPreis_FocusedRowChanged(gvPreis, Nothing)
        End If
    End Sub
    Private Sub ucnPreis_ValueChanged() Handles ucnPreis.ValueChanged


    End Sub
    Private Sub uchMe_ValueChanged() Handles uchMe.ValueChanged

    End Sub

    ''' <summary>
    ''' Assumes the control's direct parent is an XtraForm; any other parent makes the cast throw.
    ''' </summary>
    Private Sub bbiWeiter_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiWeiter.ItemClick
        CType(Me.Parent, DevExpress.XtraEditors.XtraForm).Close()

    End Sub
    ''' <summary>
    ''' Stores the check state as 1 or 0 in the current contract header right away; while bolLoad is
    ''' True nothing is written, so setting the state in code does not cause an update.
    ''' </summary>
    Private Sub bciEinhAlsVerRechE_CheckedChanged(sender As Object, e As ItemClickEventArgs) Handles bciEinhAlsVerRechE.CheckedChanged
        If Not bolLoad Then
            DorlaVex.C_Data.ExecuteSQL("UPDATE VERTRAG_KOPF SET IST_EINHEIT_ALS_VERRECH = " & If(bciEinhAlsVerRechE.Checked, 1, 0) & " WHERE VERTRAG_KOPF.ID =" & IdVertragKopf)
        End If
    End Sub
#Region "Abfrage Ort zum Adressauswählen"

    Private Sub uctAbfOrtName_ValueChanged() Handles uctAbfOrtName.ValueChanged

    End Sub
    ''' <summary>
    ''' Ctrl-press lookup for storage places: the contract customer's short name, wrapped in double
    ''' quotes, is passed as the last argument to the dialog, and ValueP is read afterwards as a
    ''' comma-separated ID list.
    ''' </summary>
    Private Sub uctAbfOrtName_ValuePressCtrl() Handles uctAbfOrtName.ValuePressCtrl
        Dim TmpSQL As String = "SELECT ADR.KURZBEZEICHNUNG FROM VERTRAG_KOPF INNER JOIN ADR ON ADR.ID = VERTRAG_KOPF.ID_ADR_KU WHERE VERTRAG_KOPF.ID = " & IdVertragKopf
        Dim ValueS As String = ""
        Dim ValueP As String
        Dim Tb As DataTable = DorlaVex.C_Data.Table(TmpSQL)
        If Tb.Rows.Count > 0 Then
            ' Stays an empty string when the contract has no matching customer address.
            ValueS = """" & Tb.Rows(0).Item("KURZBEZEICHNUNG").ToString & """"
        End If
        Tb = Nothing

        ' Lists only storage places with UNZULASSIG = 0; the LEFT JOIN keeps places that have no
        ' address row, showing empty address columns.
        TmpSQL = "SELECT ADR_LAGERPLATZ.ID,ADR.NUMMER AS 'Adresse Nummer',ADR.KURZBEZEICHNUNG 'Adresse Name', ADR_LAGERPLATZ.LAGERNAME AS 'Lagername', ADR_LAGERPLATZ.PLZ AS 'PLZ', ADR_LAGERPLATZ.ORT AS 'Ort', ADR_LAGERPLATZ.TECH_EMAIL AS 'Techn. Email'  FROM ADR_LAGERPLATZ LEFT JOIN ADR ON ADR.ID = ADR_LAGERPLATZ.ID_ADR " & "WHERE ADR_LAGERPLATZ.UNZULASSIG = 0"
        ValueP = ""

        Dim FormAbfrage As New F_AbfrOrt_Help
        If FormAbfrage.Run(MidetorLocCore.C_Loc.Language, uctAbfOrtName.ValueCaption,
                                      ValueP, DorlaVex.C_Data.Table(TmpSQL), Me.Left,
                                      Me.Top, Me.Height, Me.Width, 0, 0, LanviVo.C_SharedData.Zoom, ValueS) Then
            If ValueP <> "" Then
                Dim ColumnSQLli As String = "LAGERNAME"

                ' IdListe drops every token that is not a number, so only numeric IDs reach the IN
                ' list.
                TmpSQL = "SELECT " & ColumnSQLli & " AS LAGER FROM ADR_LAGERPLATZ WHERE ID IN ( " & IdListe(ValueP) & ") "
                Dim Tbhu As DataTable = DorlaVex.C_Data.Table(TmpSQL)
                Dim Lager As String = ""
                ' Joins the names with ", " and assigns after each row, so the field ends with the
                ' full list, e.g. rows "A" and "B" give "A, " and then "A, B".
                For i As Integer = 0 To Tbhu.Rows.Count - 1
                    Lager = Lager & Tbhu.Rows(i).Item("LAGER") & IIf(i = Tbhu.Rows.Count - 1, "", ", ")
                    uctAbfOrtName.Value = Lager
                Next
                Tbhu = Nothing
                ' Focus is set and pending messages are processed first so that the sent Enter
                ' keystroke reaches the location field.
                uctAbfOrtName.Focus()
                System.Windows.Forms.Application.DoEvents()
                SendKeys.Send("{ENTER}")
            End If
        End If
    End Sub
#End Region
#Region "Alternative Kostenträger ... (früher auch Stempelband)"
    ''' <summary>
    ''' Creates or updates the band named pName. The caption becomes pCap1, plus
    ''' "&lt;br&gt;&lt;b&gt;" and pCap2 when pCap2 is given. MinWidth is the larger of the measured
    ''' widths of pCap1 (normal font) and pCap2 (bold), each plus 7 pixels. With pCap2, Tag is set
    ''' to "1" or "0" and the image is chosen from pIstPreis.
    ''' </summary>
    Private Sub BandAdd(pCap1 As String, pCap2 As String, pName As String, pIstPreis As Boolean)
        Dim GridBand1 As New GridBand()
        With GridBand1
            .AppearanceHeader.Options.UseTextOptions = True
            .AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
            .AppearanceHeader.TextOptions.WordWrap = DevExpress.Utils.WordWrap.NoWrap
            .Name = pName
            .Tag = ""
            If pCap1 = "" Then pCap1 = " "
            .Caption = pCap1 & IIf(pCap2 = "", "", "<br><b>") & pCap2
            Using G1 As Graphics = gcPreis.CreateGraphics()
                ' The measured float is converted to an integer, e.g. a caption 52.4 px wide gives
                ' 59.4 and a MinWidth of 59.
                .MinWidth = G1.MeasureString(pCap1, .AppearanceHeader.Font).Width + 7
            End Using
            If pCap2 <> "" Then
                .Tag = IIf(pIstPreis, 1, 0).ToString
                .ImageOptions.Image = ImageCollection1.Images.Item(IIf(pIstPreis, 0, 1))
                Dim TmpMinWidth As Integer
                Using G2 As Graphics = gcPreis.CreateGraphics(), BoldFont As New Font(.AppearanceHeader.Font, FontStyle.Bold)
                    TmpMinWidth = G2.MeasureString(pCap2, BoldFont).Width + 7
                End Using
                If .MinWidth < TmpMinWidth Then
                    .MinWidth = TmpMinWidth
                End If
            End If
        End With
        ' An existing band only gets the new caption and MinWidth; its Tag and image stay as they
        ' were and GridBand1 is discarded.
        If gvPreis.Bands(pName) IsNot Nothing Then
            gvPreis.Bands(pName).Caption = GridBand1.Caption
            gvPreis.Bands(pName).MinWidth = GridBand1.MinWidth
        Else
            ' Sum and delivery bands go after all accounting bands, while a new accounting band
            ' goes before them; any other band is appended at the end.
            If pName = "gbSUM" Or pName = "gbLIEF" Then
                gvPreis.Bands.Insert(BandInsertIndex(True), GridBand1)
            ElseIf IsAbrechBand(GridBand1) Then
                gvPreis.Bands.Insert(BandInsertIndex(False), GridBand1)
            Else
                gvPreis.Bands.Add(GridBand1)
            End If
        End If

    End Sub

    ''' <summary>
    ''' True for "gb" followed by text that parses as an integer, e.g. "gb12", but not "gbSUM",
    ''' "gbLIEF" or "gbWB".
    ''' </summary>
    Private Function IsAbrechBand(pBand As GridBand) As Boolean
        Dim Id As Integer
        Return pBand.Name.StartsWith("gb") AndAlso Integer.TryParse(pBand.Name.Substring(2), Id)
    End Function

    ''' <summary>
    ''' Returns the position after the last matching band, or the band count when none matches.
    ''' Example bands [gbA, gbWB, gb5, gb7, gbSUM, gbLIEF, X]: False gives 4 (before gbSUM), True
    ''' gives 6 (after gbLIEF).
    ''' </summary>
    Private Function BandInsertIndex(pZaSum As Boolean) As Integer
        Dim LastIdx As Integer = -1
        For i As Integer = 0 To gvPreis.Bands.Count - 1
            Dim B = gvPreis.Bands(i)
            If B.Name = "gbWB" OrElse IsAbrechBand(B) OrElse (pZaSum AndAlso (B.Name = "gbSUM" OrElse B.Name = "gbLIEF")) Then
                LastIdx = i
            End If
        Next
        If LastIdx >= 0 Then Return LastIdx + 1
        Return gvPreis.Bands.Count
    End Function

    Private Sub bbiAKhinzufügen_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiAKhinzufügen.ItemClick
        ' The join ON 1=1 pairs the contract with every address category. The LEFT JOIN with
        ' VERTRAG_ABRECH.ID IS NULL keeps only categories not yet attached to this contract. It
        ' also excludes disallowed categories, those without IST_RECHNUNG, and the contract's own
        ' category.
        Dim TmpSQL As String = " SELECT T_KAT_ADRESS.ID,TYP FROM VERTRAG_KOPF LEFT JOIN T_KAT_ADRESS ON 1=1" &
                               " LEFT JOIN VERTRAG_ABRECH ON VERTRAG_ABRECH.ID_VERTRAG_KOPF= VERTRAG_KOPF.ID AND VERTRAG_ABRECH.ID_T_KAT_ADRESS = T_KAT_ADRESS.ID" &
                               " WHERE ISNULL(T_KAT_ADRESS.UNZULASSIG,0)=0 AND T_KAT_ADRESS.ID <> VERTRAG_KOPF.ID_T_KAT_ADRESS" &
                               " AND VERTRAG_ABRECH.ID IS NULL AND ISNULL(T_KAT_ADRESS.IST_RECHNUNG,0)=1" &
                               " AND VERTRAG_KOPF.ID = " & IdVertragKopf
        Dim Tb As DataTable = DorlaVex.C_Data.Table(TmpSQL)
        TmpSQL = ""
        For i As Integer = 0 To Tb.Rows.Count - 1
            TmpSQL = TmpSQL & IIf(TmpSQL = "", "", ",") & Tb.Rows(i).Item("ID")
        Next
        Tb = Nothing
        ' "0" keeps the IN list from being empty, so the query stays valid and simply offers no
        ' categories.
        If TmpSQL = "" Then TmpSQL = "0"
        TmpSQL = "SELECT ID,LANG FROM T_KAT_ADRESS WHERE ID IN (" & TmpSQL & ") ORDER BY LDNR"

        Dim TmpValueS As String = ""
        ' Step 1 picks one category; TmpValueS holds its ID and is later passed to CInt.
        If LanviVo.C_Position.GridHelp(ParentForm, "Schritt 1 von 2", TmpValueS, TmpSQL) Then
            Dim IdAdr As Integer = 0
            Dim TmpTb As DataTable = DorlaVex.C_Data.Table("SELECT TYP,LANG FROM T_KAT_ADRESS WHERE ID = " & IdListe(TmpValueS))
            Dim Typ As String = TmpTb.Rows(0).Item(0).ToString
            Dim Cap As String = TmpTb.Rows(0).Item("LANG").ToString
            Dim FrmAdr As New CalneRio.F_Adresse_Suchen With {.ShowAuswahlOhneButton = True}
            ' Step 2 searches an address using the help named "ADR_" plus the category TYP; an
            ' IdAdr of 0 after a successful run is accepted as no address.
            Dim IstOk As Boolean = FrmAdr.Run(False, IdAdr, "ADR_" & Typ & "_HELP", "Schritt 2 von 2", LanviVo.C_SharedData.ID_ACL)
            FrmAdr.Dispose()
            If IstOk Then
                'Adresse hinzufügen
                Dim TmpCapAdr As String
                If IdAdr = 0 Then
                    ' Without an address the band shows text 1385 from ColString instead of a
                    ' short name.
                    TmpCapAdr = ColString.Item(CStr(1385))
                Else
                    TmpCapAdr = DorlaVex.C_Data.Table("SELECT KURZBEZEICHNUNG FROM ADR WHERE ID = " & IdAdr).Rows(0).Item(0).ToString
                End If
                Dim IdVertragAbrech As Integer = 0
                ' IdVertragAbrech starts at 0 and its value afterwards names the new band. When no
                ' address was chosen, an empty column name is passed in place of ID_ADR.
                LanviVo.C_Layout.ExecuteFormatSQL("VERTRAG_ABRECH", "ID", IdVertragAbrech, {{"ID_VERTRAG_KOPF", IdVertragKopf}, {"ID_T_KAT_ADRESS", CInt(TmpValueS)}, {IIf(IdAdr = 0, "", "ID_ADR"), IdAdr}})
                BandAdd(Cap, TmpCapAdr, "gb" & IdVertragAbrech, True)
                ' The first cost bearer also creates the sum band and the "gbLIEF" band captioned
                ' with capMain.
                If gvPreis.Bands.Item("gbSUM") Is Nothing Then
                    BandAdd(ColString.Item(CStr(2879)), "", "gbSUM", False)
                    BandAdd(capMain, "", "gbLIEF", False)
                End If
                VERTRAG_KOPF_ANDERUNG()
                ' Refreshes with the focused row's ID, or with 0 when no row is focused.
                If gvPreis.FocusedRowHandle < 0 Then
                    RefreshGrid(0)
                Else
                    RefreshGrid(gvPreis.GetRowCellValue(gvPreis.FocusedRowHandle, "ID"))
                End If
            End If
        End If

    End Sub

    Private Sub bbiAKloschen_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiAKloschen.ItemClick
        ' Single quotes in the placeholder text are doubled so it can sit inside the N'...'
        ' literal shown for entries without an address.
        Dim TmpSQL As String = _
            " SELECT VERTRAG_ABRECH.ID,T_KAT_ADRESS.LANG,ISNULL(ADR.KURZBEZEICHNUNG,N'" & Replace(ColString.Item(CStr(1385)), "'", "''") & "') AS [ ]" &
            " FROM VERTRAG_ABRECH" &
            " LEFT JOIN T_KAT_ADRESS ON T_KAT_ADRESS.ID = VERTRAG_ABRECH.ID_T_KAT_ADRESS" &
            " LEFT JOIN ADR ON ADR.ID = VERTRAG_ABRECH.ID_ADR" &
            " WHERE VERTRAG_ABRECH.ID_VERTRAG_KOPF= " & IdVertragKopf
        Dim TmpValueP As String = ""
        ' Multiselect is switched on before the lookup, so TmpValueP can return several
        ' comma-separated IDs.
        LanviVo.C_Position.GridHelpMultiselect = True
        If LanviVo.C_Position.GridHelp(ParentForm, "Schritt 1 von 1", TmpValueP, TmpSQL) Then
            AKloschen(TmpValueP)
            VERTRAG_KOPF_ANDERUNG()
        End If
    End Sub

    ''' <summary>
    ''' Removes the "gb" band of each ID. Once no accounting band is left, the sum and delivery
    ''' bands go too. The database rows are deleted next, price rows before their entries, and
    ''' SumPreis(0) recomputes every price row of the contract.
    ''' </summary>
    Private Sub AKloschen(pIDs As String)
        Dim listofIDs() As String = Split(pIDs, ",")
        For i As Integer = 0 To UBound(listofIDs)
            'Bands löschen
            Dim Band = gvPreis.Bands("gb" & listofIDs(i))
            gvPreis.Bands.Remove(gvPreis.Bands("gb" & listofIDs(i)))
        Next
        'SUM und LIEF löschen?
        If Not gvPreis.Bands.Cast(Of GridBand).Any(Function(b) IsAbrechBand(b)) Then
            If gvPreis.Bands.Item("gbSUM") IsNot Nothing Then gvPreis.Bands.Remove(gvPreis.Bands.Item("gbSUM"))
            If gvPreis.Bands.Item("gbLIEF") IsNot Nothing Then gvPreis.Bands.Remove(gvPreis.Bands.Item("gbLIEF"))
        End If

        DorlaVex.C_Data.ExecuteSQL("DELETE FROM VERTRAG_ABRECH_PREIS WHERE ID_VERTRAG_ABRECH IN (" & IdListe(pIDs) & ")" & vbCrLf & "DELETE FROM VERTRAG_ABRECH WHERE ID IN (" & IdListe(pIDs) & ")")
        SumPreis(0)
        If gvPreis.FocusedRowHandle < 0 Then
            RefreshGrid(0)
        Else
            RefreshGrid(gvPreis.GetRowCellValue(gvPreis.FocusedRowHandle, "ID"))
        End If
    End Sub

    ''' <summary>
    ''' Splits on commas, trims, and keeps only tokens that parse as Long, e.g. " 4, x,12" gives
    ''' "4,12".
    ''' </summary>
    Private Function IdListe(pIDs As String) As String
        Dim Id As Long
        Return String.Join(",", Split(pIDs, ",").Select(Function(s) Trim(s)).Where(Function(s) Long.TryParse(s, Id)))
    End Function

    Private Sub bbiAKAdrandern_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiAKAdrandern.ItemClick
        Dim TmpSQL As String = _
            " SELECT VERTRAG_ABRECH.ID,T_KAT_ADRESS.LANG,ISNULL(ADR.KURZBEZEICHNUNG,N'" & Replace(ColString.Item(CStr(1385)), "'", "''") & "') AS [ ]" &
            " FROM VERTRAG_ABRECH" &
            " LEFT JOIN T_KAT_ADRESS ON T_KAT_ADRESS.ID = VERTRAG_ABRECH.ID_T_KAT_ADRESS" &
            " LEFT JOIN ADR ON ADR.ID = VERTRAG_ABRECH.ID_ADR" &
            " WHERE VERTRAG_ABRECH.ID_VERTRAG_KOPF= " & IdVertragKopf
        Dim ValueP As String = ""
        If LanviVo.C_Position.GridHelp(ParentForm, "Schritt 1 von 1", ValueP, TmpSQL) Then
            AKAdrandern(ValueP)
        End If
    End Sub
    ''' <summary>
    ''' Reads the entry's category type, caption, current address and IST_PREIS, then reopens the
    ''' address search with the current address preselected. It stores the new address, or DBNull
    ''' when none is chosen, and refreshes the band caption. pIdValue must be a single numeric ID
    ''' because of CInt.
    ''' </summary>
    Private Sub AKAdrandern(pIdValue As String)
        Dim IdAdr As Integer = 0
        Dim TmpTb As DataTable = DorlaVex.C_Data.Table("SELECT T_KAT_ADRESS.TYP,T_KAT_ADRESS.LANG,VERTRAG_ABRECH.ID_ADR,IST_PREIS FROM VERTRAG_ABRECH INNER JOIN T_KAT_ADRESS ON T_KAT_ADRESS.ID = VERTRAG_ABRECH.ID_T_KAT_ADRESS WHERE VERTRAG_ABRECH.ID = " & IdListe(pIdValue))
        Dim Typ As String = TmpTb.Rows(0).Item(0).ToString
        Dim Cap As String = TmpTb.Rows(0).Item("LANG").ToString
        ' Prefixing "0" turns a NULL address (empty text) into 0 and leaves real IDs intact, e.g.
        ' "17" becomes "017", which is 17.
        IdAdr = CInt("0" & TmpTb.Rows(0).Item("ID_ADR").ToString)
        Dim IstPreis As Boolean = CBool(TmpTb.Rows(0).Item("IST_PREIS"))
        TmpTb = Nothing
        Dim FrmAdr As New CalneRio.F_Adresse_Suchen With {.ShowAuswahlOhneButton = True}
        Dim IstOk As Boolean = FrmAdr.Run(False, IdAdr, "ADR_" & Typ & "_HELP", "Schritt 2 von 2", LanviVo.C_SharedData.ID_ACL)
        FrmAdr.Dispose()
        If IstOk Then
            Dim TmpCapAdr As String
            If IdAdr = 0 Then
                TmpCapAdr = ColString.Item(CStr(1385))
            Else
                TmpCapAdr = DorlaVex.C_Data.Table("SELECT KURZBEZEICHNUNG FROM ADR WHERE ID = " & IdAdr).Rows(0).Item(0).ToString
            End If
            LanviVo.C_Layout.ExecuteFormatSQL("VERTRAG_ABRECH", "ID", CInt(pIdValue), {{"ID_ADR", IIf(IdAdr = 0, DBNull.Value, IdAdr)}})

            ' The band already exists, so BandAdd only renews caption and width; IstPreis does not
            ' change its image or Tag here.
            BandAdd(Cap, TmpCapAdr, "gb" & pIdValue, IstPreis)
            VERTRAG_KOPF_ANDERUNG()
            If gvPreis.FocusedRowHandle < 0 Then
                RefreshGrid(0)
            Else
                RefreshGrid(gvPreis.GetRowCellValue(gvPreis.FocusedRowHandle, "ID"))
            End If
        End If
    End Sub

#End Region
#Region "Summieren Preis"
    ''' <summary>
    ''' SUMPREIS becomes PREIS minus the summed bearer prices whose entry has IST_PREIS = 1; the
    ''' CASE yields NULL for other entries so SUM skips them, and ISNULL gives 0 when none exist.
    ''' With 0 every price row of the contract is updated, otherwise only that row. Example: PREIS
    ''' 100, bearer prices 30 (IST_PREIS 1) and 20 (IST_PREIS 0) give 70.
    ''' </summary>
    Private Sub SumPreis(pIdVertragPreis As Integer)
        DorlaVex.C_Data.ExecuteSQL("UPDATE VERTRAG_PREIS SET SUMPREIS = VERTRAG_PREIS.PREIS-ISNULL(P.PREIS,0)" &
                                     " FROM VERTRAG_PREIS" &
                                     " LEFT JOIN " &
                                     " (SELECT VERTRAG_ABRECH_PREIS.ID_VERTRAG_PREIS,SUM( CASE WHEN VERTRAG_ABRECH.IST_PREIS = 1 THEN VERTRAG_ABRECH_PREIS.PREIS ELSE NULL END) AS PREIS" &
                                     " FROM VERTRAG_ABRECH" &
                                     " INNER JOIN VERTRAG_ABRECH_PREIS ON VERTRAG_ABRECH_PREIS.ID_VERTRAG_ABRECH=VERTRAG_ABRECH.ID" &
                                     " WHERE " & IIf(pIdVertragPreis = 0, "VERTRAG_ABRECH.ID_VERTRAG_KOPF = " & IdVertragKopf, "VERTRAG_ABRECH_PREIS.ID_VERTRAG_PREIS = " & pIdVertragPreis) &
                                     " GROUP BY VERTRAG_ABRECH_PREIS.ID_VERTRAG_PREIS) P ON P.ID_VERTRAG_PREIS=VERTRAG_PREIS.ID" &
                                     " WHERE VERTRAG_PREIS." & IIf(pIdVertragPreis = 0, "ID_VERTRAG = " & IdVertragKopf, "ID = " & pIdVertragPreis))
    End Sub
#End Region
#Region "RepoitoryItem WB preis txb"
    Private Sub riWB_QueryProcessKey(sender As Object, e As DevExpress.XtraEditors.Controls.QueryProcessKeyEventArgs)
        Dim WbNewx As String
        Dim BandName As String
        WbNewx = gvPreis.FocusedColumn.FieldName
        BandName = CType(gvPreis.FocusedColumn, BandedGridColumn).OwnerBand.Name
        '=============================================================================
        ' für Enter Taste
        '=============================================================================
        ' Kontrolle für Enter
        Select Case e.KeyData
            ' On the last row the focus moves to the next column whose field name starts with
            ' "PREIS" but is not "PREISSUM", wrapping to the "PREIS" column, and returns to the
            ' first row; on other rows it moves down.
            Case Keys.Enter
                Dim NewColId As Integer = -1
                If gvPreis.IsLastRow Then
                    'letzt Spalte first Spalte Forcus kommen 
                    For i As Integer = gvPreis.FocusedColumn.AbsoluteIndex + 1 To gvPreis.Columns.Count - 1
                        If gvPreis.Columns(i).FieldName <> "PREISSUM" AndAlso Mid(gvPreis.Columns(i).FieldName, 1, 5) = "PREIS" Then
                            NewColId = i
                            Exit For
                        End If
                    Next
                    If NewColId = -1 Then
                        For i As Integer = 0 To gvPreis.Columns.Count - 1
                            If gvPreis.Columns(i).FieldName = "PREIS" Then
                                NewColId = i
                                Exit For
                            End If
                        Next
                    End If
                    gvPreis.FocusedColumn = gvPreis.Columns(NewColId)
                    gvPreis.MoveFirst()
                Else
                    gvPreis.MoveNext()
                End If
                ' A non-empty, non-zero editor value is copied into the newly focused cell only
                ' when that cell is empty or 0, so Enter carries a price forward without
                ' overwriting existing prices.
                If Not CType(sender, CalcEdit).Value.ToString = "" Then
                    If Not CType(sender, CalcEdit).Value = 0 Then
                        If gvPreis.GetFocusedRowCellValue(gvPreis.FocusedColumn).ToString = "" OrElse gvPreis.GetFocusedRowCellValue(gvPreis.FocusedColumn) = 0 Then
                            gvPreis.SetFocusedRowCellValue(gvPreis.FocusedColumn, CType(sender, CalcEdit).Value)
                        End If
                    End If
                End If
        End Select

    End Sub
#End Region
End Class
