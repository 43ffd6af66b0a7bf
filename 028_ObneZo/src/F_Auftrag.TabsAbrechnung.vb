' Drives the tabbed order form: switching tabs, the billing grid, the New button and selection
' tracking in the processing grid. On a tab change, pages are loaded on first visit, the read-only
' flag is taken from a rights node for that tab, and buttons are enabled depending on the order
' header ID. The New button branches by tab: offers go through a lookup and a wizard, billing
' through an invoice wizard, and the journal tab inserts a journal row at once and resets its
' editors. Selection changes in the processing grid are collected in alChange as triples of the
' radio group value, row ID and a selected flag.
Imports C_Layout = LanviVo.C_Layout
Imports System.Drawing.Printing
Imports DevExpress.LookAndFeel
Imports DevExpress.Utils
Imports DevExpress.XtraBars
Imports DevExpress.XtraTab
Imports System.Net.Http.Headers
Imports System.Runtime.InteropServices
Imports LanreTo
Imports ObraBex
Imports ValvaLia
Imports CalbeTra
Imports DorlaVex
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Base
Imports CalneRio
Imports JalviVia
Imports LanviVo

Partial Public Class F_Auftrag
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

#Region "Tabs"


#Region "Arbeitsdaten"

#Region "Tabcontrol xtcAuftrag"
    ''' <summary>
    ''' The Tag of the processing and info pages serves as a loaded flag. The refresh runs while it
    ''' is False and then sets it to True, so later visits to the page keep the data already shown.
    ''' </summary>
    Private Sub xtcAuftrag_SelectedPageChanged(sender As Object, e As TabPageChangedEventArgs) Handles xtcAuftrag.SelectedPageChanged
        If xtcAuftrag.SelectedTabPage.Name = xtpAbwicklung.Name AndAlso xtpAbwicklung.Tag = False Then
            RefreshAbwicklung(IdAuftragKopf)
            xtpAbwicklung.Tag = True
        ElseIf xtcAuftrag.SelectedTabPage.Name = xtpInfo.Name AndAlso xtpInfo.Tag = False Then
            RefreshInfo(IdAuftragKopf)
            xtpInfo.Tag = True
        End If

        ' Goods pages are set up on demand. InitWaren is called only while the matching user
        ' control field is Nothing, so a page whose control already exists is not initialised
        ' again.
        Select Case xtcAuftrag.SelectedTabPage.Name
            Case xtpKalkulation.Name
                If ucKalkul Is Nothing Then
                    InitWaren("KALKUL")
                End If
                Exit Select
            Case xtpAngebot.Name
                If ucAngebot Is Nothing Then
                    InitWaren("ANGEBOT")
                End If
                Exit Select
            Case xtpBestatigung.Name
                If ucBestat Is Nothing Then
                    InitWaren("BESTAT")
                End If
                Exit Select
            Case xtpAbnahme.Name
                If ucAbnahme Is Nothing Then
                    InitWaren("ABNAHME")
                End If
                Exit Select
            Case xtpAngegote.Name
                ' The offers tab re-runs the focused-row handler directly with Nothing for sender
                ' and e. That handler must therefore work without its event arguments.
                Me.gvAngebote_FocusedRowChanged(Nothing, Nothing)
        End Select
        ' The main read-only flag overrides every per-tab right. Otherwise each listed tab reads
        ' its own rights node. A page missing from this list leaves bolReadOnly as it was.
        If isReadOnlyMain Then
            bolReadOnly = True
        Else
            Select Case xtcAuftrag.SelectedTabPage.Name
                Case xtpAnfrage.Name
                    bolReadOnly = C_Rights.IsNodeReadOnly("AUFTRAG_TAB_ANFRAGE")
                Case xtpAngegote.Name
                    bolReadOnly = C_Rights.IsNodeReadOnly("AUFTRAG_TAB_ANGEBOTE")
                Case xtpKalkulation.Name
                    bolReadOnly = C_Rights.IsNodeReadOnly("AUFTRAG_TAB_KALK")
                Case xtpAngebot.Name
                    bolReadOnly = C_Rights.IsNodeReadOnly("AUFTRAG_TAB_ANGEBOT")
                Case xtpBestatigung.Name
                    bolReadOnly = C_Rights.IsNodeReadOnly("AUFTRAG_TAB_BESTAT")
                Case xtpAbwicklung.Name
                    bolReadOnly = C_Rights.IsNodeReadOnly("AUFTRAG_TAB_ABWICK")
                Case xtpHab.Name
                    bolReadOnly = C_Rights.IsNodeReadOnly("AUFTRAG_TAB_HAB")
                Case xtpAbnahme.Name
                    bolReadOnly = C_Rights.IsNodeReadOnly("AUFTRAG_TAB_ABNAHME")
                Case xtpAbrechnung.Name
                    bolReadOnly = C_Rights.IsNodeReadOnly("AUFTRAG_TAB_ABRECH")
                Case xtpJournale.Name
                    bolReadOnly = C_Rights.IsNodeReadOnly("AUFTRAG_TAB_JOURNALE")
                Case xtpDokumente.Name
                    bolReadOnly = C_Rights.IsNodeReadOnly("AUFTRAG_TAB_DOK")
                Case xtpGarantie.Name
                    bolReadOnly = C_Rights.IsNodeReadOnly("AUFTRAG_TAB_GARANTIE")
                Case xtpInfo.Name
                    bolReadOnly = C_Rights.IsNodeReadOnly("AUFTRAG_TAB_INFO")
            End Select
        End If
        ' Buttons are enabled only when IdAuftragKopf is non-zero. An order with ID 0 gets them
        ' all disabled.
        EnableButtons(IdAuftragKopf <> 0)
    End Sub
