' Edits the header of one delivery notice, or of several at once, stored in BM_KOPF and
' BM_KOPF_FREE. Run sets the mode flags, fills the lookup lists (ValueData), loads the values
' (RefreshData) and chooses view or edit mode through EnableButtons. The button handlers call
' EnableButtons again to switch between the two modes. Saving writes both tables through
' ExecuteFormatSQL, filtered by NurGesetzte when alID holds IDs, then returns to view mode and
' reports the wizard step as completed. IDs must be assigned before Run, because Run, RefreshData
' and the save all read alID.Count.
Imports Microsoft.Data.SqlClient
Imports DevExpress.XtraEditors
Imports LanviVo
Imports DorlaVex

Partial Public Class ucKopfBM_edit
    Inherits BaseWizzardPage

    ''' <summary>
    ''' Chains to the parameterless constructor so that InitializeComponent has run before the
    ''' wizard flag is stored.
    ''' </summary>
    Public Sub New(pIsWizard As Boolean)
        Me.New()
        Me.isWizard = pIsWizard
    End Sub

    Public Sub New()
        Me.InitializeComponent()
    End Sub

    ''' <summary>
    ''' True only while a save started by the wizard's next-step event runs.
    ''' </summary>
    Public ReadOnly Property IsGoNextStepWizard As Boolean
        Get
            Return bolGoNextStepWizard
        End Get
    End Property

    ''' <summary>
    ''' Run resets this flag to False, and only a successful save sets it to True, so the caller can
    ''' tell whether the notice was stored.
    ''' </summary>
    Public ReadOnly Property IsChanged As Boolean
        Get
            Return bolChange
        End Get
    End Property

    Public ReadOnly Property IsEditing As Boolean
        Get
            ' Editing is read from the Close button, which is disabled for as long as editing lasts.
            Return Not Me.bbiClose.Enabled
        End Get
    End Property

    ''' <summary>
    ''' Set by the Weiter button before it closes the host form, and reset by each Run.
    ''' </summary>
    Public ReadOnly Property IsWeiter As Boolean
        Get
            Return bolWeiter
        End Get
    End Property

    ''' <summary>
    ''' The notices whose header is changed at once (series change, as ucKopf_edit.IDs for invoices); set before Run.
    ''' </summary>
    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>
    Public WriteOnly Property IDs As ArrayList
        Set(value As ArrayList)
            alID = value
        End Set
    End Property

    ''' <summary>
    ''' Loads the header of the notice (BM_KOPF) for viewing, or for editing when _bolEdit is set.
    ''' A new notice (_bolNew) gets the defaults in the fields that are still empty.
    ''' </summary>
    Public Sub Run(ByRef _ID_Kopf As Integer, _bolReadOnly As Boolean, _bolEdit As Boolean, _bolNew As Boolean)
        ' ByRef, but the parameter is only read here; the ID of a new notice reaches the caller
        ' through ID_BM_Kopf and ReturnValue after saving.
        Me.ID_BM_Kopf = _ID_Kopf
        bolReadOnly = _bolReadOnly
        bolChange = False
        bolNew = _bolNew
        bolWeiter = False
        bolLoad = False

        ValueData()
        ' Values are loaded in view mode, for a new notice, or for a series. A single existing
        ' notice opened directly for editing keeps whatever values the controls already hold.
        If (Not _bolEdit) Or bolNew Or alID.Count <> 0 Then RefreshData()

        If bolNew Then
            ' A new notice without a date gets the current date and time.
            If Me.ucdDatum.Value = "" Then Me.ucdDatum.Value = DateTime.Now
            If Me.uchACL.ValueID = "" Then
                ' Prefixing "0" keeps the SQL valid when the user's ACL is empty: an ACL of 12
                ' gives "ACL.ID = 012", which is 12, while an empty one gives "ACL.ID = 0".
                Dim table As DataTable = C_Data.Table("SELECT ACL.ID,ACL.KURZ,ACL.LANG FROM ACL WHERE ACL.ID = 0" & C_SharedData.ID_ACL)
                If table.Rows.Count > 0 Then
                    Me.uchACL.ValueID = table.Rows(0).Item("ID").ToString
                    Me.uchACL.Value = table.Rows(0).Item("KURZ").ToString
                    Me.uchACL.ValueLong = table.Rows(0).Item("LANG").ToString
                End If
                table = Nothing
            End If
            ' Runs after ValueData has loaded the slot lists, whose rows carry the _STANDART
            ' column.
            Me.uchRelTable1.ValueFillDefault()
            Me.uchRelTable2.ValueFillDefault()
            Me.uchRelTable3.ValueFillDefault()
            Me.uchRelTable4.ValueFillDefault()
            Me.uchRelTable5.ValueFillDefault()
        End If

        ' _bolEdit True opens the control in edit mode, and False opens it in view mode.
        EnableButtons(Not _bolEdit)
    End Sub

    Private Sub ValueData()
        Dim lngID_ACL As Integer

        ' The stored ACL of the notice limits the relation lists. A notice without a row, such as
        ' a new one with ID 0, leaves lngID_ACL at 0, and an empty ID_ACL becomes "0", which
        ' converts to 0.
        With C_Data.Table("SELECT ID_ACL FROM BM_KOPF WHERE ID = " & ID_BM_Kopf)
            If .Rows.Count > 0 Then lngID_ACL = "0" & .Rows(0)("ID_ACL").ToString
        End With

        C_Comm.uchSQL(uchACL, "SELECT ACL.ID,ACL.KURZ,ACL.LANG FROM ACL WHERE ACL.UNZULASSIG=0 ORDER BY ACL.KURZ")
        C_Comm.uchSQL(uchLieferart, "SELECT T_LIEFERART.ID,T_LIEFERART.KURZ,T_LIEFERART.LANG FROM T_LIEFERART WHERE ISNULL(T_LIEFERART.UNZULASSIG,0) = 0 ORDER BY T_LIEFERART.LDNR")
        C_Comm.uchSQL(uchHabart, "SELECT T_HABART.ID,T_HABART.KURZ,T_HABART.LANG FROM T_HABART WHERE ISNULL(T_HABART.UNZULASSIG,0) = 0 ORDER BY T_HABART.LDNR")

        ' Relation slots 1 to 5 list only the types configured for BM_KOPF at that position.
        Dim uchRel() As ObraBex.ucHelp = {uchRelTable1, uchRelTable2, uchRelTable3, uchRelTable4, uchRelTable5}
        ' Slot i + 1 matches EINST_REL_POS.POS, so uchRelTable1 gets position 1 and uchRelTable5
        ' gets position 5.
        For i As Integer = 0 To uchRel.Length - 1
            C_Comm.uchSQL(uchRel(i),
                   "SELECT T_RELTABLE.ID, T_RELTABLE.KURZ, T_RELTABLE.LANG , T_RELTABLE.BESCHREIBUNG , ISNULL(T_RELTABLE.STANDART,0) _STANDART " &
                   "FROM T_RELTABLE " &
                   "WHERE ISNULL(T_RELTABLE.UNZULASSIG,0)=0 " &
                   "AND T_RELTABLE.ID_T_RELTABLE_TYP IN(SELECT ID_T_RELTABLE_TYP FROM EINST_REL_POS WHERE MODUL = 'BM_KOPF' AND POS = " & (i + 1) & ")" & MidetorNGgen.C_Selection.ACL("T_RELTABLE", lngID_ACL) &
                   " ORDER BY T_RELTABLE.LDNR")
        Next
    End Sub

    Private Sub RefreshData()
        Dim table As DataTable
        Dim r As DataRow

        ' With an empty alID the notice's own ID is read, otherwise the first ID of the series.
        table = C_Data.Table("wfp_BM_KOPF_SEL", New SqlParameter() {C_Data.ParBindInt32("ID_BM_KOPF", If(alID.Count = 0, ID_BM_Kopf, alID(0)))})
        ' If the notice does not exist, all controls keep their current values.
        If table.Rows.Count = 0 Then Exit Sub
        r = table.Rows(0)
        ' With several notices (alID) the first one is shown; a column that differs in any other is left empty.
        For i As Integer = 1 To alID.Count - 1
            Dim dy As DataRow = C_Data.Table("wfp_BM_KOPF_SEL", New SqlParameter() {C_Data.ParBindInt32("ID_BM_KOPF", alID(i))}).Rows(0)
            For j As Integer = 0 To dy.Table.Columns.Count - 1
                ' Example: if two notices have KAUFNUMMER "A1" and "A2", that column becomes
                ' DBNull and uctKaufnummer shows empty. Because the save skips empty fields for a
                ' series, the differing values stay untouched.
                If dy(j).ToString <> r(j).ToString Then r(j) = DBNull.Value
            Next
        Next

        ' bolLoad is True only while the controls are being filled from the row.
        bolLoad = True
        Me.uctName.Value = r.Item("NAME").ToString
        Me.ucdDatum.Value = r.Item("DATUM")
        Me.uctKaufnummer.Value = r.Item("KAUFNUMMER").ToString
        Me.ucdAbfuhrVon.Value = r.Item("DATUM_ABFUHR_VON")
        Me.ucdAbfuhrBis.Value = r.Item("DATUM_ABFUHR_BIS")
        Me.ucrBemerkungIntern.Value = r.Item("BEMERKUNG_INTERN").ToString
        Me.ucrBemerkungExtern.Value = r.Item("BEMERKUNG_EXTERN").ToString

        SetHelp(uchACL, r, "ID_ACL", "ACL_KURZ", "ACL_LANG")
        SetHelp(uchLieferart, r, "ID_T_LIEFERART", "LIEFERART_KURZ", "LIEFERART_LANG")
        SetHelp(uchHabart, r, "ID_T_HABART", "HABART_KURZ", "HABART_LANG")
        SetHelp(uchAdrTransponter, r, "ID_ADR_TRANS", "ADR_TRANS_NUMMER", "ADR_TRANS_KURZBEZEICHNUNG")
        SetHelp(uchAdrAnsprechPartner, r, "ID_ADR_ANSPP", "ADR_ANSPP_NUMMER", "ADR_ANSPP_KURZBEZEICHNUNG")
        SetHelp(uchAdrAnsppLiefer, r, "ID_ADR_ANSPP_LIEFER", "ADR_ANSPP_LIEFER_NUMMER", "ADR_ANSPP_LIEFER_KURZBEZEICHNUNG")

        '--- freie felder
        Dim ucd() As ObraBex.ucDate = {ucdFreiDatum1, ucdFreiDatum2, ucdFreiDatum3, ucdFreiDatum4, ucdFreiDatum5}
        Dim uct() As ObraBex.ucText = {uctFreiText1, uctFreiText2, uctFreiText3, uctFreiText4, uctFreiText5}
        Dim ucn() As ObraBex.ucNumber = {ucnFreiNum1, ucnFreiNum2, ucnFreiNum3, ucnFreiNum4, ucnFreiNum5}
        Dim ucc() As ObraBex.ucCheckbox = {uccFreiCheck1, uccFreiCheck2, uccFreiCheck3, uccFreiCheck4, uccFreiCheck5}
        Dim uch() As ObraBex.ucHelp = {uchRelTable1, uchRelTable2, uchRelTable3, uchRelTable4, uchRelTable5}
        ' Columns are numbered 1 to 5 and the arrays are indexed from 0, so i = 3 fills
        ' ucdFreiDatum3 from FREIDATUM3 and uchRelTable3 from T_RELTABLE3_ID/_KURZ/_LANG.
        For i As Integer = 1 To 5
            ucd(i - 1).Value = r.Item("FREIDATUM" & i)
            uct(i - 1).Value = r.Item("FREITEXT" & i).ToString
            ucn(i - 1).Value = r.Item("FREINUM" & i).ToString
            ' The checkbox is ticked for "1" and for "True" in any case; DBNull, "0" and "False"
            ' leave it unticked.
            ucc(i - 1).ValueChecked = (r.Item("FREICHECK" & i).ToString = "1" OrElse r.Item("FREICHECK" & i).ToString.Equals("True", StringComparison.OrdinalIgnoreCase))
            SetHelp(uch(i - 1), r, "T_RELTABLE" & i & "_ID", "T_RELTABLE" & i & "_KURZ", "T_RELTABLE" & i & "_LANG")
        Next
        bolLoad = False
    End Sub

    ''' <summary>
    ''' Copies the ID, short text and long text columns into a lookup control; DBNull becomes ""
    ''' through ToString.
    ''' </summary>
    Private Shared Sub SetHelp(uc As ObraBex.ucHelp, r As DataRow, idCol As String, kurzCol As String, langCol As String)
        uc.ValueID = r.Item(idCol).ToString
        uc.Value = r.Item(kurzCol).ToString
        uc.ValueLong = r.Item(langCol).ToString
    End Sub

    ''' <summary>
    ''' Value True is view mode and False is edit mode. The form fields are enabled only in edit
    ''' mode, while Save and Cancel are enabled only there.
    ''' </summary>
    Private Sub EnableButtons(ByVal Value As Boolean)

        JalviVia.C_Layout.EnabledGroupBoxDX(Not Value, gcForm)

        ' Edit is offered only in view mode and only when the control was not opened read-only.
        Me.bbiBearbeiten.Enabled = Not Me.bolReadOnly And Value
        Me.bbiSpeichern.Enabled = Not Value
        Me.bbiAbbrechen.Enabled = Not Value

        Me.bbiInfo.Enabled = Value
        ' IsEditing is derived from this button.
        Me.bbiClose.Enabled = Value
        Me.bbiWeiter.Enabled = Value
        ' Weiter is shown only for a new notice and Close only for an existing one.
        Me.bbiWeiter.Visibility = CInt(IIf(bolNew, DevExpress.XtraBars.BarItemVisibility.Always, DevExpress.XtraBars.BarItemVisibility.Never))
        Me.bbiClose.Visibility = CInt(IIf(bolNew, DevExpress.XtraBars.BarItemVisibility.Never, DevExpress.XtraBars.BarItemVisibility.Always))

        ' The documents group belongs to the documents tab of a saved notice.
        Me.rpgDokumenten.Visible = xtcKopf.SelectedTabPage Is xtpKopfDoc And ID_BM_Kopf <> 0

        ' The Close group is hidden when the control is hosted in a wizard.
        Me.rpgClose.Visible = Not Me.isWizard
        ' InEditMode follows Save, so it is True exactly in edit mode.
        Me.InEditMode = Me.bbiSpeichern.Enabled

        ' In view mode the focus goes to the main control, and in edit mode to the name field.
        If Value Then
            Me.gcMain.Focus()
        Else
            Me.uctName.Focus()
        End If
    End Sub

    Private Sub bbiBearbeiten_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiBearbeiten.ItemClick
        EnableButtons(False)
        uctName.Focus()
    End Sub

    Private Sub bbiAbbrechen_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAbbrechen.ItemClick
        ' In a wizard, Cancel closes the host form without saving, and bolWeiter stays False.
        If isWizard = True Then
            CType(ParentForm, XtraForm).Close()
            Exit Sub
        End If

        ' A new notice asks for confirmation before closing. An existing one reloads from the
        ' database, which discards edits.
        If bolNew Then
            ' Only the answer Yes closes the form; otherwise the new notice stays in edit mode.
            If C_MssgBox.Meldung("SI-BM-01{}", ucMssgBoxTyp.JaNein, "", "") = vbYes Then
                CType(ParentForm, XtraForm).Close()
            End If
        Else
            ' Reloading before switching to view mode replaces every edited value with the stored
            ' one.
            RefreshData()
            EnableButtons(True)
        End If
    End Sub

    Private Sub bbiSpeichern_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiSpeichern.ItemClick
        ' Neither table is written unless the required-field check passes (not checked for several notices, as in ucKopf_edit).
        If alID.Count > 1 OrElse LanviVo.C_Layout.RequiredCheckDX("", gcForm) Then
            ' Several notices (alID) are updated together: IN list of their IDs; a new notice's ID comes back in strID.
            Dim strID As String = If(alID.Count = 0, CStr(ID_BM_Kopf), Join(alID.ToArray, ","))
            ' For a series, NAME gets an empty column name so that each notice keeps its own name.
            ' The change user and GETDATE() are plain values, which NurGesetzte never blanks, so
            ' they are written for every notice.
            LanviVo.C_Layout.ExecuteFormatSQL("BM_KOPF", "ID", strID, NurGesetzte(
                                      New Object(,) _
                                      {{"ID_USERS_ANDERUNG", C_SharedData.ID_User},
                                       {"DATUM_ANDERUNG", "GETDATE()"},
                                       {IIf(alID.Count = 0, "NAME", ""), uctName},
                                       {"DATUM", ucdDatum},
                                       {"KAUFNUMMER", uctKaufnummer},
                                       {"DATUM_ABFUHR_VON", ucdAbfuhrVon},
                                       {"DATUM_ABFUHR_BIS", ucdAbfuhrBis},
                                       {"ID_ACL", uchACL},
                                       {"ID_T_LIEFERART", uchLieferart},
                                       {"ID_T_HABART", uchHabart},
                                       {"ID_ADR_TRANS", uchAdrTransponter},
                                       {"ID_ADR_ANSPP", uchAdrAnsprechPartner},
                                       {"ID_ADR_ANSPP_LIEFER", uchAdrAnsppLiefer},
                                       {"BEMERKUNG_INTERN", ucrBemerkungIntern},
                                       {"BEMERKUNG_EXTERN", ucrBemerkungExtern}}))
            ' Only a single notice takes over the ID from strID; a series keeps its IDs in alID.
            If alID.Count = 0 Then ID_BM_Kopf = strID

            ' The free fields and relation slots are in a separate table keyed by ID_BM_KOPF.
            LanviVo.C_Layout.ExecuteFormatSQL("BM_KOPF_FREE", "ID_BM_KOPF", strID, NurGesetzte(
                                      New Object(,) _
                                      {{"FREIDATUM1", ucdFreiDatum1}, {"FREIDATUM2", ucdFreiDatum2}, {"FREIDATUM3", ucdFreiDatum3}, {"FREIDATUM4", ucdFreiDatum4}, {"FREIDATUM5", ucdFreiDatum5},
                                       {"FREITEXT1", uctFreiText1}, {"FREITEXT2", uctFreiText2}, {"FREITEXT3", uctFreiText3}, {"FREITEXT4", uctFreiText4}, {"FREITEXT5", uctFreiText5},
                                       {"FREINUM1", ucnFreiNum1}, {"FREINUM2", ucnFreiNum2}, {"FREINUM3", ucnFreiNum3}, {"FREINUM4", ucnFreiNum4}, {"FREINUM5", ucnFreiNum5},
                                       {"FREICHECK1", uccFreiCheck1}, {"FREICHECK2", uccFreiCheck2}, {"FREICHECK3", uccFreiCheck3}, {"FREICHECK4", uccFreiCheck4}, {"FREICHECK5", uccFreiCheck5},
                                       {"ID_T_RELTABLE1", uchRelTable1}, {"ID_T_RELTABLE2", uchRelTable2}, {"ID_T_RELTABLE3", uchRelTable3}, {"ID_T_RELTABLE4", uchRelTable4}, {"ID_T_RELTABLE5", uchRelTable5}}))

            ' The return value and change flag tell the caller that the notice was saved.
            ReturnValue = ID_BM_Kopf
            ' Flag, buttons and event follow in this order, so that handlers of the step event see
            ' the control already in view mode with IsChanged True.
            bolChange = True
            EnableButtons(True)
            OnWizzardStepCompleted(Me, True)
        End If
    End Sub

    ''' <summary>
    ''' With several notices (alID) a field left empty is not written (its column name is cleared) and a checkbox only
    ''' when ticked, as in ucKopf_edit; for one notice the fields pass unchanged.
    ''' </summary>
    Private Function NurGesetzte(fields As Object(,)) As Object(,)
        ' With an empty alID the upper bound is -1 and the loop never runs. With one or more IDs,
        ' each row is checked, e.g. an empty FREITEXT2 gets column name "", so that column is not
        ' written.
        For i As Integer = 0 To If(alID.Count = 0, -1, fields.GetUpperBound(0))
            Dim uc As Object = fields(i, 1)
            If TypeOf uc Is ObraBex.ucCheckbox Then
                ' For a series an unticked checkbox is skipped, so it cannot clear a ticked value
                ' on other notices.
                If Not uc.ValueChecked Then fields(i, 0) = ""
            ElseIf TypeOf uc Is ObraBex.ucHelp Then
                If uc.ValueID = "" Then fields(i, 0) = ""
            ElseIf TypeOf uc Is Control AndAlso uc.Value = "" Then
                fields(i, 0) = ""
            End If
        Next
        Return fields
    End Function

    '3  Next Step (Save and Next)
    Private Sub ucKopfBM_edit_OnGoNextStepWizard() Handles Me.OnGoNextStepWizard
        ' PerformClick runs the save handler before the flag is reset, so IsGoNextStepWizard reads
        ' True only during that save.
        bolGoNextStepWizard = True
        bbiSpeichern.PerformClick()
        bolGoNextStepWizard = False
    End Sub

    Private Sub xtcKopf_Click(sender As Object, e As EventArgs) Handles xtcKopf.Click
        ' Clicking a tab keeps the current mode and re-evaluates the buttons, so the documents
        ' group follows the selected tab.
        EnableButtons(Not bbiSpeichern.Enabled)
    End Sub

    Private Sub uchHabart_ValueChanged() Handles uchHabart.ValueChanged

    End Sub

#Region "Ansprechpartner"
    Private Sub uchAdrAnsprechPartner_ValueChanged() Handles uchAdrAnsprechPartner.ValueChanged

    End Sub

    ''' <summary>
    ''' Follows the ACL currently chosen in uchACL; an empty ACL gives "ACL.ID = 0".
    ''' </summary>
    Private Sub uchAdrAnsprechPartner_ValueDataSource() Handles uchAdrAnsprechPartner.ValueDataSource
        ' Contacts (ADR_ANSPRECH) of the address of the notice's ACL organisation.
        C_Comm.uchSQL(uchAdrAnsprechPartner, "SELECT ADR.ID, ADR.NUMMER, ADR.KURZBEZEICHNUNG FROM ADR WHERE ADR.UNZULASSIG = 0" &
                " AND ADR.ID IN (SELECT ADR_ANSPRECH.ID_ADR_ANSPP FROM ADR_ANSPRECH WHERE ADR_ANSPRECH.ID_ADR IN (SELECT ID_ADR FROM ACL WHERE ACL.ID = 0" & uchACL.ValueID & "))" &
                " ORDER BY ADR.NUMMER, ADR.KURZBEZEICHNUNG")
    End Sub

    Private Sub uchAdrAnsprechPartner_ValuePressCtrl() Handles uchAdrAnsprechPartner.ValuePressCtrl
        Dim frm As New CalneRio.F_Adresse_Suchen
        ' CInt("0" & ValueID) turns an empty ACL into 0 and "15" into 15. ValuePressCtrlOK is set
        ' only when the search form returns True.
        If frm.Run(uchAdrAnsprechPartner.ValueID, "ADR_HELP", CInt("0" & uchACL.ValueID)) Then uchAdrAnsprechPartner.ValuePressCtrlOK = "ID"
        frm.Dispose()
    End Sub
