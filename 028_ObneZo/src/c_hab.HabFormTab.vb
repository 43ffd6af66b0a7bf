' Shared helpers of c_hab for the HAB header screens: a rule check that runs a stored procedure
' before a button action, a delete for HAB_MANTEL rows, and a launcher that wraps a tab user
' control in a modal form. The launcher locks the header record while the form is open, shows a
' wait form until the dialog appears, lets the control veto closing, and returns whether the
' control reported a change. The ribbon helpers build one check item per permitted HAB type and
' caption each with the pieces and volume summed from the HAB rows of the header. The refresh
' helper relies on the Tag and Hint that the init helper stores on each item.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraRichEdit
Imports LanviVo.C_Enumerations
Imports ValvaLia
Imports ObraBex
Imports DorlaVex.C_Data

Partial Public Class c_hab

   ''' <summary>
   ''' The button picks which procedure runs; any button outside both lists leaves dtMessage
   ''' Nothing, so the result is True and errText is empty. Only the first returned row counts: INFO
   ''' still returns True, FEHLER returns False and fills errText even when silent, and SICHER asks
   ''' Yes/No. An unknown MSG_TYPE also returns True.
   ''' </summary>
   Public Shared Function runCustProc(ByVal IdHabKopf As Integer, ByVal strTab As String, ByVal pButton As String, ByVal ID_Item As Integer, ByVal bolSilent As Boolean, ByRef errText As String) As Boolean

      errText = ""
      runCustProc = True
      Dim dtMessage As DataTable = Nothing

      Select Case pButton
         Case "GESPERRT",
              "FREIGABE",
              "ABGESCHLOSSEN"
            ' The item ID is used here only for the HAB_LOS_KOPF tab; for other tabs it stays zero
            ' and is passed as Nothing instead of an ID.
            Dim intIdItem As Integer = 0
            Select Case strTab
               Case "HAB_LOS_KOPF"
                  intIdItem = ID_Item
            End Select
            dtMessage = DorlaVex.C_Data.Table("cust_wfp_HAB_LOS_FREIGABE_GESPERRT_PRUEF",
                                       {DorlaVex.C_Data.ParBindInt32("pID_HAB_KOPF", IdHabKopf),
                                        DorlaVex.C_Data.ParBindInt32("pID_LOS_KOPF", IIf(intIdItem = 0, Nothing, intIdItem)),
                                        DorlaVex.C_Data.ParBindInt32("pID_ACL", LanviVo.C_SharedData.ID_ACL),
                                        DorlaVex.C_Data.ParBindInt32("pID_USERS", LanviVo.C_SharedData.ID_User),
                                        DorlaVex.C_Data.ParBindNVarCh("pHabTable", 50, strTab),
                                        DorlaVex.C_Data.ParBindNVarCh("pButton", 25, pButton)}
                                       )

         Case "NEU",
              "BEARBEITEN",
              "LOSCHEN",
              "SPEICHERN",
              "DRUCK",
              "EINFUEGENZERT",
              "LOESCHEZERT",
              "BEFUELLEZERT",
              "LIEFERSCHEIN",
              "CIMOEFFNEN"

            ' Unlike the release/lock branch, this one passes the item ID for every tab as
            ' pID_HabTable.
            dtMessage = DorlaVex.C_Data.Table("cust_wfp_HAB_BUTTON_PRUEF",
                                                {DorlaVex.C_Data.ParBindInt32("pID_HAB_KOPF", IdHabKopf),
                                                 DorlaVex.C_Data.ParBindInt32("pID_USERS", LanviVo.C_SharedData.ID_User),
                                                 DorlaVex.C_Data.ParBindInt32("pID_ACL", LanviVo.C_SharedData.ID_ACL),
                                                 DorlaVex.C_Data.ParBindNVarCh("pHabTable", 25, strTab),
                                                 DorlaVex.C_Data.ParBindInt32("pID_HabTable", ID_Item),
                                                 DorlaVex.C_Data.ParBindNVarCh("pButton", 25, pButton)}
                                                )

      End Select

      If ((Not dtMessage Is Nothing) AndAlso (dtMessage.Rows.Count > 0)) Then
         Select Case dtMessage.Rows(0)("MSG_TYPE").ToString
            Case "INFO"
               If Not bolSilent Then LanviVo.C_MssgBox.ucMssgBox(dtMessage.Rows(0)("MSG_TEXT").ToString, LanviVo.ucMssgBoxTyp.Info, "", "")
            Case "FEHLER"
               errText = dtMessage.Rows(0)("MSG_TEXT").ToString
               If Not bolSilent Then LanviVo.C_MssgBox.ucMssgBox(errText, LanviVo.ucMssgBoxTyp.Fehler, "", "")
               runCustProc = False
            ' In silent mode no question is asked and the result stays True.
            Case "SICHER"
               If Not bolSilent Then
                  runCustProc = (LanviVo.C_MssgBox.ucMssgBox(dtMessage.Rows(0)("MSG_TEXT").ToString, LanviVo.ucMssgBoxTyp.YesNo, "", "") = MsgBoxResult.Yes)
               End If
         End Select
      End If

   End Function

   ''' <summary>
   ''' The Integer is turned into text and split on commas, so the loop runs once for that one ID.
   ''' Returns False only when the confirmation is declined; a failed delete is shown to the user
   ''' but leaves the result True.
   ''' </summary>
   Public Shared Function deleteMantel(ByVal IDs As Integer)
      Dim okToDo As Boolean = True

      If okToDo Then
         If (LanviVo.C_MssgBox.Meldung("SI-GL-01", LanviVo.ucMssgBoxTyp.YesNo, "", "") = MsgBoxResult.Yes) Then
            Dim Msgwerte() As String = Split(IDs, ",")
            If (okToDo = True) Then
               For i = 0 To UBound(Msgwerte)
                  ' Each ID gets its own transaction, so a failure rolls back only that delete and
                  ' the loop goes on.
                  DorlaVex.C_Data.BeginTransaction()
                  Try
                     DorlaVex.C_Data.ExecuteSQL("DELETE FROM HAB_MANTEL WHERE ID = " & Msgwerte(i))
                     okToDo = True
                     DorlaVex.C_Data.Commit()
                  Catch ex As Exception
                     DorlaVex.C_Data.Rollback()
                     LanviVo.C_MssgBox.Meldung("FE-GL-34{" & vbCrLf & ex.Message & "}", LanviVo.ucMssgBoxTyp.Fehler, "", "")
                  End Try
               Next i
            End If
         Else
            okToDo = False
         End If
      End If

      Return okToDo

   End Function


   ''' <summary>
   ''' Texts 205 and 311 feed the wait form. If the header lock cannot be taken, the form opens
   ''' read-only; since pReadOnly is then True, the later LockOff calls skip a lock that was never
   ''' taken. pIdItem is written back only when the control reports a change.
   ''' </summary>
   Public Shared Function RunHabFormTab(ByVal pParentForm As System.Windows.Forms.Form, ByVal pIdHabKopf As Integer, ByVal pReadOnly As Boolean, ByVal pTabName As String, ByRef pIdItem As Integer, ByVal pAction As String) As Boolean
      Dim pv_ID_HAB_KOPF As Integer = pIdHabKopf

      Dim colLocString As Microsoft.VisualBasic.Collection = WfpLocCore.C_Loc.LoadColString(1, "205,311", "")

      WaitFormDialog.ShowForm(pParentForm, colLocString("311"), colLocString("205"))
      If pReadOnly = False Then
         If LanviVo.C_Lock.LockOn("ID_HAB_KOPF", pv_ID_HAB_KOPF) = False Then
            pReadOnly = True
         End If
      End If
      Dim pv_frmHabTab As New DevExpress.XtraEditors.XtraForm
      Dim userClass As UserControl

      pv_frmHabTab.Name = "F_HABTab" & pTabName
      pv_frmHabTab.StartPosition = FormStartPosition.Manual
      pv_frmHabTab.MinimizeBox = False
      pv_frmHabTab.Text = getFormCaption(pv_ID_HAB_KOPF)

      Dim l_FP As C_HabFormParameter
      l_FP = C_HabFormParameter.FillParamters(pv_ID_HAB_KOPF, pReadOnly, 0)

      l_FP.ID_Item = pIdItem
      l_FP.ActionName = pAction
      ' When no control matches the tab name, the wait form is closed and the lock released before
      ' returning False, because neither the Shown nor the closing handler will run.
      userClass = GetHabTabUserControl(pTabName, l_FP)
      If userClass Is Nothing Then
         WaitFormDialog.CloseForm()
         If pReadOnly = False Then
            LanviVo.C_Lock.LockOff("ID_HAB_KOPF", pv_ID_HAB_KOPF)
         End If
         Return False

      Else

         ' The control must implement IHabTabControls; it gets the header ID and tab name before
         ' Run.
         Dim UC As IHabTabControls = userClass
         UC.IdHabKopf = pv_ID_HAB_KOPF
         UC.HabTab = pTabName
         UC.Run()

         ' The form is at least 620 by 900; for a control whose minimum is 800 by 500 it becomes
         ' 820 by 900 (800+20, 750+150).
         Dim MinSizeWidth As Integer = Math.Max(userClass.MinimumSize.Width, 600)
         Dim MinSizeHeigth As Integer = Math.Max(userClass.MinimumSize.Height, 750)
         pv_frmHabTab.MinimumSize = New System.Drawing.Size(MinSizeWidth + 20, MinSizeHeigth + 150)
         pv_frmHabTab.Controls.Add(userClass)
         userClass.Dock = System.Windows.Forms.DockStyle.Fill

         ' Shown closes the wait form only once the dialog is visible, and FormClosing lets the
         ' control block closing.
         AddHandler pv_frmHabTab.Shown, AddressOf frm_Shown
         AddHandler pv_frmHabTab.FormClosing, AddressOf pv_frmHabTab_FormClosing
         pv_frmHabTab.ShowDialog()

         ' Both values are read before Dispose, since disposing the form also disposes the docked
         ' control.
         Dim isChanged As Boolean = CType(userClass, IHabTabControls).IsChanged
         Dim idItem As Integer = CType(userClass, IHabTabControls).IdItem

         pv_frmHabTab.Dispose()
         If isChanged Then
            pIdItem = idItem
         End If
         If pReadOnly = False Then
            LanviVo.C_Lock.LockOff("ID_HAB_KOPF", pv_ID_HAB_KOPF)
         End If
         Return isChanged

      End If

   End Function

   ' The tab form is shown: the wait form opened by RunHabFormTab closes.
   Private Shared Sub frm_Shown(sender As Object, e As EventArgs)
      WaitFormDialog.CloseForm()
   End Sub

   ' The tab control decides through Closing whether its form may close (False keeps it open).
   Private Shared Sub pv_frmHabTab_FormClosing(sender As Object, e As FormClosingEventArgs)
      ' Only the form's direct children are checked; RunHabFormTab docks the tab control there.
      For Each ctrl As Control In CType(sender, Form).Controls
         If TypeOf ctrl Is IHabTabControls AndAlso Not CType(ctrl, IHabTabControls).Closing() Then e.Cancel = True
      Next
   End Sub

   ''' <summary>
   ''' The ID is appended after a literal 0, so 42 gives "WHERE ID =042", which the numeric
   ''' comparison reads as 42. Without a row the caption stays "HAB "; with one it is "HAB : " plus
   ''' the name.
   ''' </summary>
   Public Shared Function getFormCaption(ByVal pIdHabKopf As Integer) As String

      Dim tmpText As String = "HAB "
      Dim dt As DataTable = DorlaVex.C_Data.Table("SELECT  HAB_KOPF.NAME FROM HAB_KOPF WHERE ID =0" & pIdHabKopf.ToString)
      If dt.Rows.Count > 0 Then

         tmpText = tmpText & ": " & dt.Rows(0)("NAME").ToString

      End If
      dt = Nothing
      getFormCaption = tmpText

   End Function

   ''' <summary>
   ''' The standard HAB_LOS model is a semicolon list of control names. Without such a model the
   ''' method returns before touching any control.
   ''' </summary>
   Public Shared Sub RefreshEingabeKopfLos(ByVal pControlsCol As System.Windows.Forms.Control.ControlCollection,
                                           ByVal pListGroupsBox As System.Collections.Generic.List(Of DevExpress.XtraEditors.GroupControl),
                                           ByVal pIsKopf As Boolean)
      Dim dt As DataTable
      dt = DorlaVex.C_Data.Table("SELECT MODEL FROM MODELS WHERE RELATION = 'HAB_LOS' AND STANDART = 1")
      If dt.Rows.Count = 0 Then
         Exit Sub
      End If


      Dim mcol() As String = Split(dt.Rows(0)("MODEL").ToString, ";")
      Dim Ctrls() As System.Windows.Forms.Control
      Dim i As Integer

      ' When editing a lot (pIsKopf False), every lockable control in the group boxes except the
      ' lot number fields gets locked; the Or keeps existing locks in both modes.
      For n As Integer = 0 To (pListGroupsBox.Count - 1) Step 1
         For m As Integer = 0 To pListGroupsBox.Item(n).Controls.Count - 1 Step 1
            Select Case pListGroupsBox.Item(n).Controls(m).Name
               Case "uctLosNr", "ucdLos"
               Case Else
                  If TypeOf (pListGroupsBox.Item(n).Controls(m)) Is ObraBex.IMidetorControls Then
                     CType(pListGroupsBox.Item(n).Controls(m), ObraBex.IMidetorControls).ValueLock = CType(pListGroupsBox.Item(n).Controls(m), ObraBex.IMidetorControls).ValueLock Or Not (pIsKopf)
                  End If
            End Select
         Next m
      Next n

      ' Then each model field is set to pIsKopf: locked on the header, unlocked as its "Los"
      ' variant on a lot. With model "Menge;Preis" and pIsKopf False, MengeLos and PreisLos become
      ' editable.
      For i = 0 To UBound(mcol) Step 1
         Dim ctrlname As String
         If pIsKopf Then
            ctrlname = mcol(i)
         Else
            ctrlname = mcol(i) & "Los"
         End If

         If Trim(ctrlname) <> "" Then

            ' The search covers nested controls, and only the first match is changed.
            Ctrls = pControlsCol.Find(ctrlname, True)
            If Ctrls.Length Then
               If TypeOf (Ctrls(0)) Is ObraBex.IMidetorControls Then
                  CType(Ctrls(0), ObraBex.IMidetorControls).ValueLock = pIsKopf
               End If
            End If
         End If

      Next i

   End Sub

   Public Shared Function HabForm_InitHabArtButtons(ByVal IdHabKopf As Integer, ByVal rpgHABArten As DevExpress.XtraBars.Ribbon.RibbonPageGroup) As List(Of DevExpress.XtraBars.BarCheckItem)
      rpgHABArten.Visible = False

      Dim i As Integer
      ' Runs backwards so removing a link does not shift the indexes still to be visited.
      For i = rpgHABArten.ItemLinks.Count - 1 To 0 Step -1
         If rpgHABArten.ItemLinks.Item(i).Item.Name.StartsWith("bciHabArt") Then
            rpgHABArten.ItemLinks.Remove(rpgHABArten.ItemLinks.Item(i).Item)
         End If
      Next i

      Dim bciHabArt As List(Of DevExpress.XtraBars.BarCheckItem) = New List(Of DevExpress.XtraBars.BarCheckItem)()
      Dim rbcHabArt As DevExpress.XtraBars.Ribbon.RibbonControl = rpgHABArten.Ribbon
      Dim dtAllHabArt As DataTable = DorlaVex.C_Data.Table("SELECT ID, LANG, STANDART FROM T_HABART WHERE ISNULL(UNZULASSIG,0) = 0 ORDER BY LDNR")
      ' The group is shown only when at least one permitted type exists.
      rpgHABArten.Visible = dtAllHabArt.Rows.Count > 0

      For i = 0 To dtAllHabArt.Rows.Count - 1 Step 1
         Dim imKey As String
         ' Only the first three items get distinct images; the fourth and later reuse the centre
         ' image.
         Select Case i
            Case 0
               imKey = "alignhorizontalbottom"
            Case 1
               imKey = "alignhorizontalcenter"
            Case 2
               imKey = "alignhorizontaltop"
            Case Else
               imKey = "alignhorizontalcenter"
         End Select

         ' Names run bciHabArt1, bciHabArt2 and so on; the Tag holds the type ID and the Hint its
         ' LANG text, which the refresh helper reads back.
         Dim bciItem As New DevExpress.XtraBars.BarCheckItem With {.Name = "bciHabArt" & i + 1}
         bciItem.ImageOptions.ImageKey = imKey
         bciItem.ImageOptions.LargeImageKey = imKey

         rbcHabArt.Items.Add(bciItem)
         rpgHABArten.ItemLinks.Insert(i, bciItem)
         bciHabArt.Add(bciItem)

         CType(bciHabArt(i), DevExpress.XtraBars.BarItem).Visibility = DevExpress.XtraBars.BarItemVisibility.Always
         CType(bciHabArt(i), DevExpress.XtraBars.BarItem).Tag = dtAllHabArt.Rows(i)("ID").ToString
         ' The STANDART flag gives the default check; it is replaced below when the header already
         ' has quantities.
         bciHabArt(i).Checked = Not IsDBNull(dtAllHabArt.Rows(i)("STANDART")) AndAlso CBool(dtAllHabArt.Rows(i)("STANDART"))
         CType(bciHabArt(i), DevExpress.XtraBars.BarItem).Hint = dtAllHabArt.Rows(i)("LANG").ToString
      Next i

      dtAllHabArt = Nothing
      If bciHabArt.Count Then
         Dim strSelect As String = ""
         For i = 0 To bciHabArt.Count - 1
            ' For tags 3 and 7 this yields STK_HABART1 and KUB_HABART1 summing rows of type 3,
            ' then STK_HABART2 and KUB_HABART2 for type 7.
            strSelect = strSelect & IIf(i = 0, "", ",") & "SUM(CASE WHEN HAB.ID_T_HABART = " & CType(bciHabArt(i), DevExpress.XtraBars.BarItem).Tag & " THEN HAB.STK     ELSE NULL END) AS STK_HABART" & i + 1 & "," &
                                          "SUM(CASE WHEN HAB.ID_T_HABART = " & CType(bciHabArt(i), DevExpress.XtraBars.BarItem).Tag & " THEN HAB.KUBATUR ELSE NULL END) AS KUB_HABART" & i + 1
         Next i
         strSelect = "SELECT " & strSelect & " FROM HAB WHERE HAB.ID_HAB_KOPF = " & IdHabKopf
         Dim dtHabSumArt As DataTable

         Dim strTmp As String = ""
         ' An aggregate without GROUP BY returns one row even when no HAB row matches; a sum over
         ' no matching rows is NULL and reads as empty text.
         dtHabSumArt = DorlaVex.C_Data.Table(strSelect)
         For i = 0 To bciHabArt.Count - 1
            ' A type counts as used when its piece sum or its volume sum is present and nonzero;
            ' used tags are collected comma-separated.
            If (dtHabSumArt.Rows(0)("STK_HABART" & CStr(i + 1)).ToString <> "" AndAlso dtHabSumArt.Rows(0)("STK_HABART" & CStr(i + 1)) <> 0) OrElse (dtHabSumArt.Rows(0)("KUB_HABART" & CStr(i + 1)).ToString <> "" AndAlso dtHabSumArt.Rows(0)("KUB_HABART" & CStr(i + 1)) <> 0) Then
               strTmp = strTmp & IIf(strTmp = "", "", ",") & CType(bciHabArt(i), DevExpress.XtraBars.BarItem).Tag
            End If
         Next i
         dtHabSumArt = Nothing
         If Not strTmp = "" Then
            ' No comma means exactly one type has quantities, so only that item stays checked.
            If InStr(strTmp, ",") = 0 Then
               For i = 0 To bciHabArt.Count - 1
                  bciHabArt(i).Checked = (CType(bciHabArt(i), DevExpress.XtraBars.BarItem).Tag = strTmp)
               Next i
            Else
               Dim dtHabModelHabArt As DataTable
               ' With several used types, only the one ranked first by STANDART, then LDNR, is
               ' checked.
               dtHabModelHabArt = DorlaVex.C_Data.Table("SELECT ID FROM T_HABART WHERE ID IN (" & strTmp & ") ORDER BY STANDART DESC,LDNR ASC")
               For i = 0 To bciHabArt.Count - 1
                  bciHabArt(i).Checked = (CType(bciHabArt(i), DevExpress.XtraBars.BarItem).Tag = dtHabModelHabArt.Rows(0)("ID").ToString)
               Next i
               dtHabModelHabArt = Nothing
            End If
         End If
      End If

      HabForm_RefreshHabArtButtons(IdHabKopf, bciHabArt)
      Return bciHabArt

   End Function

   ''' <summary>
   ''' Each caption becomes the Hint, a line break, the piece sum with text 1041, a slash, and the
   ''' volume formatted as "0.000" with text 1042. Empty sums show as 0. The column order must match
   ''' the list order, since results are read by position number.
   ''' </summary>
   Public Shared Sub HabForm_RefreshHabArtButtons(ByVal IdHabKopf As Integer, ByVal lHabArt As List(Of DevExpress.XtraBars.BarCheckItem))
      If lHabArt.Count = 0 Then
         Exit Sub
      End If

      Dim colLocString As Microsoft.VisualBasic.Collection = WfpLocCore.C_Loc.LoadColString(2, "1041,1042", "")

      Dim i As Integer

      Dim strSelect As String = ""
      For i = 0 To lHabArt.Count - 1
         strSelect = strSelect & IIf(i = 0, "", ",") & "SUM(CASE WHEN HAB.ID_T_HABART = " & CType(lHabArt(i), DevExpress.XtraBars.BarItem).Tag & " THEN HAB.STK     ELSE NULL END) AS STK_HABART" & i + 1 & "," &
                                       "SUM(CASE WHEN HAB.ID_T_HABART = " & CType(lHabArt(i), DevExpress.XtraBars.BarItem).Tag & " THEN HAB.KUBATUR ELSE NULL END) AS KUB_HABART" & i + 1
      Next i
      strSelect = "SELECT " & strSelect & " FROM HAB WHERE HAB.ID_HAB_KOPF = " & IdHabKopf

      Dim dtHabSumArt As DataTable
      dtHabSumArt = DorlaVex.C_Data.Table(strSelect)

      For i = 0 To lHabArt.Count - 1

         CType(lHabArt(i), DevExpress.XtraBars.BarItem).Caption = CType(lHabArt(i), DevExpress.XtraBars.BarItem).Hint & vbCrLf &
                                                                  IIf(dtHabSumArt.Rows(0)("STK_HABART" & (CStr(i + 1))).ToString = "", 0, dtHabSumArt.Rows(0)("STK_HABART" & (CStr(i + 1))).ToString) & colLocString("1041") & "/" &
                                                                  CalbeTra.c_format.to_string(IIf(dtHabSumArt.Rows(0)("KUB_HABART" & (CStr(i + 1))).ToString = "", 0, dtHabSumArt.Rows(0)("KUB_HABART" & (CStr(i + 1)))), "0.000") & colLocString("1042")
      Next i

      dtHabSumArt = Nothing

   End Sub

End Class