#End Region

#End Region
#Region "Angebote"

    Private Sub bbiEmail_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiEmail.ItemClick

    End Sub

#End Region
#Region "Abrechnung"

    Private Sub gcAbrechnung_Click(sender As Object, e As EventArgs) Handles gcAbrechnung.Click

    End Sub

    ''' <summary>
    ''' Suppresses the grid's built-in context menu entries for the billing grid.
    ''' </summary>
    Private Sub gvAbrechnung_PopupMenuShowing(sender As Object, e As PopupMenuShowingEventArgs) Handles gvAbrechnung.PopupMenuShowing
        C_GridDX.AllMenuInVisible(e)
    End Sub

    ''' <summary>
    ''' Negative handles, such as group rows or no focus, are skipped. Otherwise the invoice
    ''' document bytes are fetched by the row's ID and shown in the PDF control with an empty file
    ''' name.
    ''' </summary>
    Private Sub gvAbrechnung_FocusedRowChanged(sender As Object, e As FocusedRowChangedEventArgs) Handles gvAbrechnung.FocusedRowChanged

        If gvAbrechnung.FocusedRowHandle < 0 Then Exit Sub

        Dim my_C_Dok_File_Rech As New C_Dok_File_Rech
        Dim b As Byte() = my_C_Dok_File_Rech.GetRechDokumentByte(gvAbrechnung.GetFocusedRowCellValue("ID"))

        ucPDFAbrechnung.Run("", b)
    End Sub

    ''' <summary>
    ''' Double-click reuses the edit button's handler, so editing follows the same code path as the
    ''' ribbon button.
    ''' </summary>
    Private Sub gvAbrechnung_DoubleClick(sender As Object, e As EventArgs) Handles gvAbrechnung.DoubleClick
        Me.bbiBearbeiten.PerformClick()
    End Sub

#End Region

#End Region

