' Drives a master-detail editor for T_LAGER warehouse rows, switching it between a browse mode and
' an edit mode. A grid lists the rows, and focusing one copies its values into the detail controls
' and fills two checklists: linked source warehouses and assigned catalogue articles.
' EnableButtons is the single switch between the modes. bbiNeu.Tag tells the save whether the
' pending record is an insert ("NEW") or an update (""). Each checklist item's Tag holds the ID of
' its existing link row, or 0 when there is none, and saving compares these Tags with the check
' states to decide which link rows to insert or delete.
Imports JalviVia
Imports ObraBex
Imports LanviVo
Imports LanreTo
Imports CalbeTra
Imports DorlaVex
Imports MidetorLocCore

Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports System.ComponentModel
Imports System.Windows.Forms

Partial Public Class F_A_T_LAGER
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' pValue True means browse mode and False means edit mode, so the detail group box is enabled
    ''' only while editing.
    ''' </summary>
    Private Sub EnableButtons(ByVal pValue As Boolean)

        JalviVia.C_Layout.EnabledGroupBoxDX(Not (pValue), gcDetail)
        ' The ID stays locked in browse mode and when editing an existing record (Tag ""), so it
        ' can only be typed for a new record.
        ucnID.ValueLock = (pValue Or bbiNeu.Tag = "")
        ' The unit of measure is fixed for inventory warehouses and for existing records, so it
        ' can only change on a new regular warehouse.
        uchME.ValueLock = (uccIst_InventurLager.ValueChecked Or bbiNeu.Tag = "")
        uccHAB_Auswahl.ValueLock = uccIst_InventurLager.ValueChecked
        ' Inventory warehouses get neither checklist, and their HAB flag is locked.
        lcbcLager.Enabled = Not uccIst_InventurLager.ValueChecked
        lcbcArtikel.Enabled = Not uccIst_InventurLager.ValueChecked
        ' In browse mode the lists stay visible but read-only, so check states only change while
        ' editing.
        lcbcLager.ReadOnly = pValue
        lcbcArtikel.ReadOnly = pValue

        ' Button Neu
        bbiNeu.Enabled = (Me.bolReadOnly = False) AndAlso (pValue = True) AndAlso (IdT_Lager = 0)
        ' Button Bearbeiten
        bbiBearbeiten.Enabled = (Me.bolReadOnly = False) AndAlso (pValue = True) AndAlso (gvMain.FocusedRowHandle >= 0)
        ' Button Speichern, Abbrechen
        bbiSpeichern.Enabled = Not pValue
        ' Save and Cancel are the inverse of browse mode. New and Delete additionally require
        ' IdT_Lager = 0, the same value that makes RefreshGrid limit the grid to one warehouse.
        bbiAbbrechen.Enabled = Not pValue
        ' Button Loschen
        bbiLoschen.Enabled = (bolReadOnly = False) AndAlso (pValue = True) AndAlso (gvMain.FocusedRowHandle >= 0) AndAlso (IdT_Lager = 0)
        ' Button Close
        bbiClose.Enabled = pValue
        ' Button Export, PrintPreview
        bbiExport.Enabled = (pValue)
        ' Close, Export and Print only work in browse mode, and gvMain_BeforeLeaveRow reads
        ' bbiClose.Enabled to block row changes while editing.
        bbiPrintPreview.Enabled = (pValue)

        gvMem.SetValue(pValue)
        ' Focus goes back to the grid only when returning to browse mode.
        If pValue = True Then gvMain.Focus()
    End Sub

    ''' <summary>
    ''' Reloads the grid with each warehouse joined to its group and unit short names. Captions are
    ''' taken from the matching detail controls, and any column not listed is hidden (for example
    ''' ID_T_LAGERGRUPPE, ID_T_ME, T_MELANG). A nonzero pSelID is then located and focused.
    ''' </summary>
    Private Sub RefreshGrid(ByVal pSelID As Integer)
        Dim strSQL As String
        ' Starts at 0 and is used as the first row handle for the search below.
        Dim FocusedRowHandle = New Integer
        strSQL = " SELECT T_LAGER.ID, T_LAGER.NUMMER, T_LAGER.KURZ, T_LAGER.LANG," &
                    "T_LAGER.LDNR, T_LAGER.UNZULASSIG, T_LAGER.ID_T_LAGERGRUPPE," &
                    "T_LAGERGRUPPE.KURZ T_LAGERGRUPPEKURZ, T_LAGER.ID_T_ME, T_ME.KURZ T_MEKURZ," &
                    "T_ME.LANG T_MELANG, T_LAGER.IST_HAB_AUSWAHL, T_LAGER.IST_INVENTURLAGER " &
                    "FROM T_LAGER " &
                    "LEFT JOIN T_LAGERGRUPPE ON T_LAGERGRUPPE.ID = T_LAGER.ID_T_LAGERGRUPPE " &
                     "LEFT JOIN T_ME ON T_ME.ID = T_LAGER.ID_T_ME"

        ' For example, IdT_Lager = 7 appends " WHERE T_LAGER.ID = 7"; a value of 0 loads every
        ' warehouse.
        strSQL &= If(IdT_Lager = 0, "", ($" WHERE T_LAGER.ID = {IdT_Lager}"))
        strSQL &= " ORDER BY T_LAGER.ID"
        ' The caption loop runs after the data source is set, so it sees the columns created from
        ' the query.
        Me.gcMain.DataSource = C_Data.Table(strSQL)
        With Me.gvMain
            For i = 0 To .Columns.Count - 1
                Select Case .Columns(i).FieldName
                    Case "ID" : .Columns(i).Caption = Me.ucnID.ValueCaption
                    Case "NUMMER" : .Columns(i).Caption = ucnNummer.ValueCaption
                    Case "KURZ" : .Columns(i).Caption = uctKurz.ValueCaption
                    Case "LANG" : .Columns(i).Caption = uctLang.ValueCaption
                    Case "LDNR" : .Columns(i).Caption = ucnLDNR.ValueCaption
                    Case "UNZULASSIG" : .Columns(i).Caption = uccUnzulassig.ValueCaption
                    Case "T_LAGERGRUPPEKURZ" : .Columns(i).Caption = uchLagerGruppe.ValueCaption
                    Case "T_MEKURZ" : .Columns(i).Caption = uchME.ValueCaption
                    Case "IST_HAB_AUSWAHL" : .Columns(i).Caption = uccHAB_Auswahl.ValueCaption
                    Case "IST_INVENTURLAGER" : .Columns(i).Caption = uccIst_InventurLager.ValueCaption

                    Case Else
                        .Columns(i).Visible = False
                End Select
            Next

        End With
        ' pSelID 0 means no row was requested, and the grid keeps whatever focus it gives by
        ' default.
        If Not pSelID = 0 Then
            ' Searches the ID column from row handle 0 by display text; a miss is recognised by
            ' Integer.MinValue and leaves the focus unchanged.
            FocusedRowHandle = gvMain.LocateByDisplayText(FocusedRowHandle, gvMain.Columns("ID"), pSelID)
            If Not FocusedRowHandle = Integer.MinValue Then
                gvMain.FocusedRowHandle = FocusedRowHandle
                ' Called directly so the detail panel is reloaded whether or not setting the
                ' handle raised the event.
                gvMain_FocusedRowChanged(Nothing, Nothing)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Also called with Nothing arguments from RefreshGrid and the Cancel button, so it must not
    ''' use sender or e. It always finishes in browse mode.
    ''' </summary>
    Private Sub gvMain_FocusedRowChanged(sender As Object, e As FocusedRowChangedEventArgs) Handles gvMain.FocusedRowChanged

        Dim dtTableLager As DataTable
        Dim dtTableArtikel As DataTable
        Dim lRowArtikel() As DataRow

        ' Lager Datasource leeren
        lcbcLager.Items.Clear()

        ' row is Nothing for a negative handle and is only read in the Else branch.
        Dim row As DataRow = gvMain.GetDataRow(gvMain.FocusedRowHandle)

        ' A negative handle means no row is focused (for example an empty grid), so the fields are
        ' blanked.
        If gvMain.FocusedRowHandle < 0 Then
            Me.ucnID.Value = ""
            ucnNummer.Value = ""
            Me.uctKurz.Value = ""
            Me.uctLang.Value = ""
            Me.ucnLDNR.Value = ""
            Me.uccUnzulassig.ValueChecked = False
            Me.uchLagerGruppe.Value = ""

            ' Tag 0 marks an article as having no TSP_LAGER_ARTIKEL row, so a later save would
            ' insert it if checked.
            For i = 0 To lcbcArtikel.Items.Count - 1
                lcbcArtikel.Items(i).CheckState = 0
                CType(lcbcArtikel.Items(i), ListBoxItem).Tag = 0
            Next
        Else
            Me.ucnID.Value = row("ID").ToString
            ucnNummer.Value = row("NUMMER").ToString
            Me.uctKurz.Value = row("KURZ").ToString
            Me.uctLang.Value = row("LANG").ToString
            Me.ucnLDNR.Value = row("LDNR").ToString
            ' CType to Boolean needs non-null flag columns in the row.
            Me.uccUnzulassig.ValueChecked = CType(row("UNZULASSIG"), Boolean)
            Me.uchLagerGruppe.ValueID = row("ID_T_LAGERGRUPPE").ToString
            Me.uchLagerGruppe.Value = row("T_LAGERGRUPPEKURZ").ToString
            uchME.ValueID = row("ID_T_ME").ToString
            uchME.Value = row("T_MEKURZ").ToString
            uchME.ValueLong = row("T_MELANG").ToString
            uccHAB_Auswahl.ValueChecked = CType(row("IST_HAB_AUSWAHL"), Boolean)
            uccIst_InventurLager.ValueChecked = CType(row("IST_INVENTURLAGER"), Boolean)

            'Lager Datasource füllen
            If Not uccIst_InventurLager.ValueChecked Then
                ' Lists every other admissible non-inventory warehouse. The LEFT JOIN sets CHK to
                ' the ID of the TSP_LAGER_VERBINDUNG row linking that warehouse to the current
                ' one, or to null when there is no link.
                dtTableLager = C_Data.Table("SELECT T_LAGER.ID,T_LAGER.KURZ,TSP_LAGER_VERBINDUNG.ID CHK FROM T_LAGER LEFT JOIN TSP_LAGER_VERBINDUNG ON TSP_LAGER_VERBINDUNG.ID_T_LAGER_ZU = " & Me.ucnID.Value & " AND TSP_LAGER_VERBINDUNG.ID_T_LAGER_VON = T_LAGER.ID WHERE T_LAGER.UNZULASSIG = 0 AND T_LAGER.IST_INVENTURLAGER = 0 AND T_LAGER.ID <> " & Me.ucnID.Value & " ORDER BY T_LAGER.LDNR")
                For i = 0 To dtTableLager.Rows.Count - 1
                    ' Items are added in table order into the list cleared above, so item i
                    ' matches table row i in the Tag line below.
                    Me.lcbcLager.Items.Add(New MyList(dtTableLager.Rows(i).Item("KURZ").ToString, CType(dtTableLager.Rows(i).Item("ID").ToString, Integer)), dtTableLager.Rows(i).Item("CHK").ToString <> "")
                    ' Prefixing "0" turns a null CHK into 0 and, for example, CHK 15 into "015",
                    ' which becomes 15.
                    CType(lcbcLager.Items(i), DevExpress.XtraEditors.Controls.ListBoxItem).Tag = CType("0" & dtTableLager.Rows(i).Item("CHK").ToString, Integer)
                Next
            End If

            'Artikel Datasource + Checkboxes füllen
            dtTableArtikel = C_Data.Table("SELECT ID,ID_WARENKATALOG FROM TSP_LAGER_ARTIKEL WHERE ID_T_LAGER = 0" & Me.ucnID.Value)
            ' The WHERE concatenation turns ID 12 into "= 012". The article items are not rebuilt
            ' here; only their check states and Tags are set.
            For i = 0 To lcbcArtikel.Items.Count - 1
                ' Finds this article's link row by the ID carried in the item's MyList value.
                lRowArtikel = dtTableArtikel.Select("ID_WARENKATALOG = " & CType(CType(CType(lcbcArtikel.Items(i), ListBoxItem).Value, MyList).ID, Integer))
                If lRowArtikel.Length = 0 Then
                    lcbcArtikel.Items(i).CheckState = CheckState.Unchecked
                    CType(lcbcArtikel.Items(i), ListBoxItem).Tag = 0
                Else
                    lcbcArtikel.Items(i).CheckState = CheckState.Checked
                    ' Stores the link row ID so that unchecking and saving deletes exactly that
                    ' row.
                    CType(lcbcArtikel.Items(i), ListBoxItem).Tag = lRowArtikel(0).Item("ID")
                End If

            Next

        End If
        EnableButtons(True)
    End Sub

    ''' <summary>
    ''' Yes creates a regular warehouse and No creates an inventory warehouse; any other answer
    ''' aborts. An inventory warehouse must be bound to a unit whose flags are set, chosen from
    ''' those not yet used by another admissible inventory warehouse.
    ''' </summary>
    Private Sub bbiNeu_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiNeu.ItemClick

        'Wenn der Button [Nein] gewählt wurde muss eine ME die entsprechende Flags enthält zugeordnet werden (z.B. AtTo, FM...)

        Dim LocList As Collection = C_Loc.LoadColString(0, "4037,4106", "")
        Dim strSQL As String
        Dim dtTable As DataTable
        Dim strMeId As String
        Dim Result As MsgBoxResult
        Dim bolIstInventur As Boolean

        ' The dialog's Yes and No captions are replaced by localized texts before it is shown.
        C_MssgBox.textYes = LocList("4106")
        C_MssgBox.textNo = LocList("4037")

        strMeId = ""
        Result = C_MssgBox.Meldung("SI-HE-28", ucMssgBoxTyp.SicherAbrech, "", "")
        Select Case Result
            Case MsgBoxResult.Yes : bolIstInventur = False
            Case MsgBoxResult.No
                bolIstInventur = True

                ' The LEFT JOIN with "T_LAGER.ID IS NULL" keeps only flagged units without an
                ' admissible inventory warehouse, giving at most one per unit.
                strSQL = " SELECT T_ME.ID,T_ME.KURZ,T_ME.LANG FROM T_ME" &
                " LEFT JOIN T_LAGER ON T_LAGER.ID_T_ME = T_ME.ID AND T_LAGER.IST_INVENTURLAGER = 1 AND T_LAGER.UNZULASSIG = 0" &
                " WHERE (T_ME.FM = 1 OR T_ME.ATTO = 1 OR T_ME.LUTRO = 1 OR T_ME.MWH = 1 OR T_ME.RM = 1 OR T_ME.SRM=1 ) AND T_LAGER.ID IS NULL" &
                " ORDER BY T_ME.LDNR"

                dtTable = C_Data.Table(strSQL)
                ' With no free unit left, the message is shown and the new record is not started.
                If dtTable.Rows.Count = 0 Then
                    C_MssgBox.ucMssgBox("Alle Lager sind bereits eingerichtet!", ucMssgBoxTyp.Fehler, "", "")
                    Exit Sub
                End If

                ' Lets the user pick from the same query; a False result aborts. strMeId is read
                ' afterwards as the chosen unit ID.
                If C_Position.GridHelp(Me, uchME.ValueCaption, strMeId, strSQL) = False Then Exit Sub
            Case Else
                Exit Sub
        End Select

        uccIst_InventurLager.ValueChecked = bolIstInventur

        ' A regular warehouse gets no unit here, so the ME text is blanked.
        If strMeId = "" Then
            uchME.Value = ""
        Else
            ' Reloads the chosen unit to fill its ID, short and long text; Rows(0) exists because
            ' the ID came from the list just shown.
            dtTable = C_Data.Table(" SELECT ID,KURZ,LANG FROM T_ME WHERE ID = " & strMeId)
            uchME.ValueID = dtTable.Rows(0).Item("ID").ToString
            uchME.Value = dtTable.Rows(0).Item("KURZ").ToString
            uchME.ValueLong = dtTable.Rows(0).Item("LANG").ToString
        End If


        ' Must be set before EnableButtons, which unlocks the ID field only when Tag is "NEW".
        bbiNeu.Tag = "NEW"
        EnableButtons(False)

        ' Proposes the highest ID plus one, or 1 for an empty table; for example, a maximum of 41
        ' gives 42. The save still rejects it if UniqueID reports a conflict.
        strSQL = " SELECT " &
                " CASE WHEN " &
                " MAX(T_LAGER.ID) IS NULL " &
                 "THEN 1 " &
                "ELSE MAX(T_LAGER.ID)+1 " &
                "END AS NEW_ID " &
                " FROM T_LAGER "

        Me.ucnID.Value = CStr(C_Data.Table(strSQL).Rows(0).Item("NEW_ID"))
        ucnNummer.Value = ""
        Me.uctKurz.Value = ""
        Me.uctLang.Value = ""
        Me.ucnLDNR.Value = ""
        Me.uccUnzulassig.ValueChecked = False
        Me.uchLagerGruppe.Value = ""
        uccHAB_Auswahl.ValueChecked = False
        lcbcLager.Items.Clear()

        'Lager Datasource füllen
        If bolIstInventur = False Then
            ' A new warehouse has no links yet, so items get no check and no Tag, which the save
            ' loop treats like 0.
            dtTable = C_Data.Table("SELECT ID,KURZ FROM T_LAGER WHERE T_LAGER.UNZULASSIG = 0 AND T_LAGER.IST_INVENTURLAGER = 0 ORDER BY LDNR")
            For i = 0 To dtTable.Rows.Count - 1
                Me.lcbcLager.Items.Add(New MyList(dtTable.Rows(i).Item("KURZ").ToString, CType(dtTable.Rows(i).Item("ID").ToString, Integer)))
            Next
        End If

        ' Clears every article check and link ID so the save inserts only the articles checked
        ' now.
        For i = 0 To lcbcArtikel.Items.Count - 1
            lcbcArtikel.Items(i).CheckState = 0
            CType(lcbcArtikel.Items(i), ListBoxItem).Tag = 0
        Next

        ucnID.Focus()

    End Sub

    ''' <summary>
    ''' Tag "" marks the save as an update and keeps the ID field locked.
    ''' </summary>
    Private Sub bbiBearbeiten_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiBearbeiten.ItemClick
        bbiNeu.Tag = ""
        EnableButtons(False)
        Me.uctKurz.Focus()
    End Sub

    ''' <summary>
    ''' Validates required fields and uniqueness. For a new record it inserts a minimal row, then
    ''' writes all detail fields by ID, then synchronises both link tables with the checklists, and
    ''' finally refreshes the grid on the saved row.
    ''' </summary>
    Private Sub bbiSpeichern_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiSpeichern.ItemClick

        Dim IdToSelect As Integer
        Dim strSQL As String
        Dim strSQLField As String
        Dim tempID As String
        ' Ten rows by two columns: column 0 holds the field names, column 1 the detail controls
        ' (NUMMER gets its text instead).
        Dim strValues(9, 1)

        'Required Field
        If LanviVo.C_Layout.RequiredCheckDX("", Me.gcDetail) = False Then Exit Sub
        'Unique 
        If UniqueKurz() Then
            ' A True result from UniqueKurz aborts the save with FE-GL-02 before anything is
            ' written.
            C_MssgBox.Meldung("FE-GL-02", ucMssgBoxTyp.Fehler, "", "")
            Me.uctKurz.Focus()
            Exit Sub
        End If

        If UniqueID() = True Then
            C_MssgBox.Meldung("FE-GL-03", ucMssgBoxTyp.Fehler, "", "")
            Me.ucnID.Focus()
            Exit Sub
        End If

        If bbiNeu.Tag = "NEW" Then
            ' Writes only ID, the short name with doubled quotes, group and unit; the other
            ' columns are written by the ExecuteFormatSQL call below, keyed by this ID.
            C_Data.ExecuteSQL("INSERT INTO T_LAGER (ID,KURZ,ID_T_LAGERGRUPPE,ID_T_ME) VALUES (" & ucnID.Value & ",'" & uctKurz.Value.Replace("'", "''") & "'," & uchLagerGruppe.ValueID & "," & uchME.ValueID & ")")
            IdToSelect = CInt(ucnID.Value)
        Else
            ' For an edit the key comes from the focused grid row and is converted implicitly to
            ' Integer.
            IdToSelect = CType(gvMain.GetFocusedRowCellValue("ID"), Object).ToString
        End If

        strSQL = "T_LAGER"
        strSQLField = "ID"
        tempID = IdToSelect

        strValues(0, 0) = "ID"
        strValues(1, 0) = "NUMMER"
        strValues(2, 0) = "KURZ"
        strValues(3, 0) = "LANG"
        strValues(4, 0) = "LDNR"
        strValues(5, 0) = "ID_T_ME"
        strValues(6, 0) = "IST_HAB_AUSWAHL"
        strValues(7, 0) = "IST_INVENTURLAGER"
        strValues(8, 0) = "ID_T_LAGERGRUPPE"
        strValues(9, 0) = "UNZULASSIG"

        strValues(0, 1) = ucnID
        strValues(1, 1) = ucnNummer.Value.ToString
        strValues(2, 1) = uctKurz
        strValues(3, 1) = uctLang
        strValues(4, 1) = ucnLDNR
        strValues(5, 1) = uchME
        strValues(6, 1) = uccHAB_Auswahl
        strValues(7, 1) = uccIst_InventurLager
        strValues(8, 1) = uchLagerGruppe
        strValues(9, 1) = uccUnzulassig

        LanviVo.C_Layout.ExecuteFormatSQL(strSQL, strSQLField, tempID, strValues)
        ' Whatever tempID holds after the call decides which row RefreshGrid focuses.
        IdToSelect = tempID


        'Lager Verbindungssätze speichern
        For i = 0 To lcbcLager.Items.Count - 1
            ' For example, an unchecked item with Tag 15 deletes link row 15, and a checked item
            ' with Tag 0 inserts a link from that warehouse (VON) to this one (ZU). Any other
            ' combination is already stored and is left alone.
            Select Case lcbcLager.Items(i).CheckState
                Case CheckState.Unchecked
                    If lcbcLager.Items(i).Tag() <> 0 Then
                        C_Data.ExecuteSQL("DELETE FROM TSP_LAGER_VERBINDUNG WHERE ID = " & lcbcLager.Items(i).Tag)
                    End If
                Case Else
                    If lcbcLager.Items(i).Tag() = 0 Then
                        C_Data.ExecuteSQL("INSERT INTO TSP_LAGER_VERBINDUNG (ID_T_LAGER_VON,ID_T_LAGER_ZU) VALUES (" & CType(CType(lcbcLager.Items(i), ListBoxItem).Value, MyList).ID & "," & Me.ucnID.Value & ")")
                    End If
            End Select
        Next

        'Artikel Sätze speichern

        For i = 0 To lcbcArtikel.Items.Count - 1
            ' Same rule for articles: unchecking a stored link deletes it, and checking a new one
            ' inserts a TSP_LAGER_ARTIKEL row for this warehouse.
            Select Case lcbcArtikel.Items(i).CheckState
                Case CheckState.Unchecked
                    If lcbcArtikel.Items(i).Tag() <> 0 Then
                        C_Data.ExecuteSQL("DELETE FROM TSP_LAGER_ARTIKEL WHERE ID = " & lcbcArtikel.Items(i).Tag)
                    End If
                Case Else
                    If lcbcArtikel.Items(i).Tag() = 0 Then
                        C_Data.ExecuteSQL("INSERT INTO TSP_LAGER_ARTIKEL (ID_WARENKATALOG,ID_T_LAGER) VALUES (" & CType(CType(lcbcArtikel.Items(i), ListBoxItem).Value, MyList).ID & "," & Me.ucnID.Value & ")")
                    End If
            End Select
        Next


        ' RefreshGrid's reload reads the new link IDs back into the Tags, so a second save does
        ' not insert them again.
        EnableButtons(True)
        RefreshGrid(IdToSelect)
    End Sub

    ''' <summary>
    ''' Asks C_Delete.T_LAGER to delete the row, and only on True removes it from the grid data and
    ''' reloads.
    ''' </summary>
    Private Sub bbiLoschen_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiLoschen.ItemClick

        Dim id As Integer
        Dim selID As DataRow

        id = gvMain.GetDataRow(gvMain.FocusedRowHandle).Item("ID").ToString
        If C_Delete.T_LAGER(id) = True Then
            gvMain.GetFocusedDataRow().Delete()
            ' Lets the grid settle its focus after the removal, so the row focused next can be
            ' read.
            Application.DoEvents()
            selID = gvMain.GetDataRow(gvMain.FocusedRowHandle)
            If gvMain.FocusedRowHandle < 0 Then
                ' An empty grid passes 0, so RefreshGrid requests no row.
                id = 0
            Else
                id = selID.Item("ID").ToString
            End If
            RefreshGrid(id)
            EnableButtons(True)
        End If

    End Sub

    Private Sub bbiClose_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiClose.ItemClick
        Me.Close()
    End Sub

    Private Sub bbiAbbrechen_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiAbbrechen.ItemClick
        ' Reloading from the focused row discards unsaved edits, including checklist changes.
        gvMain_FocusedRowChanged(Nothing, Nothing)
        EnableButtons(True)
    End Sub

    Private Sub gvMain_BeforeLeaveRow(sender As Object, e As RowAllowEventArgs) Handles gvMain.BeforeLeaveRow
        ' bbiClose is disabled while editing, so the grid cannot move away from the row being
        ' edited.
        e.Allow = bbiClose.Enabled
    End Sub

    Private Sub F_A_T_LAGER_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

        ' An enabled Save button means the form is in edit mode with possibly unsaved changes.
        If bbiSpeichern.Enabled = True Then
            Select Case C_MsgboxMeldung.Show("SI-GL-22")
                Case MsgBoxResult.Yes
                    ' If the Save button is still enabled afterwards, the save stopped (for
                    ' example on a failed check) and the form stays open.
                    bbiSpeichern.PerformClick()
                    'nur abbrechen wenn nicht gespeichert wird!!!!!
                    If bbiSpeichern.Enabled = True Then e.Cancel = True : Exit Sub
                Case MsgBoxResult.No
                    ' No discards the edits and lets the form close.
                    bbiAbbrechen.PerformClick()
                Case MsgBoxResult.Cancel
                    e.Cancel = True : Exit Sub
            End Select
        End If
        ' Reached only when closing goes ahead, so the grid layout is stored only then.
        C_Position.SaveFormDX(Me, {gcMain})
    End Sub

End Class
