' Runs a step-by-step wizard that creates a BM_KOPF header record and fills it from database
' lookups and user dialogs. StartWizard makes sure a header exists, then calls NextStep until it
' returns True. Each NextStep call runs the step chosen by intForm, then adds intmove to intForm,
' so intmove both skips steps and signals an abort (0 or 99). Steps add pages to the shared
' WizardForm, and AddButons gives some pages header buttons whose tags match the cases in
' OnCustomButtonClick. FinishWizard saves and closes the header, while an aborted run deletes it.
Imports MelriTo
Imports LanviVo
Imports WfpControlFr
Imports WfpControlFrCore

Public Class C_WizardBM
    Inherits C_WizardBase

    ' WizardForm ist die Hauptklasse des Wizards und hier als F_VermWizzard deklariert
    Private WizardForm As F_VermWizzard
    Private ReadOnly typAdrKat As String = "KUNDE"
    ''' <summary>
    ''' Filled once in the constructor and read only through Item with the string keys loaded there;
    ''' an unknown key would fail at lookup.
    ''' </summary>
    Private ReadOnly colString As Microsoft.VisualBasic.Collection
    'Class instance constructor 

    Public Sub New(ByVal _WizardForm As F_VermWizzard)
        Me.WizardForm = _WizardForm
        colString = WfpLocCore.C_Loc.LoadColString(0, "602,1863,1862,2622,2623,2624,2625,2626,2627", "")
    End Sub

    Public Overrides Sub StartWizard()
        ' The wizard always starts at step 1, and intmove starts at 0, the same value that means
        ' "delete without asking" in NextStep.
        intmove = 0
        intForm = 1
        maxMove = 4

        ' A header is created only when none is set; the procedure must return at least one row,
        ' because the new ID is read from the first cell of the first row.
        If IdKopf = 0 Then
            Dim sql As String = "wfp_BM_KOPF_INS"
            Dim paras = New Microsoft.Data.SqlClient.SqlParameter() {
                 DorlaVex.C_Data.ParBindInt32("ID_ACL", LanviVo.C_SharedData.ID_ACL),
                 DorlaVex.C_Data.ParBindInt32("ID_USERS", LanviVo.C_SharedData.ID_User)
            }
            IdKopf = DorlaVex.C_Data.Table(sql, paras).Rows(0).Item(0)
        End If

        'eigentlicher Aufruf
        Dim done As Boolean = NextStep()
        ' Steps that show a page return False, so the loop keeps going until step 4 or an abort
        ' returns True.
        Do Until (done)
            done = NextStep()
        Loop

    End Sub

    Public Overrides Function NextStep() As Boolean
        Dim done As Boolean = False
        ' intForm picks the step; after each call it advances by intmove, so a step can be skipped
        ' (for example 1 + 3 = 4).
        Select Case intForm
            Case 1 'Suche Kreditoren aus HS Nummern
                Dim fm As New F_IZ_Ribb
                ' If this dialog is cancelled, intmove becomes 99, and the user is asked before
                ' the header is deleted.
                If fm.RunMDI("BM_HDS", IdKopf, False, WfpLocCore.C_Loc.MeldungText("IN-G1-08{" & colString.Item("2623") & "}")) Then
                    'Kreditorenummer in BM_KOPF schreiben
                    Dim IDAdr As Integer = 0
                    ' Collects the distinct non-null addresses on the invoice data of this
                    ' header's BM_HAB rows, for the address category with the smallest ID among
                    ' those flagged as outgoing invoice. The 1=1 join attaches that single
                    ' category ID to every row.
                    Dim tbl As Data.DataTable = DorlaVex.C_Data.Table("SELECT HAB_RECH_DATA.ID_ADR FROM BM_KOPF " &
                                                                    "LEFT JOIN (SELECT MIN(ID) AS ID_T_KAT_ADRESS FROM " &
                                                                    "T_KAT_ADRESS WHERE T_KAT_ADRESS.IST_AUSGANGSRECHNUNG = 1) A ON 1=1 " &
                                                                    "INNER JOIN BM_HAB ON BM_HAB.ID_BM_KOPF = BM_KOPF.ID " &
                                                                    "INNER JOIN HAB_RECH_DATA ON HAB_RECH_DATA.ID_T_KAT_ADRESS = A.ID_T_KAT_ADRESS " &
                                                                    "AND HAB_RECH_DATA.ID_HAB = BM_HAB.ID_HAB AND HAB_RECH_DATA.ID_ADR IS NOT NULL " &
                                                                    "WHERE BM_KOPF.ID = " & CStr(IdKopf) & " GROUP BY HAB_RECH_DATA.ID_ADR")
                    If tbl.Rows.Count = 1 Then
                        ' Exactly one address sets the customer and copies its BM_ELDAT_ERHALTEN
                        ' flag, or 0 if that is NULL. The "0" prefix gives for example ADR.ID =
                        ' 0123, which SQL reads as 123.
                        DorlaVex.C_Data.ExecuteSQL("UPDATE BM_KOPF SET ID_ADR_KU = ADR.ID " &
                                                     " ,IST_ELDAT_ERHALTEN =  ISNULL(ADR.BM_ELDAT_ERHALTEN,0) " &
                                                     " FROM BM_KOPF " &
                                                     " LEFT JOIN ADR on ADR.ID = 0" & tbl.Rows(0)("ID_ADR").ToString &
                                                     " WHERE BM_KOPF.ID = " & CStr(IdKopf))
                        ' With intmove 2 the next step is 3, so the manual customer choice in step
                        ' 2 is skipped.
                        intmove = 2
                    ElseIf tbl.Rows.Count > 1 Then
                        ' Several addresses become a comma list, for example "5,9", so the user
                        ' can choose only among them.
                        Dim strAdrID As String = ""
                        For i As Integer = 0 To tbl.Rows.Count - 1
                            strAdrID = strAdrID & IIf(strAdrID = "", "", ",") & tbl.Rows(i)("ID_ADR").ToString
                        Next
                        If c_BM.AuswahlAdr(False, IdKopf, WfpLocCore.C_Loc.MeldungText("IN-G1-08{" & colString.Item("1862") & "}"), strAdrID) Then
                            intmove = 2
                        End If
                    End If
                    tbl = Nothing

                    'load ID_ADR_TRANS
                    tbl = DorlaVex.C_Data.Table("SELECT HAB_RECH_DATA.ID_ADR FROM BM_KOPF " &
                                                    "LEFT JOIN (SELECT MIN(ID) AS ID_T_KAT_ADRESS FROM " &
                                                    "T_KAT_ADRESS WHERE T_KAT_ADRESS.TYP = 'TRANS') A ON 1=1 " &
                                                    "INNER JOIN BM_HAB ON BM_HAB.ID_BM_KOPF = BM_KOPF.ID " &
                                                    "INNER JOIN HAB_RECH_DATA ON HAB_RECH_DATA.ID_T_KAT_ADRESS = A.ID_T_KAT_ADRESS " &
                                                    "AND HAB_RECH_DATA.ID_HAB = BM_HAB.ID_HAB AND HAB_RECH_DATA.ID_ADR IS NOT NULL " &
                                                    "WHERE BM_KOPF.ID = " & CStr(IdKopf) & " GROUP BY HAB_RECH_DATA.ID_ADR")
                    If tbl.Rows.Count = 1 Then
                        DorlaVex.C_Data.ExecuteSQL("UPDATE BM_KOPF SET ID_ADR_TRANS = " & tbl.Rows(0)("ID_ADR") & " WHERE ID = " & IdKopf)
                    End If
                    tbl = Nothing

                    ' A contract is looked up only once the customer is known.
                    If intmove = 2 Then
                        'falls hab mit Verkaufpreisen und einem Vertrag was auch immer das im Verkauf heißt, auf der Ausgangsrechnung steht
                        'schreibe den in BM_KOPF 
                        Dim tblVertrag As Data.DataTable = DorlaVex.C_Data.Table("SELECT HAB_RECH_DATA.ID_VERTRAG_KOPF FROM BM_KOPF " &
                                                                    "LEFT JOIN (SELECT MIN(ID) AS ID_T_KAT_ADRESS FROM " &
                                                                    "T_KAT_ADRESS WHERE T_KAT_ADRESS.IST_AUSGANGSRECHNUNG = 1) A ON 1=1 " &
                                                                    "INNER JOIN BM_HAB ON BM_HAB.ID_BM_KOPF = BM_KOPF.ID " &
                                                                    "INNER JOIN HAB_RECH_DATA ON HAB_RECH_DATA.ID_T_KAT_ADRESS = A.ID_T_KAT_ADRESS " &
                                                                    "AND HAB_RECH_DATA.ID_HAB = BM_HAB.ID_HAB AND HAB_RECH_DATA.ID_VERTRAG_KOPF IS NOT NULL " &
                                                                    "WHERE BM_KOPF.ID = " & CStr(IdKopf) & " GROUP BY HAB_RECH_DATA.ID_VERTRAG_KOPF")
                        If tblVertrag.Rows.Count = 1 Then
                            ' A unique contract is stored, and its delivery type, HAB type and
                            ' contact are then copied into the header. The second update depends
                            ' on the first one having set ID_VERTRAG_KOPF.
                            DorlaVex.C_Data.ExecuteSQL("UPDATE BM_KOPF SET ID_VERTRAG_KOPF = " & tblVertrag.Rows(0)("ID_VERTRAG_KOPF") & " WHERE ID = " & IdKopf)
                            ' F255978-566
                            DorlaVex.C_Data.ExecuteSQL("UPDATE BM_KOPF SET BM_KOPF.ID_T_LIEFERART = VERTRAG_KOPF.ID_T_LIEFERART,BM_KOPF.ID_T_HABART = VERTRAG_KOPF.ID_T_HABART,BM_KOPF.ID_ADR_ANSPP = VERTRAG_KOPF.ID_ADR_ANSPP_WB FROM BM_KOPF LEFT JOIN VERTRAG_KOPF ON VERTRAG_KOPF.ID = BM_KOPF.ID_VERTRAG_KOPF WHERE BM_KOPF.ID = " & IdKopf)
                            ' intmove 3 makes the next step 4, which skips both the customer step
                            ' and the contract step.
                            intmove = 3
                        End If
                        tblVertrag = Nothing

                    End If

                    ' The wood info page is added whenever the dialog was confirmed, whichever
                    ' branch ran above.
                    Dim uc As ucHolzBM_info = New ucHolzBM_info() With {.Caption = colString.Item("2623")}
                    uc.Run(Me.IdKopf, False)
                    WizardForm.AddPageToWizard(uc, colString.Item("2624") & " " & colString.Item("2623"), True)
                    uc.Caption = colString.Item("2623")
                    uc.OnWizzardStepCompleted(uc, True)

                    done = False
                    ' When no customer was found, or the choice was cancelled, intmove is still 0.
                    ' Raising it to 1 leads to step 2 instead of deleting the header.
                    If intmove = 0 Then intmove = 1
                Else
                    intmove = 99
                End If
                ' Disposed on both the confirmed and the cancelled path.
                fm.Dispose()


            Case 2 'Kunde suchen oder wählen.

                'Kundenauswahl damit Lieferschein gedruckt werden kann, auch falls bei Bewegungen der Kunde gesetzt wurde.
                If c_BM.AuswahlAdr(False, IdKopf, WfpLocCore.C_Loc.MeldungText("IN-G1-08{" & colString.Item("1862") & "}")) = 0 Then
                    intmove = 0
                Else
                    intmove = 1
                    done = False 'Rückgabe auf False damit ein neuer Schritt aufgerufen wird.
                    'Suchmaske anzeigen:
                    Dim uc As ucKunde = New ucKunde With {.Caption = colString.Item("1862")}
                    uc.Run(Me.IdKopf, "BM_KOPF")
                    WizardForm.AddPageToWizard(uc, colString.Item("2624") & " " & colString.Item("1862"), True)
                    ' Set after Run, because KundeName is read from the control once it has loaded
                    ' the header.
                    uc.Caption = colString.Item("2624") & ": " & uc.KundeName
                    uc.OnWizzardStepCompleted(uc, True)

                End If

            Case 3 'Vertrag bestimmen 
                ' Without a valid contract the wizard leaves through the confirmation prompt
                ' below.
                If Not c_BM.AuswahlVertrag(Me.WizardForm, IdKopf, WfpLocCore.C_Loc.MeldungText("IN-G1-08{" & colString.Item("602") & "}")) Then
                    intmove = 99  'kein valider Vertrag, dann aus dem Wizard raus
                Else
                    intmove = 1
                    done = False 'False Rückgabe, es wird immer weiter aufgerufen. 
                    Dim vertrID As Integer = c_BM.GetVertragID(IdKopf)
                    ' The info page appears only when a contract ID greater than 0 is stored on
                    ' the header.
                    If vertrID > 0 Then
                        Dim uc As ucVertrag_info = New ucVertrag_info() With {.Caption = colString.Item("602")}
                        uc.Run(vertrID)
                        WizardForm.AddPageToWizard(uc, colString.Item("2624") & " " & colString.Item("602"), True)
                        uc.Caption = colString.Item("602")
                        uc.OnWizzardStepCompleted(uc, True)
                    End If
                End If

            Case 4 'Kopfdaten editieren.
                ' Returning True ends the loop in StartWizard, so step 5 runs only if NextStep is
                ' called again later.
                done = True

                Dim uc As ucKopfBM_edit = New ucKopfBM_edit(True) 'startup-Parameter = True, so dass nicht zwangsweise eine Adresse vorliegen muss. 
                uc.Caption = colString.Item("1863")

                ' IdKopf bussen -> Referenz!
                uc.Run(IdKopf, False, True, True)

                WizardForm.AddPageToWizard(uc, colString.Item("1863") & " " & colString.Item("2625"))
                ' Moves intForm from 4 to 5, the printing step.
                intmove = 1

            Case 5 'Lieferschein drucken.
                ' Standard additional texts are set for both kinds 1 and 2 before the final save.
                Call c_BM.SetZusTextStandard(IdKopf, 1)
                Call c_BM.SetZusTextStandard(IdKopf, 2) 'wfp-610

                done = True
                'Abschluss-Funktionen Starten

                FinishWizard()

        End Select

        Select Case intmove
            ' intmove 0 deletes at once, while 99 asks first. If the user says No or the delete
            ' fails, intForm is not advanced and done stays False, so the same step runs again.
            Case Is = 0, 99
                If intmove = 0 OrElse LanviVo.C_MssgBox.Meldung("SI-BM-01{}", LanviVo.ucMssgBoxTyp.YesNo, "", "") = MsgBoxResult.Yes Then
                    If c_BM.delete(IdKopf, False) Then
                        ' Clearing IdKopf makes a later FinishWizard call do nothing.
                        IdKopf = 0
                        done = True
                        WizardForm.Close()
                        Finished = True 'wfp-691

                    End If
                End If
            Case Else
                intForm += intmove 'hier wird ein Schritt übersprungen.
        End Select
        Return done
    End Function

    Public Overrides Function FinishWizard() As Boolean
        Dim done As Boolean = False
        ' A header that was deleted (IdKopf 0) makes this return False without saving or closing
        ' the form.
        If IdKopf <> 0 Then

            Dim holzIdCol As Integer = 0
            ' CONFIG_HOLZ is split on "|", and the third part is the column ID. For example
            ' "a|b|7" gives 7, "a|b|" gives 0 through the "0" prefix, and a non-numeric part makes
            ' CInt throw.
            Dim str() As String = DorlaVex.C_Data.Table("SELECT CONFIG_HOLZ FROM BM_KOPF WHERE ID = " & IdKopf).Rows(0)("CONFIG_HOLZ").ToString.Split("|")
            If UBound(str) >= 2 AndAlso Not IsNothing(str(2)) Then
                holzIdCol = CInt("0" & str(2).ToString)
            End If
            Call c_BM.SaveCol(IdKopf, True, holzIdCol)
            ' Finished is set before the form is closed.
            Finished = True
            done = True
            ' F289682-34
            WizardForm.Close()
        End If
        Return done
    End Function

    Public Overrides Sub OnCustomButtonClick(strButtonTag As String)
        Select Case strButtonTag
            Case "KUNDE"

                ' Not applies to the whole comparison, so any result of 0 or less counts as no
                ' selection.
                If Not c_BM.AuswahlAdr(False, Me.IdKopf, WfpLocCore.C_Loc.MeldungText("IN-G1-08{" & colString.Item("1862") & "}")) > 0 Then
                    'Keine Auswahl getroffen:
                    Exit Sub
                Else
                    If Not WizardForm.CurrentControl Is Nothing Then
                        ' The cast throws InvalidCastException if the current page is not a
                        ' ucKunde.
                        Dim uc As ucKunde = CType(WizardForm.CurrentControl, ucKunde)
                        uc.Run(Me.IdKopf, "BM_KOPF")
                        uc.Caption = colString.Item("2624") & " " & uc.KundeName
                        uc.OnWizzardStepCompleted(uc, True)
                    End If
                End If
            ' After a confirmed wood edit, the current page is run again so it shows the changed
            ' positions.
            Case "HOLZ"
                'Holzpositionen werden direkt im Control bearbeitet.
                If c_BM.ShowHolz(IdKopf, WfpLocCore.C_Loc.MeldungText("IN-G1-08{" & colString.Item("2623") & "}")) Then
                    'Auswahl getroffen, Control neu starten:
                    If Not WizardForm.CurrentControl Is Nothing Then
                        ' As with the customer button, the cast requires the current page to be a
                        ' ucHolzBM_info.
                        Dim uc As ucHolzBM_info = CType(WizardForm.CurrentControl, ucHolzBM_info)
                        uc.Run(Me.IdKopf, False)
                    End If
                End If
        End Select
    End Sub

    Public Overrides Sub AddButons(ByVal groupControl As DevExpress.XtraEditors.GroupControl, ucCntrl As BaseWizzardPage)
        ' Only customer pages and wood info pages get a header button; every other page type gets
        ' none.
        If GetType(ucKunde).IsAssignableFrom(ucCntrl.GetType) Then
            Dim imageOptionsAdr As New DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions With {.SvgImage = WfpSVGImageGallery.C_ResIconsSVG.GetImageByName("bo_mydetails")}

            ' The tag "KUNDE" passed here is the value that OnCustomButtonClick switches on.
            groupControl.CustomHeaderButtons.AddRange({New DevExpress.XtraEditors.ButtonsPanelControl.GroupBoxButton(colString.Item("1862"), True, imageOptionsAdr, DevExpress.XtraBars.Docking2010.ButtonStyle.PushButton, "", -1, True, Nothing, True, False, True, "KUNDE", -1)})

        ElseIf GetType(ucHolzBM_info).IsAssignableFrom(ucCntrl.GetType) Then
            Dim imageOptionsHolz As New DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions With {.SvgImage = WfpSVGImageGallery.C_ResIconsSVG.GetImageByName("inserttablecells")}

            ' The tag "HOLZ" links this button to the wood case in OnCustomButtonClick.
            groupControl.CustomHeaderButtons.AddRange({New DevExpress.XtraEditors.ButtonsPanelControl.GroupBoxButton(colString.Item("2623"), True, imageOptionsHolz, DevExpress.XtraBars.Docking2010.ButtonStyle.PushButton, "", -1, True, Nothing, True, False, True, "HOLZ", -1)})

        End If

    End Sub


End Class