#Region "Buttons"

    Private Sub bbiNeu_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiNeu.ItemClick
        Select Case xtcAuftrag.SelectedTabPage.Name
            Case xtpAngegote.Name
                ' The lookup lists allowed address catalogue entries flagged as both invoice and
                ' outgoing invoice, ordered by LDNR. The label falls back from BEZEICHNUNG_ANGEBOT
                ' to LANG to KURZ, e.g. a row with only KURZ set shows KURZ.
                Dim mySQL = "SELECT ID,ISNULL(ISNULL(BEZEICHNUNG_ANGEBOT,LANG),KURZ) AS LANG FROM T_KAT_ADRESS WHERE ISNULL(UNZULASSIG,0)=0 AND ISNULL(IST_RECHNUNG,0)=1 AND ISNULL(IST_AUSGANGSRECHNUNG,0) =1 ORDER BY LDNR"
                Dim newXid As String = ""
                If (C_Position.GridHelp(Me, xtpAngegote.Text, newXid, mySQL) = True) Then
                    Dim myGridDoppelKlick As New F_VermWizzard

                    Dim IdUserFa As Integer = 0
                    ' The wizard key is "ANGEBOTFA_" followed by the TYP of the chosen address,
                    ' e.g. TYP "A1" gives "ANGEBOTFA_A1". If the wizard returns False, it is
                    ' disposed and neither the list nor bolChange is touched.
                    If myGridDoppelKlick.Run(IdUserFa, "ANGEBOTFA_" + C_Data.Table("SELECT TYP FROM T_KAT_ADRESS WHERE ID = " & CInt(newXid)).Rows(0)(0).ToString) = False Then
                        myGridDoppelKlick.Dispose()
                        Exit Select
                    End If

                    myGridDoppelKlick.Dispose()

                    ' RefreshAngebote receives whatever IdUserFa holds after the wizard has run.
                    RefreshAngebote(IdUserFa)
                    Me.bolChange = True
                End If
            Case xtpAbrechnung.Name
                ' Creating an invoice needs write rights on RECHFA_KUNDE. Without them a message
                ' is shown and the wizard never opens.
                If C_Rights.IsNodeReadOnly("RECHFA_KUNDE") Then
                    C_MssgBox.Meldung("FE-BR-01")
                    Exit Select
                End If

                Dim idRech As Integer = 0
                ' An aborted wizard ends here. Otherwise the invoice form opens for the new
                ' idRech, the billing list is refreshed with that ID and the order is marked
                ' changed.
                If C_Rech.NewWizzard(Me, idRech, "RECHFA_KUNDE", IdAuftragKopf) = False Then Exit Select
                Dim from = Me
                c_mdiRun.RunF_Rech(CType(from, Object), idRech, "RECHFA_KUNDE")
                RefrefhAbrechnung(idRech)
                Me.bolChange = True
            Case Else
                ' Every other tab disables the buttons and tags bbiNeu with "NEW". Only the
                ' journal tab does further work here.
                EnableButtons(False)

                bbiNeu.Tag = "NEW"

                If xtcAuftrag.SelectedTabPage.Name = xtpJournale.Name Then

                    ' The default journal type is the first standard, allowed catalogue entry.
                    ' With no such entry, all three picker values are cleared.
                    Dim table As DataTable = C_Data.Table(" SELECT T_KAT_JOURNAL.ID,T_KAT_JOURNAL.KURZ, T_KAT_JOURNAL.LANG FROM T_KAT_JOURNAL WHERE T_KAT_JOURNAL.STANDART = 1 AND T_KAT_JOURNAL.UNZULASSIG=0 ")
                    If table.Rows.Count > 0 Then
                        uchKatJournal.ValueID = table.Rows(0).Item("ID").ToString
                        uchKatJournal.Value = table.Rows(0).Item("KURZ").ToString
                        uchKatJournal.ValueLong = table.Rows(0).Item("LANG").ToString
                    Else
                        uchKatJournal.ValueID = ""
                        uchKatJournal.Value = ""
                        uchKatJournal.ValueLong = ""
                    End If

                    ' Start date and time are set to now, and the end fields are emptied without
                    ' allowing null input. deBis_EditValueChanged is called by hand so anything
                    ' depending on the end date is updated for the empty value.
                    Dim d = New Date
                    d = Date.Now

                    deFrom.DateTime = d
                    teTimeFrom.Time = d
                    deTo.Text = ""
                    teTimeTo.Properties.AllowNullInput = DefaultBoolean.False
                    teTimeTo.EditValue = Nothing
                    teTimeTo.Properties.NullText = ""
                    teTimeTo.Text = ""
                    deBis_EditValueChanged(Nothing, Nothing)

                    uctBetreff.Value = ""
                    ucrNotiz.Value = ""

                    deTimeRemember.Text = ""
                    teTimeRemember.Properties.AllowNullInput = DefaultBoolean.False
                    teTimeRemember.EditValue = Nothing
                    teTimeRemember.Properties.NullText = ""

                    ID_Journal = 0

                    ' The journal row is inserted immediately; the procedure returns the new ID in
                    ' the first cell of the first row. The follow-up update fills the remaining
                    ' columns, with TIME_TO and DATUM_ANDERUNG set to the database server's
                    ' GETDATE().
                    Dim mySQL = "midetor_AUFTRAG_JOURNAL_INS"
                    With C_Data.Table(mySQL, {C_Data.ParBindInt32("pID_AUFTRAG_KOPF", IdAuftragKopf),
                                            C_Data.ParBindDateTime("pTIME_FROM", Date.Now),
                                            C_Data.ParBindInt32("pID_USERS", C_SharedData.ID_User),
                                            C_Data.ParBindDate("pDATUM", Date.Now)})
                        ID_Journal = .Rows(0).Item(0).ToString
                        C_Layout.ExecuteFormatSQL("AUFTRAG_JOURNAL", "ID", ID_Journal, {
                                                  {"TIME_TO", "GETDATE()"},
                                                  {"BETREFF", uctBetreff},
                                                  {"NOTIZ", ucrNotiz},
                                                  {"ID_T_KAT_JOURNAL", uchKatJournal},
                                                  {"ID_USERS_ANDERUNG", C_SharedData.ID_User},
                                                  {"DATUM_ANDERUNG", "GETDATE()"}})
                    End With

                    ' Puts the cursor on the start time so the user can adjust the new entry at
                    ' once.
                    C_Focus.SetFocus(Me, teTimeFrom)

                End If

        End Select
    End Sub

    Private Sub gvAbwicklungData_SelectionChanged(sender As Object, e As DevExpress.Data.SelectionChangedEventArgs) Handles gvAbwicklungData.SelectionChanged
        ' Add and Remove record single selection changes. They are ignored while bolLoad is set,
        ' so selections made during loading do not land in alChange.
        If e.Action = ComponentModel.CollectionChangeAction.Add OrElse e.Action = ComponentModel.CollectionChangeAction.Remove Then
            If Me.bolLoad Then
                Exit Sub
            End If
            ' A data row (handle 0 or more) adds one entry. A focused group row (negative handle)
            ' passes the change on to each of its children. Only children with non-negative
            ' handles are recorded, so nested group rows are skipped.
            If e.ControllerRow >= 0 Then
                Me.alChange.Add(New Object() {Me.rgAbwicklung.Properties.Items(Me.rgAbwicklung.SelectedIndex).Value, Me.gvAbwicklungData.GetRowCellValue(e.ControllerRow, "ID"), e.Action = ComponentModel.CollectionChangeAction.Add})
            ElseIf Me.gvAbwicklungData.FocusedRowHandle = e.ControllerRow Then
                For i As Integer = 0 To Me.gvAbwicklungData.GetChildRowCount(e.ControllerRow) - 1
                    Select Case e.Action
                        Case ComponentModel.CollectionChangeAction.Add
                            Me.gvAbwicklungData.SelectRow(Me.gvAbwicklungData.GetChildRowHandle(e.ControllerRow, i))
                        Case ComponentModel.CollectionChangeAction.Remove
                            Me.gvAbwicklungData.UnselectRow(Me.gvAbwicklungData.GetChildRowHandle(e.ControllerRow, i))
                    End Select
                    If Me.gvAbwicklungData.GetChildRowHandle(e.ControllerRow, i) >= 0 Then
                        Me.alChange.Add(New Object() {Me.rgAbwicklung.Properties.Items(Me.rgAbwicklung.SelectedIndex).Value, Me.gvAbwicklungData.GetRowCellValue(Me.gvAbwicklungData.GetChildRowHandle(e.ControllerRow, i), "ID"), e.Action = ComponentModel.CollectionChangeAction.Add})
                    End If
                Next
            End If
        ElseIf e.Action = ComponentModel.CollectionChangeAction.Refresh Then
            ' On Refresh, with save enabled and Shift held, every selected data row is marked as
            ' selected. An existing entry with the same radio value and ID gets its flag set to
            ' True; otherwise a new entry is appended.
            If Me.bbiSpeichern.Enabled And ModifierKeys = Keys.Shift Then
                Dim myObject = Me.rgAbwicklung.Properties.Items(Me.rgAbwicklung.SelectedIndex).Value
                For Each i As Integer In Me.gvAbwicklungData.GetSelectedRows
                    If i >= 0 Then
                        ' Prefixing "0" turns an empty ID into 0, while "15" becomes "015" and
                        ' converts to 15.
                        Dim myID As Integer = "0" & Me.gvAbwicklungData.GetRowCellValue(i, "ID").ToString
                        Dim bolFound As Boolean = False
                        For j As Integer = 0 To Me.alChange.Count - 1
                            If Me.alChange.Item(j)(0) = myObject AndAlso Me.alChange.Item(j)(1) = myID Then
                                Me.alChange.Item(j)(2) = True
                                bolFound = True
                                Exit For
                            End If
                        Next
                        If bolFound = False Then
                            Me.alChange.Add(New Object() {myObject, myID, True})
                        End If
                    End If
                Next
            End If

        End If

    End Sub


#End Region


End Class
