' Maintains the T_KAT_JOURNAL table: a grid lists all rows, and focusing a row copies its values
' into the editor controls below it. Ribbon buttons create, edit, save, cancel, delete, export and
' print. bbiNeu.Tag is the shared mode flag: "NEW" while a new row is being entered, "" otherwise.
' It chooses insert or update on save and whether the uniqueness checks exclude the focused row.
' Saving checks required fields and uniqueness, writes the row, clears STANDART on all other rows
' when needed, then reloads the grid and focuses the saved ID again.
Imports Microsoft.Data.SqlClient
Imports DevExpress.XtraGrid.Views
Imports DevExpress.XtraBars
Imports DevExpress.XtraGrid
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Columns
Imports DorlaVex
Imports DorlaVex.C_Common
Imports DorlaVex.C_Data
Imports LanviVo
Imports CalbeTra.GlConst
Imports ObraBex
Imports DevExpress.XtraBars.Ribbon
Imports MidetorNGvkfrm
Imports JalviVia
Imports MidetorNGservices
Imports CalbeTra

Partial Public Class F_A_T_KAT_JOURNAL
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

#Region "Deklarationen"

#End Region
#Region "Methoden"

    ''' <summary>
    ''' Reloads the whole table and focuses the row whose ID display text equals pSelID. A pSelID of
    ''' 0 skips the search and leaves the grid's default focus.
    ''' </summary>
    Private Sub RefreshGrid(ByVal pSelID As Integer)

        'Grid Neu Laden
        Me.gcKatJournal.DataSource = C_Data.Table("midetor_T_KAT_JOURNAL_SEL")

        With Me.gvKatJournal
            For ColI As Int32 = 0 To .Columns.Count - 1
                ' Known columns take their captions from the matching editor's ValueCaption, so
                ' grid headers and editor labels always agree.
                Select Case .Columns(ColI).FieldName
                    Case "ID"
                        .Columns(ColI).Caption = Me.ucnID.ValueCaption
                    Case "NUMMER"
                        .Columns(ColI).Caption = Me.ucnNummer.ValueCaption
                    Case "KURZ"
                        .Columns(ColI).Caption = Me.uctKurz.ValueCaption
                    Case "LANG"
                        .Columns(ColI).Caption = Me.uctLang.ValueCaption
                    Case "LDNR"
                        .Columns(ColI).Caption = Me.ucnLDNR.ValueCaption
                    Case "STANDART"
                        .Columns(ColI).Caption = Me.uccStandart.ValueCaption
                    Case "UNZULASSIG"
                        .Columns(ColI).Caption = Me.uccUnzulassig.ValueCaption
                    Case "IST_TELEFON"
                        .Columns(ColI).Caption = Me.uccIstTelefon.ValueCaption
                    Case Else
                        ' Every other column is hidden and also removed from the customization
                        ' form, so users cannot show it again.
                        .Columns(ColI).Visible = False
                        .Columns(ColI).OptionsColumn.ShowInCustomizationForm = False
                End Select
            Next
        End With
        Me.gvKatJournal.ClearGrouping()

        'Grid Initialisieren
        Me.gcKatJournal.ForceInitialize()
        Me.gvKatJournal.OptionsSelection.EnableAppearanceFocusedCell = False

        Dim Row As Integer
        ' Row is still 0 here, so the search starts at the first row handle. Int32.MinValue is the
        ' not-found result that is checked below.
        If pSelID <> 0 Then
            'Locate
            Row = Me.gvKatJournal.LocateByDisplayText(Row, Me.gvKatJournal.Columns("ID"), pSelID)
            If Row <> Int32.MinValue Then
                'Fokusieren und Anzeigen
                Me.gvKatJournal.FocusedRowHandle = Row
                ' Called directly so the editors are refilled even when the focused handle did not
                ' change and the event did not fire.
                Call gvKatJournal_FocusedRowChanged(Nothing, Nothing)
            End If
        End If

        ' After each refresh the ID editor is locked again. Only the New button unlocks it.
        Me.ucnID.ValueLock = True

    End Sub

