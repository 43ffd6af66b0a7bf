' Applies one set of field values to every record whose ID is listed in the temp table #tmp_Ander.
' Run fills and unlocks the fields, then opens the field chooser, and shows the dialog only if
' that choice is confirmed. It returns bolChange, which DoSerienAnderung sets once statements from
' GenUpdSQL have run. After the update, DoSerienAnderung processes each selected ID and saves it
' through save_JALVEVIA_Data when CustPrufungOnSave allows. ValueDataRelated fills the contract
' and wood-type helpers only when all selected records share one value.
Imports LanviVo
Imports CalbeTra
Imports JalviVia
Imports MidetorLocCore
Imports DorlaVex
Imports CalneRio
Imports SoltaRo
Imports DorlaVex.C_Data
Imports JalviVia.C_Layout
Imports LanviVo.C_Layout
Imports LanviVo.C_MssgBox
Imports WfpLocCore.C_Loc
Imports ObneZo.C_BririvoAnlieferbestatig
Imports ObneZo.C_LogistikJALVEVIA_Comm
Partial Public Class F_BRIRIVO_Anliefer_Anderung
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private WithEvents badcHABAnderungDx As DevExpress.XtraBars.BarAndDockingController
    Private WithEvents pmExport As DevExpress.XtraBars.PopupMenu

    Public Function Run() As Boolean
        Dim bolRC As Boolean = False

        ' #tmp_Ander must already hold the selected IDs, because its row count fills the IN-HE-08
        ' placeholder in the status caption.
        bsiInfo.Caption = MeldungText("IN-HE-08{" & Table("SELECT COUNT(ID) CNT FROM #tmp_Ander ").Rows(0).Item(0) & "}")

        LoadFormStrings(ucALB, "ucBRIRIVO_ControlsALB", True)
        LoadFormStrings(Me, True)

        Dim C_Action As New C_FormAction(Me)
        C_Action.InitCustomActionMenu()


        ValueData()
        EnableButtons(True)
        FillFields()
        LockFields(False)
        ' If the chooser is not confirmed, the dialog never opens and Run returns whatever
        ' bolChange holds at this point.
        If ShowFieldChooser() = True Then
            C_Position.LoadFormDX(Me)
            ShowDialog()
        End If

        bolRC = bolChange
        Return (bolRC)
    End Function

    Private Sub EnableButtons(pValue As Boolean)

        ' Both group boxes are enabled whatever pValue is, so only the close button and the
        ' special actions follow the argument.
        EnabledGroupBoxDX(True, ucALB.gcControls1)
        EnabledGroupBoxDX(True, ucALB.gcControls2)

        bbiClose.Enabled = pValue

        ' Each link is cast to BarButtonItemLink, so a link of any other type in
        ' rpgSpecialAktionen would raise InvalidCastException.
        For p = 0 To rpgSpecialAktionen.ItemLinks.Count - 1
            CType(rpgSpecialAktionen.ItemLinks.Item(p), DevExpress.XtraBars.BarButtonItemLink).Item.Enabled = pValue
        Next

    End Sub

    Private Sub ValueData()

        ucALB.ValueData()
        ValueDataRelated()

    End Sub

    Public Sub ValueDataRelated()

        ' Or does not short-circuit, so both conditions are evaluated, and a locked or empty
        ' contract helper is refilled from the selection.
        If _
            ucALB.uchVertragKV.ValueLock = True Or ucALB.uchVertragKV.Value = "" Then
            Dim dtTest As DataTable = Table("SELECT DISTINCT ANLIEFERBESTAETIGUNG.ID_VERTRAG_KOPF,VERTRAG_KOPF.NUMMER FROM ANLIEFERBESTAETIGUNG LEFT JOIN VERTRAG_KOPF ON VERTRAG_KOPF.ID = ANLIEFERBESTAETIGUNG.ID_VERTRAG_KOPF WHERE ANLIEFERBESTAETIGUNG.ID IN (SELECT ID FROM #tmp_Ander)")
            ' Only a single distinct value is taken over. For example, five records on the same
            ' contract give one row, while two contracts give two rows and clear the helper. An
            ' empty temp table also clears it. Because of the LEFT JOIN, records without a
            ' contract still form a row of their own.
            If dtTest.Rows.Count = 1 Then
                ucALB.uchVertragKV.ValueID = dtTest.Rows(0)("ID_VERTRAG_KOPF").ToString
                ucALB.uchVertragKV.Value = dtTest.Rows(0)("NUMMER").ToString
            Else
                ucALB.uchVertragKV.ValueID = ""
                ucALB.uchVertragKV.Value = ""
                ucALB.uchVertragKV.ValueLong = ""
            End If
            dtTest = Nothing
        End If

        If _
            ucALB.uchHolzsorte.ValueLock = True Or ucALB.uchHolzsorte.Value = "" Then
            Dim dtTest As DataTable = Table("SELECT DISTINCT ANLIEFERBESTAETIGUNG.ID_T_HOLZSORTE,T_HOLZSORTE.KURZ, T_HOLZSORTE.LANG FROM ANLIEFERBESTAETIGUNG LEFT JOIN T_HOLZSORTE ON T_HOLZSORTE.ID = ANLIEFERBESTAETIGUNG.ID_T_HOLZSORTE WHERE ANLIEFERBESTAETIGUNG.ID IN (SELECT ID FROM #tmp_Ander)")
            If dtTest.Rows.Count = 1 Then
                ucALB.uchHolzsorte.ValueID = dtTest.Rows(0)("ID_T_HOLZSORTE").ToString
                ucALB.uchHolzsorte.Value = dtTest.Rows(0)("KURZ").ToString
                ucALB.uchHolzsorte.ValueLong = dtTest.Rows(0)("LANG").ToString
            Else
                ucALB.uchHolzsorte.ValueID = ""
                ucALB.uchHolzsorte.Value = ""
                ucALB.uchHolzsorte.ValueLong = ""
            End If
            dtTest = Nothing
        End If

        ' These two helpers are re-checked after the contract and wood-type values above may have
        ' changed.
        ucALB.uchGKL.ValueCheck()
        ucALB.uchHolzart.ValueCheck()
    End Sub

    Private Sub F_Anderung_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Stores the layout that LoadFormDX restores in Run.
        C_Position.SaveFormDX(Me)
    End Sub

    Private Sub bbiAuswahlFields_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAuswahlFields.ItemClick
        ShowFieldChooser()
    End Sub

    Private Sub bbiLoschenAlles_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiLoschenAlles.ItemClick
        LockFields(True)
    End Sub

    Private Sub bbiAbfrageAnzeigen_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAbfrageAnzeigen.ItemClick

        Dim arlSQL As ArrayList = GenUpdSQL()
        Dim strSQL As String = ""
        For i = 0 To arlSQL.Count - 1
            ' Every statement ends with a newline and every statement after the first starts with
            ' one, so the shown statements are separated by a blank line.
            strSQL = strSQL & IIf(strSQL = "", "", vbNewLine) & arlSQL(i) & vbNewLine
        Next

        If strSQL = "" Then strSQL = "Keine Felder."

        ucMssgBox(strSQL, ucMssgBoxTyp.Information, "", "")

    End Sub

    Private Sub bbiSerienAnderung_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiSerienAnderung.ItemClick
        DoSerienAnderung(False)
    End Sub

    Private Sub bbiSerienAnderungSend_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiSerienAnderungSend.ItemClick
        DoSerienAnderung(True)
    End Sub

    Private Function DoSerienAnderung(bolSend As Boolean) As Boolean
        ' Both required-field checks must pass before any SQL runs; otherwise nothing is changed
        ' and False is returned.
        If RequiredCheckDX("", ucALB.gcControls1) = False Then Return (False)
        If RequiredCheckDX("", ucALB.gcControls2) = False Then Return (False)
        Dim arlSQL As ArrayList = GenUpdSQL()
        ' -1 means "not yet counted", and it is replaced only once, after the first statement that
        ' updates ANLIEFERBESTAETIGUNG. With [UPDATE X, UPDATE ANLIEFERBESTAETIGUNG a, UPDATE
        ' ANLIEFERBESTAETIGUNG b], the count is taken after a, and b does not recount.
        Dim intCount As Integer = -1     'first counting
        Dim dtTransporteur As DataTable = Nothing
        For i = 0 To arlSQL.Count - 1
            If ucALB.uchTransporteur.ValueLock = False Then
                ' This is loaded once, before the first statement executes, so it holds the
                ' transporter IDs (null as 0) as they were before the update.
                If IsNothing(dtTransporteur) = True Then dtTransporteur = Table("SELECT ANLIEFERBESTAETIGUNG.ID,ISNULL(ANLIEFERBESTAETIGUNG.ID_ADR_TRANSPORTER,0) AS ID_ADR_TRANSPORTER FROM ANLIEFERBESTAETIGUNG WHERE ID IN (SELECT ID FROM #tmp_Ander)")
            End If
            ExecuteSQL(arlSQL(i))
            If intCount = -1 Then
                ' The match is made on upper-cased text that includes the trailing space, so the
                ' table name must be followed by a space.
                If InStr(arlSQL(i).ToString.ToUpper, "UPDATE ANLIEFERBESTAETIGUNG ") <> 0 Then       'first counting
                    ' This counts the distinct selected IDs that exist in ANLIEFERBESTAETIGUNG,
                    ' not the rows reported as affected.
                    intCount =
                        CType(
                            Table("SELECT COUNT(DISTINCT ID) FROM ANLIEFERBESTAETIGUNG WHERE ID IN (SELECT ID FROM #tmp_Ander)").
                                Rows(0)(0), Integer)
                End If
            End If

        Next

        ' An empty statement list skips all per-record work and leaves bolChange untouched.
        If arlSQL.Count > 0 Then
            bolChange = True
            Dim dtIds As DataTable = Table("SELECT ID FROM #tmp_Ander")
            For i As Integer = 0 To dtIds.Rows.Count - 1
                Dim intID As Integer = CType(dtIds.Rows(i)("ID"), Integer)
                CustUpdOnSerienanderung(intID, JalveviaType.Anlieferung.Table)
                ' Only records whose check returns 1 or more are saved. Their status is Storniert
                ' if IsStorniertAnlieferung says so, otherwise InBearbeitung, so the initializer
                ' below is always overwritten.
                If CustPrufungOnSave(intID) >= 1 Then
                    Dim intStatus As Integer = eAnlieferStatus.InBearbeitungAnlieferung

                    If IsStorniertAnlieferung(intID) = True Then
                        intStatus = eAnlieferStatus.StorniertAnlieferung
                    Else
                        intStatus = eAnlieferStatus.InBearbeitungAnlieferung
                    End If
                    ' The extra True argument makes save_JALVEVIA_Data also send the record on.
                    If bolSend = True Then
                        save_JALVEVIA_Data(Me, intID, CStr(intStatus), True)
                    Else
                        save_JALVEVIA_Data(Me, intID, CStr(intStatus))
                    End If
                End If
            Next
            dtIds = Nothing
        End If

        ' If no ANLIEFERBESTAETIGUNG update ran, the message reports 0.
        If intCount = -1 Then intCount = 0


        Meldung("IN-G1-20{" & intCount & "}", ucMssgBoxTyp.Information, "", "")
        ' The helpers are refreshed so they reflect the values just written.
        ValueDataRelated()
        Return True
    End Function





    Private Function ShowFieldChooser() As Boolean
        Dim bolRC As Boolean = False
        Dim C_SISSBConfig As ModuleConfig = Special_ComboTypFill()
        Dim C_FieldAuswahl = New CalneRio.F_ColumnSelect
        ' arlUnlockFileds and the config built from arlFields are handed to the chooser; on
        ' confirmation the fields are unlocked and the buttons enabled.
        If C_FieldAuswahl.Run("ANLIEFERBESTAETIGUNG", arlUnlockFileds, C_SISSBConfig, MeldungText("IN-G1-19"), MeldungText("IN-AD-05")) = True Then
            bolRC = True
            LockFields(False)
            EnableButtons(True)
        End If
        ' The chooser is disposed whether or not the choice was confirmed.
        C_FieldAuswahl.Dispose()
        Return (bolRC)
    End Function


    Private Function Special_ComboTypFill() As ModuleConfig

        Dim C_MSSB As New ModuleConfig With {.ModuleTag = "ANLIEFERBESTAETIGUNG"}

        ' Each arlFields entry carries the control at index 0, the group at index 1 and the column
        ' key at index 3. The caption source depends on the control's type name: the six listed
        ' types use ValueCaption, TimeEdit adds no column, a CheckedListBoxItem uses Value.name
        ' and a DataRow uses T_KAT_ADRESS_LANG. Any other type shows "ERROR" and is left out.
        For T = 0 To arlFields.Count - 1
            Select Case arlFields(T)(0).GetType.FullName
                Case _
                    "ObraBex.ucText",
                    "ObraBex.ucRTF",
                    "ObraBex.ucHelp",
                    "ObraBex.ucDate",
                    "ObraBex.ucCheckbox",
                    "ObraBex.ucNumber"
                    C_MSSB.AddColumn(New ModuleConfigColumn(arlFields(T)(3), arlFields(T)(0).ValueCaption) With
                                     {.Group = arlFields(T)(1)})
                Case "DevExpress.XtraEditors.TimeEdit"
                Case "DevExpress.XtraEditors.Controls.CheckedListBoxItem"
                    C_MSSB.AddColumn(New ModuleConfigColumn(arlFields(T)(3), CType(arlFields(T)(0), DevExpress.XtraEditors.Controls.CheckedListBoxItem).Value.name) With
                                     {.Group = arlFields(T)(1)})
                Case "System.Data.DataRow"
                    C_MSSB.AddColumn(New ModuleConfigColumn(arlFields(T)(3), CType(arlFields(T)(0), DataRow)("T_KAT_ADRESS_LANG")) With
                                     {.Group = arlFields(T)(1)})
                Case Else
                    MsgBox("ERROR")
            End Select
        Next

        Return (C_MSSB)

    End Function


End Class
