' Lets the user change chosen fields on every BEREITSMELDUNG row whose ID is in the temp table
' #tmp_Ander in one pass. Run loads localized texts, fills the ucBM controls, then opens a field
' chooser, and only shows the form if the user confirms it. DoSerienAnderung runs the UPDATE
' statements from GenUpdSQL, then handles each affected ID with follow-up hooks. ValueDataRelated
' pre-fills contract and wood-type fields when all selected rows agree. The form's saved position
' is loaded before showing and saved on closing.
Imports DevExpress.XtraBars
Imports LanviVo
Imports CalbeTra
Imports JalviVia
Imports WfpComm_BestandeAuflistung
Imports DorlaVex
Imports WfpLocCore
Imports SoltaRo
Imports CalneRio
Imports JaldeRio
Imports DorlaVex.C_Data

Partial Public Class F_BRIRIVO_BM_Anderung
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private WithEvents badcHABAnderungDx As DevExpress.XtraBars.BarAndDockingController
    Private WithEvents pmExport As DevExpress.XtraBars.PopupMenu

    Function Run() As Boolean

        Dim bolActionOK As Boolean = False

        ' The status caption gets the number of IDs in #tmp_Ander, so that temp table must already
        ' exist on the connection before Run is called.
        bsiInfo.Caption = C_Loc.MeldungText("IN-HE-08{" & Table("SELECT COUNT(ID) CNT FROM #tmp_Ander ").Rows(0).Item(0) & "}")

        C_Loc.LoadFormStrings(ucBM, "ucBRIRIVO_ControlsBM", True)
        C_Loc.LoadFormStrings(Me, True)

        Dim oForm As New C_FormAction(Me)
        oForm.InitCustomActionMenu()

        ValueData()
        EnableButtons(True)
        FillFields()
        LockFields(False)

        ' If the chooser is cancelled the dialog never opens and Run returns bolChange unchanged.
        If ShowFieldChooser() Then
            C_Position.LoadFormDX(Me)
            Me.ShowDialog()
        End If

        Return bolChange

    End Function

    ''' <summary>
    ''' Both control groups are always enabled whatever pValue is; only the close button and the
    ''' items in rpgSpecialAktionen follow pValue.
    ''' </summary>
    Private Sub EnableButtons(ByVal pValue As Boolean)


        JalviVia.C_Layout.EnabledGroupBoxDX(True, ucBM.gcControls1)
        JalviVia.C_Layout.EnabledGroupBoxDX(True, ucBM.gcControls2)

        bbiClose.Enabled = pValue


        ' Each link in the special-actions group is cast to BarButtonItemLink, so this loop
        ' expects that group to hold button links.
        For i As Integer = 0 To rpgSpecialAktionen.ItemLinks.Count - 1
            CType(rpgSpecialAktionen.ItemLinks(i), BarButtonItemLink).Item.Enabled = pValue
        Next


    End Sub

    Private Sub ValueData()

        ucBM.ValueData()
        ValueDataRelated()

    End Sub

    ''' <summary>
    ''' Called after the first fill and again after every bulk change, so the pre-filled values
    ''' match the rows as they stand after the update.
    ''' </summary>
    Public Sub ValueDataRelated()


        ' Runs only when the contract field is locked (not chosen for change) or still empty, so a
        ' value the user typed is not overwritten.
        If ucBM.uchVertragKV.ValueLock = True Or ucBM.uchVertragKV.Value = "" Then

            Dim tblData As DataTable


            tblData = C_Data.Table("SELECT DISTINCT " & _
                                      "BEREITSMELDUNG.ID_VERTRAG_KOPF," & _
                                      "VERTRAG_KOPF.NUMMER " & _
                            "FROM BEREITSMELDUNG " & _
                                        "LEFT JOIN VERTRAG_KOPF ON VERTRAG_KOPF.ID = BEREITSMELDUNG.ID_VERTRAG_KOPF " & _
                            "WHERE BEREITSMELDUNG.ID IN (SELECT ID FROM #tmp_Ander)")

            ' DISTINCT yields one row only when every selected record has the same contract, e.g.
            ' three records all on contract 7 give one row and the field shows it; two different
            ' contracts give two rows and the field is cleared.
            If tblData.Rows.Count = 1 Then
                ucBM.uchVertragKV.ValueID = tblData.Rows(0).Item("ID_VERTRAG_KOPF").ToString
                ucBM.uchVertragKV.Value = tblData.Rows(0).Item("NUMMER").ToString
            Else
                ucBM.uchVertragKV.ValueID = ""
                ucBM.uchVertragKV.Value = ""
                ucBM.uchVertragKV.ValueLong = ""
            End If

            tblData = Nothing

        End If

        ' Same rule as the contract block: one shared wood type among the selected records fills
        ' code and long text, otherwise all three parts are cleared.
        If ucBM.uchHolzsorte.ValueLock = True Or ucBM.uchHolzsorte.Value = "" Then

            Dim tblData As DataTable


            tblData = C_Data.Table("SELECT DISTINCT " & _
                                      "BEREITSMELDUNG.ID_T_HOLZSORTE," & _
                                      "T_HOLZSORTE.KURZ, " & _
                                      "T_HOLZSORTE.LANG " & _
                            "FROM BEREITSMELDUNG " & _
                                        "LEFT JOIN T_HOLZSORTE ON T_HOLZSORTE.ID = BEREITSMELDUNG.ID_T_HOLZSORTE " & _
                            "WHERE BEREITSMELDUNG.ID IN (SELECT ID FROM #tmp_Ander)")

            If tblData.Rows.Count = 1 Then
                ucBM.uchHolzsorte.ValueID = tblData.Rows(0).Item("ID_T_HOLZSORTE").ToString
                ucBM.uchHolzsorte.Value = tblData.Rows(0).Item("KURZ").ToString
                ucBM.uchHolzsorte.ValueLong = tblData.Rows(0).Item("LANG").ToString
            Else
                ucBM.uchHolzsorte.ValueID = ""
                ucBM.uchHolzsorte.Value = ""
                ucBM.uchHolzsorte.ValueLong = ""
            End If

            tblData = Nothing

        End If

        ucBM.uchGKL.ValueCheck()
        ucBM.uchHolzart.ValueCheck()

    End Sub

    ''' <summary>
    ''' Saves the form position on every close, the counterpart of C_Position.LoadFormDX in Run.
    ''' </summary>
    Private Sub F_Anderung_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

        C_Position.SaveFormDX(Me)

    End Sub

    Private Sub bbiAuswahlFields_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiAuswahlFields.ItemClick
        ShowFieldChooser()
    End Sub

    Private Sub bbiLoschenAlles_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiLoschenAlles.ItemClick
        LockFields(True)
    End Sub

    ''' <summary>
    ''' Shows the statements GenUpdSQL would run without executing them; two statements A and B
    ''' appear as A, a blank line, then B.
    ''' </summary>
    Private Sub bbiAbfrageAnzeigen_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiAbfrageAnzeigen.ItemClick

        Dim arlSQL As ArrayList = GenUpdSQL()
        Dim strMssg As String

        strMssg = ""

        For i As Integer = 0 To arlSQL.Count - 1
            strMssg = strMssg & IIf(strMssg = "", "", vbCrLf) & arlSQL.Item(i) & vbCrLf
        Next

        If strMssg = "" Then strMssg = "Keine Felder."

        C_MssgBox.ucMssgBox(strMssg, ucMssgBoxTyp.Information, "", "")

    End Sub

    Private Sub bbiSerienAnderung_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiSerienAnderung.ItemClick

        DoSerienAnderung(False)

    End Sub

    Private Sub bbiSerienAnderungSend_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiSerienAnderungSend.ItemClick
        DoSerienAnderung(True)
    End Sub

    ''' <summary>
    ''' bolSend is passed on unchanged to save_JALVEVIA_Data, so both ribbon buttons share one path
    ''' and differ only in that flag.
    ''' </summary>
    Private Function DoSerienAnderung(ByVal bolSend As Boolean) As Boolean

        Dim arlSQL As ArrayList
        Dim tblData As DataTable
        Dim intCntBef As Integer

        ' Both required-field checks must pass before any SQL runs; a failure returns False with
        ' nothing changed.
        If Not LanviVo.C_Layout.RequiredCheckDX("", ucBM.gcControls1) Then Return False
        If Not LanviVo.C_Layout.RequiredCheckDX("", ucBM.gcControls2) Then Return False

        arlSQL = GenUpdSQL()

        intCntBef = -1
        tblData = Nothing

        For i As Integer = 0 To arlSQL.Count - 1

            If ucBM.uchVorschlagFrachter.ValueLock = False Then
                If IsNothing(tblData) Then
                    tblData = Table("SELECT BEREITSMELDUNG.ID,ISNULL(BEREITSMELDUNG.ID_ADR_TRANSPORTER,0) AS ID_ADR_TRANSPORTER FROM BEREITSMELDUNG WHERE ID IN (SELECT ID FROM #tmp_Ander)")
                End If

            End If


            ExecuteSQL(arlSQL.Item(i))

            ' The count is taken once, right after the first statement that updates
            ' BEREITSMELDUNG, and counts the temp-table IDs that exist in that table.
            If intCntBef = -1 Then
                If InStr(arlSQL.Item(i).ToString.ToUpper, "UPDATE BEREITSMELDUNG ") <> 0 Then
                    intCntBef = CInt(Table("SELECT COUNT(DISTINCT ID) FROM BEREITSMELDUNG WHERE ID IN (SELECT ID FROM #tmp_Ander)").Rows(0).Item(0))
                End If
            End If

        Next


        ' ###############################################

        If arlSQL.Count > 0 Then

            ' Follow-up processing runs only if at least one statement was generated and executed.
            bolChange = True


            Dim tblDaten = Table("SELECT ID FROM #tmp_Ander")

            For i = 0 To tblDaten.Rows.Count - 1
                Dim intBEREITSMELDUNG As Integer = CInt(tblDaten.Rows(i).Item("ID"))

                ' Every selected ID goes through the bulk-change hook first, then the save check;
                ' only a result of 1 or more leads to saving the data.
                C_LogistikJALVEVIA_Comm.CustUpdOnSerienanderung(intBEREITSMELDUNG, JalveviaType.Bereitstellungsmeldung.Table)

                ' #############################################
                Dim intPruef As Integer = C_BririvoBereitstellung.CustPrufungOnSave(intBEREITSMELDUNG)
                ' #############################################

                If intPruef >= 1 Then

                    ' A cancelled record is saved with 30, any other with 20; e.g. a record for
                    ' which IsStorniertBereitsmeldung returns True gets 30.
                    Dim intMTA As Integer = 20

                    If C_BririvoBereitstellung.IsStorniertBereitsmeldung(intBEREITSMELDUNG) = True Then
                        intMTA = 30
                    Else
                        intMTA = 20

                    End If


                    C_BririvoBereitstellung.save_JALVEVIA_Data(Me, intBEREITSMELDUNG, intMTA, bolSend)
                End If
            Next

            tblDaten = Nothing

        End If

        ' ###############################################

        If intCntBef = -1 Then intCntBef = 0

        ' If no statement updated BEREITSMELDUNG, the -1 marker becomes 0, so the message reports
        ' zero changed rows.
        C_MssgBox.Meldung("IN-G1-20{" & intCntBef & "}", ucMssgBoxTyp.Information, "", "")

        ValueDataRelated()

        Return True

    End Function

    ''' <summary>
    ''' Returns True only when the user confirms the chooser; in that case the chosen fields are
    ''' unlocked and the buttons enabled again.
    ''' </summary>
    Private Function ShowFieldChooser() As Boolean

        Dim oSelect As CalneRio.F_ColumnSelect
        Dim bolRet As Boolean = False
        Dim oConfig As ModuleConfig

        oConfig = Special_ComboTypFill()

        oSelect = New CalneRio.F_ColumnSelect

        If oSelect.Run("BER_MEL", arlUnlockFileds, oConfig, C_Loc.MeldungText("IN-G1-19"), C_Loc.MeldungText("IN-AD-05")) = True Then
            bolRet = True
            LockFields(False)
            EnableButtons(True)

        End If

        ' The chooser is disposed on both the confirm and the cancel path.
        oSelect.Dispose()

        Return bolRet

    End Function

    ''' <summary>
    ''' Turns each arlFields entry into a chooser column keyed by element 3 and grouped by element
    ''' 1, taking the caption from element 0 according to its runtime type.
    ''' </summary>
    Private Function Special_ComboTypFill() As ModuleConfig

        Dim oRet As New ModuleConfig

        oRet.ModuleTag = "BER_MEL"

        For i As Integer = 0 To arlFields.Count - 1
            Select Case arlFields.Item(i)(0).GetType.FullName

                Case "ObraBex.ucText", "ObraBex.ucRTF", "ObraBex.ucHelp", "ObraBex.ucDate", "ObraBex.ucCheckbox", "ObraBex.ucNumber"

                    oRet.AddColumn(New ModuleConfigColumn(arlFields.Item(i)(3), arlFields.Item(i)(0).ValueCaption) With {.Group = arlFields.Item(i)(1)})

                ' TimeEdit entries get no column, so they cannot be chosen.
                Case "DevExpress.XtraEditors.TimeEdit"

                Case "DevExpress.XtraEditors.Controls.CheckedListBoxItem"

                    oRet.AddColumn(New ModuleConfigColumn(arlFields.Item(i)(3), CType(arlFields.Item(i)(0), DevExpress.XtraEditors.Controls.CheckedListBoxItem).Value.name) With {.Group = arlFields.Item(i)(1)})

                Case "System.Data.DataRow"

                    ' Address-category rows use their T_KAT_ADRESS_LANG column as the caption.
                    oRet.AddColumn(New ModuleConfigColumn(arlFields.Item(i)(3), CType(arlFields.Item(i)(0), DataRow).Item("T_KAT_ADRESS_LANG")) With {.Group = arlFields.Item(i)(1)})

                ' An entry of any other type shows a message box and gets no column; the loop goes
                ' on with the next entry.
                Case Else
                    MsgBox("ERROR")

            End Select


        Next


        Return oRet

    End Function

End Class
