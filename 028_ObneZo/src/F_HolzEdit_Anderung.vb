' A modal dialog that applies one bulk change to the rows whose IDs are listed, comma-separated,
' in the string passed to Run. The change sets PREIS_EINH and, optionally, ID_T_MWST and ID_T_ME
' in ANGEBOT_HOLZ or RECH_HOLZ. Run sets the captions and blocks in ShowDialog. rgPreis decides
' which of the three price inputs is editable, and the two check boxes unlock their lookups.
' bbiSerienAnderung builds the SET clause from these inputs and runs the UPDATE for the module. It
' then sets bolChange, which Run returns once the dialog closes.
Imports LanviVo
Imports DorlaVex
Imports MidetorLocCore
Imports ObraBex
Imports CalneRio
Imports CalbeTra
Public Class F_HolzEdit_Anderung

    Private SelectedIDs As String
    Private modul As String

    Private ReadOnly ColString As Collection = C_Loc.LoadColString(0, "798, 799, 811, 816, 817, 818, 822", "")
    Private ReadOnly colString2 As Collection = C_Loc.LoadColString(2, "723", "")

    Private bolChange As Boolean = False

    Public Function Run(ByVal pModule As String, ByRef pIdsSelected As String) As Boolean
        Me.modul = pModule
        Me.SelectedIDs = pIdsSelected
        rgPreis.Properties.Items.Item(0).Description = CStr(ColString("816"))
        rgPreis.Properties.Items.Item(1).Description = CStr(ColString("817"))
        rgPreis.Properties.Items.Item(2).Description = CStr(ColString("818"))
        ' The number of selected rows is the comma count plus one. For example, "5,8,13" has
        ' length 6, or 4 without commas, so 6 - 4 + 1 = 3.
        Me.Text = CStr(ColString("811") & StrDup(10, " ") & ColString("822") & " " & Len(SelectedIDs) - Len(SelectedIDs.Replace(",", "")) + 1)
        C_Loc.LoadFormStrings(Me, True)
        uchME.ValueCaption = CStr(colString2("723"))
        Call New C_FormAction(Me).InitCustomActionMenu()

        C_Position.LoadFormDX(Me)
        Me.ShowDialog()
        ' This is read only after the modal dialog has closed, so it is True only if the update
        ' ran. SelectedIDs is never reassigned, so the caller gets its list back as passed.
        Run = bolChange
        pIdsSelected = SelectedIDs
    End Function

    Private Sub bbiClose_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiClose.ItemClick
        Me.Close()
    End Sub

    Private Sub rgPreis_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles rgPreis.SelectedIndexChanged
        ' Only the input that matches the chosen option stays unlocked. All three are cleared so
        ' that a value typed under an earlier choice cannot be applied.
        ucnPreisProzentual.ValueLock = rgPreis.SelectedIndex <> 0
        ucnPreisAbsolut.ValueLock = rgPreis.SelectedIndex <> 1
        ucnPreisFixwert.ValueLock = rgPreis.SelectedIndex <> 2
        ucnPreisProzentual.Value = String.Empty
        ucnPreisAbsolut.Value = String.Empty
        ucnPreisFixwert.Value = String.Empty
    End Sub

    Private Sub bbiSerienAnderung_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiSerienAnderung.ItemClick
        Dim sqlStat As String
        ' Nothing is built or executed unless RequiredCheckDX passes for gcAnder.
        If C_Layout.RequiredCheckDX(String.Empty, gcAnder) Then
            sqlStat = ""
            Select Case rgPreis.SelectedIndex
                Case 0
                    If ucnPreisProzentual.Value <> "" Then
                        ' Decimal commas become points for SQL. A null or zero price stays 0, and
                        ' the result is clamped to ±99999999.99. For example, a price of 200 with
                        ' "10,5" gives 200 + 200 * 10.5 / 100 = 221.
                        sqlStat = "PREIS_EINH = (CASE WHEN ISNULL(PREIS_EINH,0) = 0 THEN 0 WHEN PREIS_EINH + PREIS_EINH * (" & ucnPreisProzentual.Value.Replace(",", ".") & ")/ 100 > 99999999.99 THEN 99999999.99 WHEN PREIS_EINH + PREIS_EINH * (" & ucnPreisProzentual.Value.Replace(",", ".") & ")/ 100 < -99999999.99 THEN -99999999.99 ELSE PREIS_EINH + PREIS_EINH * (" & ucnPreisProzentual.Value.Replace(",", ".") & ")/ 100 END)"
                    End If
                Case 1
                    If ucnPreisAbsolut.Value <> "" Then
                        ' Here a null price counts as 0, so a null price plus "5" becomes 5. The
                        ' same clamp applies.
                        sqlStat = "PREIS_EINH =  (CASE WHEN ISNULL(PREIS_EINH,0) + " & ucnPreisAbsolut.Value.Replace(",", ".") & " > 99999999.99 THEN 99999999.99 WHEN ISNULL(PREIS_EINH,0) + (" & ucnPreisAbsolut.Value.Replace(",", ".") & ") < -99999999.99 THEN -99999999.99 ELSE ISNULL(PREIS_EINH,0) + (" & ucnPreisAbsolut.Value.Replace(",", ".") & ") END)"
                    End If
                Case 2
                    ' An empty fixed value writes 0. This case always fills sqlStat, so the error
                    ' branch below cannot be reached with this option.
                    sqlStat = "PREIS_EINH = " & IIf(ucnPreisFixwert.Value = "", "0", ucnPreisFixwert.Value).ToString().Replace(",", ".")
            End Select


            If uccMwst.ValueChecked Then
                ' Items are joined with a comma only after the first one. An empty tax selection
                ' writes NULL.
                sqlStat = sqlStat & IIf(sqlStat = "", "", ",") & "ID_T_MWST = " & IIf(uchMwst.ValueID = "", "NULL", uchMwst.ValueID)
            End If
            If uccME.ValueChecked Then
                sqlStat = sqlStat & IIf(sqlStat = "", "", ",") & "ID_T_ME = " & uchME.ValueID
            End If
            ' The error path is taken when the chosen price field is empty and neither check box
            ' is set.
            If sqlStat <> "" Then
                Select Case modul

                    Case "ANGEBOT"
                        sqlStat = "UPDATE ANGEBOT_HOLZ SET " & sqlStat & " WHERE ID IN (" & SelectedIDs & ")"
                    Case "RECH"
                        ' For RECH, the change time and the current user are also recorded.
                        sqlStat = "UPDATE RECH_HOLZ SET DATUM_ANDERUNG=GETDATE(),ID_USERS_ANDERUNG = " & CStr(C_SharedData.ID_User) & "," & sqlStat & " WHERE ID IN (" & SelectedIDs & ")"
                End Select
                C_Data.ExecuteSQL(sqlStat)
                Me.bolChange = True
                C_MssgBox.Meldung("IN-GL-32", LanviVo.ucMssgBoxTyp.Info, "", "")
                Me.Close()
            Else
                C_MssgBox.Meldung("FE-GL-36", LanviVo.ucMssgBoxTyp.Critical, "", "")
                Select Case rgPreis.SelectedIndex
                    Case 0
                        ucnPreisProzentual.Focus()
                    Case 1
                        ucnPreisAbsolut.Focus()
                    Case 2
                        ucnPreisFixwert.Focus()
                End Select
            End If
        End If
    End Sub

    Private Sub F_HolzEdit_Anderung_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' This saves the layout on every close, which pairs with LoadFormDX in Run.
        C_Position.SaveFormDX(Me)
    End Sub

    Private Sub uchMwst_ValueDataSource() Handles uchMwst.ValueDataSource
        ' Entries marked UNZULASSIG are left out of the lookup.
        C_Comm.uchSQL(uchMwst, "SELECT ID,KURZ,LANG FROM T_MWST WHERE ISNULL(UNZULASSIG,0)=0 ORDER BY LDNR")
    End Sub

    Private Sub uccMwst_ValueChanged() Handles uccMwst.ValueChanged
        If uccMwst.ValueChecked Then
            uchMwst.ValueLock = False
        Else
            uchMwst.ValueLock = True
            ' Unchecking clears the selection, so no stale ID stays in the field while the update
            ' skips it.
            uchMwst.Value = ""
        End If
    End Sub

    Private Sub uchME_ValueDataSource() Handles uchME.ValueDataSource
        C_Comm.uchSQL(uchME, "SELECT ID,KURZ,LANG,LDNR FROM T_ME WHERE HOLZ = 1 ORDER BY LDNR")
    End Sub

    Private Sub uccME_ValueChanged() Handles uccME.ValueChanged
        If uccME.ValueChecked Then
            uchME.ValueLock = False
        Else
            uchME.ValueLock = True
            uchME.Value = ""
        End If
    End Sub
End Class