#End Region
#Region "Control-Ereignisse"

    ''' <summary>
    ''' Copies the focused row into the editors, or clears them when no data row is focused (handle
    ''' &lt; 0). It is also called with Nothing arguments from RefreshGrid, cancel and
    ''' RowCountChanged, so it uses neither sender nor e. It always ends by putting the buttons back
    ''' into browse state.
    ''' </summary>
    Private Sub gvKatJournal_FocusedRowChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles gvKatJournal.FocusedRowChanged

        'Rekord ermitteln        
        Dim r As DataRow
        ' GetDataRow gives no row for negative handles, so r is read only in the >= 0 branch.
        r = Me.gvKatJournal.GetDataRow(Me.gvKatJournal.FocusedRowHandle)
        If Me.gvKatJournal.FocusedRowHandle >= 0 Then
            Me.ucnID.Value = r("ID").ToString
            Me.ucnNummer.Value = r("NUMMER").ToString
            Me.uctKurz.Value = r("KURZ").ToString
            Me.uctLang.Value = r("LANG").ToString
            Me.ucnLDNR.Value = r("LDNR").ToString
            Me.uccUnzulassig.ValueChecked = r("UNZULASSIG")
            Me.uccStandart.ValueChecked = r("STANDART")
            Me.uccIstTelefon.ValueChecked = r("IST_TELEFON")
        Else
            Me.ucnID.Value = ""
            Me.ucnNummer.Value = ""
            Me.uctKurz.Value = ""
            Me.uctLang.Value = ""
            Me.ucnLDNR.Value = ""
            Me.uccUnzulassig.ValueChecked = False
            Me.uccStandart.ValueChecked = False
            Me.uccIstTelefon.ValueChecked = False
        End If

        'Buttons aktivieren
        Call EnableButtons(True)

    End Sub

    ''' <summary>
    ''' Starts a new row: it proposes the next ID as MAX(ID)+1, or 1 when the table is empty. For
    ''' example, with a highest ID of 17 it proposes 18.
    ''' </summary>
    Private Sub bbiNeu_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiNeu.ItemClick

        Call EnableButtons(False)
        Me.bbiNeu.Tag = "NEW"

        'Neue ID ermitteln und initial einfügen
        '------------------------------------------------------------------------------------
        Dim strSql As String
        Dim pTable As DataTable
        strSql = " SELECT " &
                             " CASE WHEN " & " MAX(T_KAT_JOURNAL.ID) IS NULL THEN 1" & " ELSE MAX(T_KAT_JOURNAL.ID)+1" & " END AS NEW_ID " &
                         " FROM T_KAT_JOURNAL "
        pTable = C_Data.Table(strSql)
        Me.ucnID.Value = pTable.Rows(0)("NEW_ID")

        Me.ucnNummer.Value = ""
        Me.uctKurz.Value = ""
        Me.uctLang.Value = ""
        Me.ucnLDNR.Value = ""
        Me.uccUnzulassig.ValueChecked = False
        Me.uccStandart.ValueChecked = False
        Me.uccIstTelefon.ValueChecked = False

        'ID freigeben
        '------------------------------------------------------------------------------------
        Me.ucnID.ValueLock = False
        ' The ID is unlocked and focused so the proposed value can be changed. UniqueID then
        ' checks whatever is entered.
        Me.ucnID.Focus()

    End Sub

    ''' <summary>
    ''' Editing keeps the current editor values and clears the mode flag, so Save takes the update
    ''' path.
    ''' </summary>
    Private Sub bbiBearbeiten_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiBearbeiten.ItemClick

        Call EnableButtons(False)

        Me.bbiNeu.Tag = ""
        Me.ucnNummer.Focus()

    End Sub

    Private Sub bbiSpeichern_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiSpeichern.ItemClick

        '1. Plausichecks
        '------------------------------------------------------------------------------------
        If LanviVo.C_Layout.RequiredCheckDX("", gcKJournal) Then Exit Sub

        If UniqueKurz() Then
            C_MssgBox.Meldung("FE-GL-05", ucMssgBoxTyp.OK, "", "")
            Me.uctKurz.Focus()
            Exit Sub
        End If

        If UniqueID() Then
            C_MssgBox.Meldung("FE-GL-03", ucMssgBoxTyp.OK, "", "")
            Me.ucnID.Focus()
            Exit Sub
        End If


        '2. Datensatz satzaufbauen und ans DBMS senden
        '------------------------------------------------------------------------------------
        Dim SelID As Integer
        Dim strSql As String
        ' In new mode the row is inserted through the midetor_T_KAT_JOURNAL_INS procedure with
        ' eight parameters, indexes 0 to 7.
        If Me.bbiNeu.Tag = "NEW" Then

            Dim pPara(7) As SqlParameter
            strSql = "midetor_T_KAT_JOURNAL_INS"

            pPara(0) = ParBindInt32("ID", Me.ucnID.Value)
            pPara(1) = ParBindDec("NUMMER", 5, 0, Me.ucnNummer.Value)
            pPara(2) = ParBindNVarCh("KURZ", Me.uctKurz.ValueMaxLenght, Me.uctKurz.Value)
            pPara(3) = ParBindNVarCh("LANG", Me.uctLang.ValueMaxLenght, Me.uctLang.Value)
            ' An empty LDNR is passed as Nothing instead of trying to turn "" into a number.
            pPara(4) = ParBindDec("LDNR", 10, 0, IIf(Me.ucnLDNR.Value = "", Nothing, Me.ucnLDNR.Value))
            ' Check boxes are stored as decimal(1,0) values 1 or 0.
            pPara(5) = ParBindDec("STANDART", 1, 0, IIf(Me.uccStandart.ValueChecked, 1, 0))
            pPara(6) = ParBindDec("UNZULASSIG", 1, 0, IIf(Me.uccUnzulassig.ValueChecked, 1, 0))
            pPara(7) = ParBindDec("IST_TELEFON", 1, 0, IIf(Me.uccIstTelefon.ValueChecked, 1, 0))

            C_Data.Table(strSql, pPara)

            SelID = Me.ucnID.Value
        Else
            ' In edit mode the update finds the row by the ID it had before editing. SelID is set
            ' to that same value afterwards, so the refresh focuses it.
            SelID = Me.gvKatJournal.GetDataRow(Me.gvKatJournal.FocusedRowHandle)("ID").ToString

            'Update
            strSql = "T_KAT_JOURNAL"

            Dim pIDRow As String = SelID
            Dim pValueCtr As Object(,) = {
                                    {"ID", Me.ucnID},
                                    {"NUMMER", Me.ucnNummer},
                                    {"KURZ", Me.uctKurz},
                                       {"LANG", Me.uctLang},
                                    {"LDNR", Me.ucnLDNR},
                                    {"STANDART", Me.uccStandart},
                                    {"UNZULASSIG", Me.uccUnzulassig},
                                    {"IST_TELEFON", Me.uccIstTelefon}}
            LanviVo.C_Layout.ExecuteFormatSQL("T_KAT_JOURNAL", "ID", pIDRow, pValueCtr)
            SelID = pIDRow

        End If

        'Standart updaten
        If Me.uccStandart.ValueChecked = True Then
            ' Keeps at most one STANDART row. For example, saving ID 5 as standard clears STANDART
            ' on every other ID.
            C_Data.ExecuteSQL("UPDATE T_KAT_JOURNAL SET STANDART = 0 WHERE ID <> " & SelID)
        End If

        ' The mode flag is reset before RefreshGrid, so the refilled editors and later checks run
        ' in edit mode.
        Me.bbiNeu.Tag = ""
        Call EnableButtons(True)
        Call RefreshGrid(SelID)

    End Sub

    ''' <summary>
    ''' C_Delete.T_KAT_JOURNAL performs the delete. Only when it returns True is the row removed
    ''' from the grid's data source.
    ''' </summary>
    Private Sub bbiLoschen_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiLoschen.ItemClick

        Dim SelID As Integer
        SelID = Me.gvKatJournal.GetDataRow(Me.gvKatJournal.FocusedRowHandle)("ID").ToString

        'Rekord löschen
        If C_Delete.T_KAT_JOURNAL(SelID) Then

            Me.gvKatJournal.GetFocusedDataRow.Delete()
            ' DoEvents lets the grid move focus to a neighbouring row, and that row's ID is then
            ' passed to RefreshGrid. When no row is left, 0 is passed, so the search is skipped.
            Application.DoEvents()

            Dim Row As DataRow = Me.gvKatJournal.GetDataRow(Me.gvKatJournal.FocusedRowHandle)
            If Me.gvKatJournal.FocusedRowHandle < 0 Then
                SelID = 0
            Else
                SelID = Row("ID").ToString
            End If

            Call RefreshGrid(SelID)
            Call EnableButtons(True)

        End If

    End Sub

    Private Sub bbiClose_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiClose.ItemClick
        Me.Close()
    End Sub

    ''' <summary>
    ''' Cancel discards unsaved edits by reloading the editors from the focused row and locking the
    ''' ID again.
    ''' </summary>
    Private Sub bbiAbbrechen_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAbbrechen.ItemClick
        gvKatJournal_FocusedRowChanged(Nothing, Nothing)
        Me.ucnID.ValueLock = True
        Call EnableButtons(True)
    End Sub

    Private Sub gvKatJournal_BeforeLeaveRow(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.RowAllowEventArgs) Handles gvKatJournal.BeforeLeaveRow
        ' Leaving the current grid row is allowed only while bbiClose is enabled, so row
        ' navigation follows the button state that EnableButtons sets.
        e.Allow = bbiClose.Enabled
    End Sub

    Private Sub F_A_T_KAT_JOURNAL_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

        ' An enabled Save button means edits are pending. Yes tries to save, No cancels the edits,
        ' and Cancel keeps the form open.
        If bbiSpeichern.Enabled Then

            Select Case C_MsgboxMeldung.Show("SI-GL-22")

                Case vbYes
                    bbiSpeichern.PerformClick()
                    'Falls es wiedervermutens nicht geklappt hat
                    If bbiSpeichern.Enabled Then
                        e.Cancel = True
                        Exit Sub
                    End If

                Case vbNo
                    bbiAbbrechen.PerformClick()

                Case MsgBoxResult.Cancel
                    e.Cancel = True
                    Exit Sub

            End Select

        End If

        'Eingaben sichern
        C_Position.SaveFormDX(Me, gcKatJournal)

    End Sub

    Private Sub F_A_T_KAT_JOURNAL_Shown(sender As Object, e As EventArgs) Handles Me.Shown

    End Sub

#End Region
#Region "ucText-Ereignisse"

#Region "Unique"

    ''' <summary>
    ''' Returns True when another row has the same KURZ and the same UNZULASSIG flag. Outside new
    ''' mode, the focused row's own ID is excluded. Single quotes are doubled for the SQL literal,
    ''' and any nonzero count converts to True.
    ''' </summary>
    Private Function UniqueKurz() As Boolean

        UniqueKurz = False

        ' An empty KURZ, or no focused data row (as in new mode on an empty grid), returns False
        ' without querying.
        If Me.uctKurz.Value = "" Or Me.gvKatJournal.FocusedRowHandle < 0 Then Exit Function

        Dim pWhere As String
        Dim strSql As String

        If Me.bbiNeu.Tag = "NEW" Then
            pWhere = ""
        Else
            pWhere = " AND T_KAT_JOURNAL.ID <> " & Me.gvKatJournal.GetDataRow(Me.gvKatJournal.FocusedRowHandle)("ID").ToString
        End If

        strSql = _
            "SELECT COUNT(T_KAT_JOURNAL.KURZ) AS POCET " & _
                    " FROM T_KAT_JOURNAL " & _
                              " WHERE T_KAT_JOURNAL.KURZ ='" & Replace(Me.uctKurz.Value, "'", "''") & "'" & _
                              " AND T_KAT_JOURNAL.UNZULASSIG = " & IIf(Me.uccUnzulassig.ValueChecked, 1, 0) & _
                              pWhere
        UniqueKurz = C_Data.Table(strSql).Rows(0)("POCET")

    End Function

    ''' <summary>
    ''' Checks on every change to give immediate feedback. Save repeats the same check before
    ''' writing.
    ''' </summary>
    Private Sub uctKatJournalKurz_ValueChanged() Handles uctKurz.ValueChanged
        If UniqueKurz() Then
            C_MssgBox.Meldung("FE-GL-05", ucMssgBoxTyp.OK, "", "")
            Me.uctKurz.Focus()
        End If
    End Sub

#End Region

#End Region
#Region "ucNumber-Ereignisse"

#Region "Unique"

    ''' <summary>
    ''' Same pattern as UniqueKurz, but for ID: it counts other rows with the entered ID, skipping
    ''' the focused row outside new mode.
    ''' </summary>
    Private Function UniqueID() As Boolean

        UniqueID = False

        If Me.ucnID.Value = "" Or Me.gvKatJournal.FocusedRowHandle < 0 Then Exit Function

        Dim pWhere As String

        If Me.bbiNeu.Tag = "NEW" Then
            pWhere = ""
        Else
            pWhere = " AND T_KAT_JOURNAL.ID <> " & Me.gvKatJournal.GetDataRow(Me.gvKatJournal.FocusedRowHandle)("ID").ToString
        End If

        Dim strSql As String = "SELECT COUNT(T_KAT_JOURNAL.ID) AS POCET " &
                               " FROM T_KAT_JOURNAL " &
                               " WHERE T_KAT_JOURNAL.ID =" & Me.ucnID.Value & pWhere
        UniqueID = C_Data.Table(strSql).Rows(0)("POCET")

    End Function

    ''' <summary>
    ''' Each change of the ID editor runs the check, including values set by code in RefreshGrid and
    ''' New.
    ''' </summary>
    Private Sub ucnKatJournalID_ValueChanged() Handles ucnID.ValueChanged
        If UniqueID() Then
            C_MssgBox.Meldung("FE-GL-03", ucMssgBoxTyp.OK, "", "")
            Me.ucnID.Focus()
        End If
    End Sub

#End Region

#End Region
#Region "Ribbon Export"

    ''' <summary>
    ''' One handler serves all export buttons. e.Item tells C_Grid.Export which button was clicked.
    ''' </summary>
    Private Sub Export_Click(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles _
        bbiExportToXLS.ItemClick, bbiExportToXLSX.ItemClick, bbiExportToRTF.ItemClick, bbiExportToMHT.ItemClick,
        bbiExportToHTML.ItemClick, bbiExportToPDF.ItemClick, bbiexportToText.ItemClick

        C_Grid.Export(Me.gcKatJournal, Me.gvKatJournal, e.Item)

    End Sub

#End Region
#Region "bbiDruckVorschau"

    Private Sub bbiPrintPreview_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiPrintPreview.ItemClick

        ' Opens a print preview of the grid, titled with the form caption.
        C_PrintXtra.DruckPreview(Me.gcKatJournal, Me.Text, 1)

    End Sub

#End Region

    Private Sub rpgExport_CaptionButtonClick(sender As Object, e As RibbonPageGroupEventArgs) Handles rpgExport.CaptionButtonClick
        ' The export group's caption button opens the export popup menu at the mouse position.
        pmExport.ShowPopup(MousePosition)
    End Sub

    ''' <summary>
    ''' When the row count changes while a data row is focused, the editors are refilled so they
    ''' match the grid after loads or deletes.
    ''' </summary>
    Private Sub gvKatJournal_RowCountChanged(sender As Object, e As EventArgs) Handles gvKatJournal.RowCountChanged

        Dim row = sender.GetDataRow(sender.FocusedRowHandle)

        If (Not IsNothing(row)) Then
            gvKatJournal_FocusedRowChanged(gvKatJournal, Nothing)
        End If

    End Sub


End Class
