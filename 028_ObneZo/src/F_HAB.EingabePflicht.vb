' Works out which input controls on the HAB form are editable and required, locks the Los header
' fields, tracks tab read-only rights, and keeps Kubatur in step with Menge and UFakt.
' RefreshEingabePlicht reads the per-Erfassungsart field settings from the database and gives
' every known field a default row. It then applies each row to the control of that name, and
' applies the F/K piece rules last so they override the stored settings. RefreshEingabeKopfLos
' locks controls from the standard HAB_LOS model and sets BolGesperrtLos/BolFreigabenLos. The tab
' click handler uses those flags and the release dates to set bolReadOnly and the bci toggle
' buttons.
Imports DevExpress.XtraBars

Partial Class F_HAB
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' Keeps only the characters 0–9, and turns Nothing into "". For example "a1-2" becomes "12".
    ''' The result is appended to "ID = 0", so an empty ValueID queries ID 0 and "123" gives "ID =
    ''' 0123", which is 123.
    ''' </summary>
    Private Shared Function NurZiffern(ByVal pWert As String) As String
        If pWert Is Nothing Then Return ""
        Return New String(pWert.Where(Function(z) z >= "0"c AndAlso z <= "9"c).ToArray())
    End Function

    Private Sub RefreshEingabePlicht()
        Dim dtFeldeinstellungen As DataTable
        Dim Klst_Type As String = ""
        Dim Holzsorte_Fstk As String = ""
        Dim ArrEingabeFeld As ArrayList
        Dim dtKlst, dtHolzsorte As DataTable

        'Klst Typ (F/K) und Holzsorte mit Klst ermitteln
        If uchKlst.ValueID <> "" Then
            ' Returns 'F' for an F piece, 'K' for a K piece, or '' otherwise. If no row matches,
            ' Klst_Type stays "".
            dtKlst = DorlaVex.C_Data.Table("SELECT CASE WHEN IST_FSTUCK = 1 THEN 'F' WHEN IST_KSTUCK= 1 THEN 'K' ELSE '' END FROM T_KLST WHERE ID = 0" + NurZiffern(uchKlst.ValueID))
            If dtKlst.Rows.Count <> 0 Then
                Klst_Type = dtKlst.Rows(0)(0).ToString
            End If
            dtKlst = Nothing
            ' The Holzsorte is looked up only for F or K pieces, and only if it has IST_KLST = 1.
            ' Otherwise Holzsorte_Fstk stays "", and the settings loop later clears and locks
            ' uchKlst.
            If Klst_Type = "F" Or Klst_Type = "K" Then
                dtHolzsorte = DorlaVex.C_Data.Table("SELECT ID FROM T_HOLZSORTE WHERE IST_KLST = 1 AND ID = 0" + NurZiffern(uchHolzsorte.ValueID))
                If dtHolzsorte.Rows.Count <> 0 Then
                    Holzsorte_Fstk = dtHolzsorte.Rows(0)(0).ToString
                End If
                dtHolzsorte = Nothing
            End If
        End If

        ' Loads FELD/EINGABE/PLICHT rows for tree view HAB and the chosen Erfassungsart. If none
        ' is chosen, the filter becomes ID_T_ERFASSUNGSART = 0.
        dtFeldeinstellungen = DorlaVex.C_Data.Table("SELECT FELD,EINGABE,PLICHT FROM EINST_FELD_EING_PLICHT WHERE TREEVIEW = 'HAB' AND ID_T_ERFASSUNGSART = 0" + NurZiffern(uchErfassungsart.ValueID))

        'Check ob Eingabe_Feld fehlt in den Eingabe Plicht Einstellung
        ArrEingabeFeld = c_hab.Eingabe_Feld()
        For i = 0 To ArrEingabeFeld.Count - 1
            ' Element (1) of each Eingabe_Feld entry is the control name. A field with no settings
            ' row gets an in-memory row that is editable but not required, so every field is
            ' handled by the loop below. The database is not changed.
            If UBound(dtFeldeinstellungen.Select("FELD = '" & ArrEingabeFeld(i)(1) & "'")) < 0 Then
                Dim dataNewRow As DataRow
                dataNewRow = dtFeldeinstellungen.NewRow
                dataNewRow("FELD") = ArrEingabeFeld(i)(1)
                dataNewRow("EINGABE") = 1
                dataNewRow("PLICHT") = 0
                dtFeldeinstellungen.Rows.Add(dataNewRow)
            End If
        Next


        For Each dr In dtFeldeinstellungen.Rows
            If dr("FELD").ToString = "" Then Continue For

            ' Searches all nested controls by name and uses only the first match. Rows with an
            ' empty name or no matching control are skipped.
            Dim c As Control() = Me.Controls.Find(dr("FELD").ToString, True)
            If c.Length = 0 Then Continue For

            'ucKlst ist a Special da auch abhängig von Eingabe Klst oder nur Fstk/Klst
            If dr("FELD").ToString = "uchKLST" Then
                ' uchKlst is editable only when a matching IST_KLST Holzsorte was found and the
                ' row allows entry. Otherwise its value is cleared and it becomes locked and
                ' optional.
                If Holzsorte_Fstk = "" OrElse Not dr("EINGABE") Then
                    uchKlst.Value = ""
                    uchKlst.ValueLock = True
                    uchKlst.ValueRequired = False
                Else
                    uchKlst.ValueLock = False
                    uchKlst.ValueRequired = CBool(dr("PLICHT"))
                End If
                Continue For
            End If

            'Prüfen was der Control für ein Typ ist und dann die entsprechende Eigenschaft setzen
            If c(0).GetType.Name = "ucDate" Then
                ' Dispatches on the runtime type name. EINGABE = 0 locks the control, and PLICHT
                ' sets whether it is required. ucCheckbox gets only the lock, and controls of any
                ' other type are left unchanged.
                CType(c(0), ObraBex.ucDate).ValueLock = Not (dr("EINGABE"))
                CType(c(0), ObraBex.ucDate).ValueRequired = CBool(dr("PLICHT"))
            ElseIf c(0).GetType.Name = "ucHelp" Then
                CType(c(0), ObraBex.ucHelp).ValueLock = Not (dr("EINGABE"))
                CType(c(0), ObraBex.ucHelp).ValueRequired = CBool(dr("PLICHT"))
            ElseIf c(0).GetType.Name = "ucNumber" Then
                CType(c(0), ObraBex.ucNumber).ValueLock = Not (dr("EINGABE"))
                CType(c(0), ObraBex.ucNumber).ValueRequired = CBool(dr("PLICHT"))
            ElseIf c(0).GetType.Name = "ucText" Then
                CType(c(0), ObraBex.ucText).ValueLock = Not (dr("EINGABE"))
                CType(c(0), ObraBex.ucText).ValueRequired = CBool(dr("PLICHT"))
            ElseIf c(0).GetType.Name = "ucRTF" Then
                CType(c(0), ObraBex.ucRTF).ValueLock = Not (dr("EINGABE"))
                CType(c(0), ObraBex.ucRTF).ValueRequired = CBool(dr("PLICHT"))
            ElseIf c(0).GetType.Name = "ucCheckbox" Then
                CType(c(0), ObraBex.ucCheckbox).ValueLock = Not (dr("EINGABE"))
            End If
        Next

        'Kstück El: ürfen nie als "Stck" leingegeben werden => 1 Stamm Nr
        If Klst_Type = "K" Then
            ' For a K piece the count is fixed at 1 and a Stammnummer becomes mandatory.
            ucnStk.ValueLock = True
            ucnStk.Value = "1"
            ucnStammNr.ValueRequired = True
            'Fstück El: Kommt nur als Summenbuchung am Platzrückstand
        ElseIf Klst_Type = "F" Then

            'Fstück nur bei Neuanlage auch eingabe Klst
            If Me.bbiNeu.Tag = "NEW" _
            AndAlso Me.gvHabdaten.FocusedRowHandle >= 0 _
            AndAlso gvHabdaten.GetFocusedRowCellValue("IST_FSTUCK").ToString <> "" _
            AndAlso CBool(gvHabdaten.GetFocusedRowCellValue("IST_FSTUCK")) = True Then
                ' For an F piece uchKlst reopens only when bbiNeu is tagged "NEW" and the focused
                ' grid row has IST_FSTUCK true. This runs after the settings loop, so it overrides
                ' them.
                Me.uchKlst.ValueLock = False
            Else
                Me.uchKlst.ValueLock = True
            End If

            ' F pieces have count 0 and their origin fields (Farbe, Holzart, Holzsorte, Los,
            ' Polter, Quasator, Gemarkung) are locked, whatever the settings say.
            ucnStk.Value = "0"
            ucnStk.ValueLock = True
            uchFarbe.ValueLock = True
            uchHolzart.ValueLock = True
            uchHolzsorte.ValueLock = True
            uctLosKopf.ValueLock = True
            uctPolter.ValueLock = True
            uchQuasator.ValueLock = True
            uchGemarkung.ValueLock = True
        Else
            'Stammnummer: Eingabe Pflicht nur bei Kstück el
            ucnStammNr.ValueRequired = False
        End If

        'Einzelstamm + Fstück el : bei Neuanlage Option War automatisch
        'abhaendingID "Kstk El:" Gesperrt UND = 1 Stamm
        'abhaendingID "Fstk El:" Gesperrt
        uchHabart.ValueLock = (Klst_Type = "F")
        uchErfassungsart.ValueLock = (Klst_Type = "F")
        ' Reads ucnStk.Value after the K/F rules above. Example: Klst_Type "", bbiMantel not
        ' Always, count "1" and tsStammNr on gives an unlocked Stammnummer. Any count other than
        ' "1" locks it and also disables tsStammNr on the next line.
        ucnStammNr.ValueLock = Klst_Type = "F" Or bbiMantel.Visibility = BarItemVisibility.Always Or ucnStk.Value <> "1" Or Not tsStammNr.IsOn
        tsStammNr.Enabled = Not (Klst_Type = "F" Or bbiMantel.Visibility = BarItemVisibility.Always Or ucnStk.Value <> "1")

        ' Menge cannot be typed when the Erfassungsart type is MANTEL.
        ucnMenge.ValueLock = (Me.Erfassungsart_TYP = "MANTEL")
        ' Wassergehalt follows whatever lock ucnTrocken already has.
        ucnWasserGehalt.ValueLock = ucnTrocken.ValueLock

        ' The Los/Polter edit buttons appear only when their field is editable and its tab page is
        ' visible.
        sbLosEdit.Visible = Not uctLosKopf.ValueLock AndAlso xtpLosdaten.PageVisible
        sbPolterEdit.Visible = Not uctPolter.ValueLock AndAlso xtpPolterdaten.PageVisible

    End Sub
    Private Sub RefreshEingabeKopfLos()
        Dim i As Integer

        ' Applies the shared HAB_LOS_POLTER settings first, then adds the model-based locks on
        ' top.
        LanreTo.C_Controls.RefreshEingabePlicht(Me.Controls, "HAB_LOS_POLTER")

        ' The standard HAB_LOS model is a ';'-separated list of names. With no such model, nothing
        ' further is locked and the flags are untouched.
        Dim strEingabeAP As DataTable = DorlaVex.C_Data.Table("SELECT MODEL FROM MODELS WHERE RELATION = 'HAB_LOS' AND STANDART = 1")
        If strEingabeAP.Rows.Count <> 0 Then
            Dim arrEingabeAP = Split(strEingabeAP.Rows(0)("MODEL").ToString, ";")

            'Controlsliste zusammbstellen Kopfdaten (alle controls oberhalb der Linie)
            Dim ArrListControl As New ArrayList
            ' Collects the names of the direct children of the three Los panels.
            For i = 0 To gcHABLos.Controls.Count - 1
                ArrListControl.Add(gcHABLos.Controls.Item(i).Name)
            Next
            For i = 0 To gcLosRel.Controls.Count - 1
                ArrListControl.Add(gcLosRel.Controls.Item(i).Name)
            Next
            For i = 0 To gcLosFrei.Controls.Count - 1
                ArrListControl.Add(gcLosFrei.Controls.Item(i).Name)
            Next

            'Alle vorhandenen Controls laufen
            For i = 0 To ArrListControl.Count - 1
                ' The Los number and Los date are never locked here.
                If ArrListControl.Item(i) = "uctLosNr" Or ArrListControl.Item(i) = "ucdLos" Then Continue For
                Dim c As Control() = Me.Controls.Find(ArrListControl.Item(i), True)
                ' If a panel control is named as a model entry plus "Los" (for example uchFarbe
                ' and uchFarbeLos), the control without "Los" is locked instead. Every unmatched
                ' panel control is itself locked.
                For y = 0 To UBound(arrEingabeAP, 1)
                    If ArrListControl.Item(i) = arrEingabeAP(y) & "Los" Then
                        c = Me.Controls.Find(arrEingabeAP(y), True)
                    End If
                Next

                'Prüfen was der Control für ein Typ ist und dann die entsprechende Eigenschaft setzen
                If c.Length <> 0 Then
                    If c(0).GetType.Name = "ucDate" Then
                        CType(c(0), ObraBex.ucDate).ValueLock = True
                    ElseIf c(0).GetType.Name = "ucHelp" Then
                        CType(c(0), ObraBex.ucHelp).ValueLock = True
                    ElseIf c(0).GetType.Name = "ucNumber" Then
                        CType(c(0), ObraBex.ucNumber).ValueLock = True
                    ElseIf c(0).GetType.Name = "ucText" Then
                        CType(c(0), ObraBex.ucText).ValueLock = True
                    ElseIf c(0).GetType.Name = "ucRTF" Then
                        CType(c(0), ObraBex.ucRTF).ValueLock = True
                    ElseIf c(0).GetType.Name = "ucCheckbox" Then
                        CType(c(0), ObraBex.ucCheckbox).ValueLock = True
                    End If
                End If
            Next
            ' The flags are only ever set to True here. Any model entry containing the button name
            ' counts.
            For i = 0 To UBound(arrEingabeAP, 1)
                If arrEingabeAP(i).Contains("bciGesperrt") Then
                    BolGesperrtLos = True
                ElseIf arrEingabeAP(i).Contains("bciFreigaben") Then
                    BolFreigabenLos = True
                End If
            Next


            'Check ob eingabe möglich
            If Me.xtcHAB.SelectedTabPage.Name = xtpKopfdaten.Name Then
                ' On the header tab the buttons are enabled where the model does not claim them.
                ' On the Los tab they are enabled only where it does.
                Me.bciFreigaben.Enabled = Not Me.BolFreigabenLos
                Me.bciGesperrt.Enabled = Not Me.BolGesperrtLos
            ElseIf Me.xtcHAB.SelectedTabPage.Name = xtpLosdaten.Name Then
                Me.bciFreigaben.Enabled = Me.BolFreigabenLos
                Me.bciGesperrt.Enabled = Me.BolGesperrtLos
            End If

        End If


    End Sub
    Private Function TabRightsSet() As Boolean
        Dim strTabName As String

        ' Read-only when the whole form is read-only or no tab is selected. The Los and Polter
        ' tabs use their own right nodes, and other tabs inherit isReadOnlyMain.
        If isReadOnlyMain Or Me.xtcHAB.SelectedTabPage Is Nothing Then
            bolReadOnly = True
        Else
            strTabName = Me.xtcHAB.SelectedTabPage.Name

            'Check ob ReadOnly
            If strTabName = xtpLosdaten.Name Then
                bolReadOnly = LanviVo.C_Rights.IsNodeReadOnly("HAB_TAB_LOS")
            ElseIf strTabName = xtpPolterdaten.Name Then
                bolReadOnly = LanviVo.C_Rights.IsNodeReadOnly("HAB_TAB_POLTER")
            Else
                bolReadOnly = isReadOnlyMain
            End If
        End If

        Return bolReadOnly
    End Function
    ''' <summary>
    ''' Gives the same per-tab answer as TabRightsSet without storing it in bolReadOnly.
    ''' </summary>
    Private Function isTabReadOnly(ByVal pTabName As String) As Boolean
        Select Case pTabName
            Case xtpLosdaten.Name
                Return LanviVo.C_Rights.IsNodeReadOnly("HAB_TAB_LOS")
            Case xtpPolterdaten.Name
                Return LanviVo.C_Rights.IsNodeReadOnly("HAB_TAB_POLTER")
            Case Else
                Return isReadOnlyMain
        End Select
    End Function
    Private Sub xtcHAB_Click(sender As Object, e As EventArgs) Handles xtcHAB.Click
        'Check ob in den Modify Mode, wie zB OnAcrion_Map innerhalb ist 
        If bbiSpeichern.Enabled Then Exit Sub


        ' bolReadOnly is then set again from the same tab mapping, which needs a selected tab
        ' page.
        TabRightsSet()

        'Read only Status des TabPages checken
        Select Case Me.xtcHAB.SelectedTabPage.Name
            Case xtpLosdaten.Name
                bolReadOnly = LanviVo.C_Rights.IsNodeReadOnly("HAB_TAB_LOS")
            Case xtpPolterdaten.Name
                bolReadOnly = LanviVo.C_Rights.IsNodeReadOnly("HAB_TAB_POLTER")
            Case Else
                bolReadOnly = isReadOnlyMain
        End Select


        'Wegen Freigaben Status buttons etc
        If Me.xtcHAB.SelectedTabPage.Name = xtpKopfdaten.Name Then
            ' changedInCodeExc brackets the Checked assignments below, so they are marked as made
            ' in code. A button counts as checked when its date field is non-empty.
            changedInCodeExc = True
            'Freigaben Status buttons etc
            Me.bciFreigaben.Checked = (Me.ucHabKopf.ucdDatumFreigabe.Value <> "")
            Me.bciGesperrt.Checked = (Me.ucHabKopf.ucdDatumGesperrt.Value <> "")
            Me.bciAbgeschlossen.Checked = (Me.ucHabKopf.ucdDatumAbgeschl.Value <> "")
            changedInCodeExc = False

        ElseIf Me.xtcHAB.SelectedTabPage.Name = xtpLosdaten.Name Then
            changedInCodeExc = True
            'Freigaben Status buttons etc
            Me.bciFreigaben.Checked = (ucdDatumFreigabeLos.Value <> "")
            ' A Los counts as locked if either the head or the Los has a Gesperrt date.
            Me.bciGesperrt.Checked = (Me.ucHabKopf.ucdDatumGesperrt.Value <> "" OrElse ucdDatumGesperrtLos.Value <> "")
            changedInCodeExc = False

        ElseIf Me.xtcHAB.SelectedTabPage.Name = xtpPolterdaten.Name And Not Me.bolMapLoad Then
            ' The Polter map zooms to all only while bolMapLoad is False, and that flag is set
            ' before the call.
            Me.bolMapLoad = True
            Me.ucTabPolter.OnAction_Map("ZOOM_ALL")
        ElseIf Me.xtcHAB.SelectedTabPage.Name = xtpHabdaten.Name AndAlso KstuckOhneFstuck() Then
            ' Shows hint IN-HE-06 when the Habdaten tab is clicked and KstuckOhneFstuck returns
            ' True.
            LanviVo.C_MssgBox.Meldung("IN-HE-06", LanviVo.ucMssgBoxTyp.Ihinweis, "", "")
        End If

        'Buttons einblenden
        EnableButtons(True)
    End Sub
    Private Sub RefreshCaption()
        ' The caption is "HAB " followed by the head's name.
        Me.Text = "HAB " + ucHabKopf.uctName.Value
    End Sub
    Private Sub rpgExport_CaptionButtonClick(sender As Object, e As DevExpress.XtraBars.Ribbon.RibbonPageGroupEventArgs) Handles rpgExport.CaptionButtonClick
        ' The export popup opens whenever bbiExport is visible, even in read-only mode.
        If bbiExport.Visibility = BarItemVisibility.Always Then
            'Export immer obwohl read_only
            pmExport.ShowPopup(MousePosition)
        End If
    End Sub


    Private Sub KubaturCalculation(ByVal pStrMenge As String, pStrUfakt As String)
        ' Both values must parse as Double. Example: Menge "2" and UFakt "1.5" give Kubatur 3. If
        ' either fails, for example an empty Menge, Kubatur is set to Nothing.
        If Double.TryParse(pStrMenge, Nothing) And Double.TryParse(pStrUfakt, Nothing) Then
            ucnKubatur.Value = CDbl(pStrMenge) * CDbl(pStrUfakt)
        Else
            ucnKubatur.Value = Nothing
        End If
    End Sub

    Private Sub ucnMenge_Leave(sender As Object, e As EventArgs) Handles ucnMenge.Leave
        ' calcUfakt runs on leaving Menge only while the field is enabled.
        If ucnMenge.Enabled Then calcUfakt()
    End Sub

    Private Sub ucnMenge_ValueChanged() Handles ucnMenge.ValueChanged
        'Einzelstamm_CALC DM werden als Menge eingegeben, umrechnugn AUTO
        If Not Me.Erfassungsart_EINZELSTAMM_CALC Then CalculateDM()

        'Check ob im Change mode 
        If Not Me.bbiClose.Enabled Then
            ' Kubatur and the Menge table are recalculated only while bbiClose is disabled, which
            ' the code treats as change mode.
            KubaturCalculation(ucnMenge.Value, ucnUFakt.Value)
            calcDtMenge()
        End If

    End Sub

    Private Sub ucnUFakt_ValueChanged() Handles ucnUFakt.ValueChanged
        'Check ob im Change mode 
        If Not Me.bbiClose.Enabled Then
            ' UFakt changes recompute Kubatur under the same change-mode condition as Menge.
            KubaturCalculation(ucnMenge.Value, ucnUFakt.Value)
            calcDtMenge()
        End If

    End Sub

    Private Sub bbiKoordinaten_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiGmapRoute.ItemClick
        ' Passes the route button's own Name as the map action.
        Me.ucTabPolter.OnAction_Map(bbiGmapRoute.Name)
    End Sub
End Class