#End Region

#Region "Spediteur"
    Private Sub uchAdrTransponter_ValueChanged() Handles uchAdrTransponter.ValueChanged

    End Sub

    Private Sub uchAdrTransponter_ValueDataSource() Handles uchAdrTransponter.ValueDataSource
        Dim Adr As String = ""
        Dim Where As String = ""
        ' The FROM part and the condition for ADR_HELP, limited by the chosen ACL, come from
        ' MainFromWhere; WHERE is appended only when the condition is not empty.
        MidetorNGgen.C_Selection.MainFromWhere("ADR_HELP", Adr, Where, CInt("0" & uchACL.ValueID))
        C_Comm.uchSQL(uchAdrTransponter, "SELECT ADR.ID, ADR.NUMMER, ADR.KURZBEZEICHNUNG FROM " & Adr & IIf(Where = "", "", " WHERE " & Where))
    End Sub

    Private Sub uchAdrTransponter_ValuePressCtrl() Handles uchAdrTransponter.ValuePressCtrl
        Dim frm As New CalneRio.F_Adresse_Suchen
        If frm.Run(uchAdrTransponter.ValueID, "ADR_HELP", CInt("0" & uchACL.ValueID)) Then uchAdrTransponter.ValuePressCtrlOK = "ID"
        frm.Dispose()
    End Sub
#End Region

End Class
