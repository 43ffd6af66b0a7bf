' Runs a modal batch-edit dialog over a set of rail contract price rows (VERTRAG_PREIS_BAHN) given
' as a comma-separated ID list. Run labels the controls, fills the station and transport-mode
' pickers, then blocks in ShowDialog; afterwards it hands back bolChange and SelectedIDs. The
' apply button validates the input and then runs, in order, a price change for all IDs, per-row
' field updates and optional description regeneration. The dialog closes only if at least one of
' these ran; otherwise it stays open with a message.
Imports LanviVo.C_Layout
Imports LanviVo.C_Position
Imports LanviVo.C_Comm
Imports LanviVo.C_MssgBox
Imports ObneZo.c_vertrag
Imports DorlaVex.C_Data
Imports CalbeTra.c_format
Imports LanviVo
Imports DorlaVex
Imports MidetorLocCore
Imports ObraBex
Partial Public Class F_VertragBahn_SerienAnderung
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private WithEvents badcVertSerienAnderungDx As DevExpress.XtraBars.BarAndDockingController

    Public ReadOnly Property bolCopy As Boolean
        Get
            Return bolKopieren
        End Get
    End Property

    ''' <summary>
    ''' Shows the dialog modally and returns only after it closes. The result is True when a price,
    ''' field or description update was run. _SelectedIDs is a comma-separated list of VERTRAG_PREIS_BAHN IDs
    ''' and is written back after the dialog closes.
    ''' </summary>
    Public Function Run(ByRef _SelectedIDs As String) As Boolean
        SelectedIDs = _SelectedIDs

        Me.rgPreis.Properties.Items(0).Description = ColString("816")
        Me.rgPreis.Properties.Items(1).Description = ColString("817")
        Me.rgPreis.Properties.Items(2).Description = ColString("818")

        ' The title shows how many IDs are selected as commas plus one: "12,15,20" has length 8,
        ' or 6 without commas, so 8 - 6 + 1 = 3. An empty list still shows 1.
        Me.Text = ColString("799") & " " & ColString("811") & StrDup(10, " ") & ColString("822") & " " & Len(SelectedIDs) - Len(SelectedIDs.Replace(",", "")) + 1

        LoadFormStrings(Me, True)

        Dim FormAction As New CalneRio.C_FormAction(Me)
        FormAction.InitCustomActionMenu()

        ' Leaves out stations flagged UNZULASSIG, with NULL counted as 0, and sorts them by nation
        ' code, LDNR, then number.
        uchSQL(uchBahnhof, "SELECT T_BAHN_STATION.ID, T_BAHN_STATION.NUMMER, T_BAHN_STATION.LANG, T_NATIONEN.KURZ_INTER [" & ColString("1011") & "]" &
                           "  FROM T_BAHN_STATION" &
                           " LEFT JOIN T_NATIONEN ON T_NATIONEN.ID= T_BAHN_STATION.ID_T_NATIONEN " &
                           " WHERE ISNULL(T_BAHN_STATION.UNZULASSIG,0) =0 ORDER BY T_NATIONEN.KURZ_INTER, T_BAHN_STATION.LDNR, T_BAHN_STATION.NUMMER")
        ' A mode without a group row drops out, because the left-joined IST_LKW is then NULL and
        ' fails the "= 0" test.
        uchSQL(uchTransportmittel, "SELECT T_TRANSPORTMITTEL.ID,T_TRANSPORTMITTEL.KURZ,T_TRANSPORTMITTEL.LANG FROM T_TRANSPORTMITTEL LEFT JOIN T_TRANSPORTMITTEL_GR ON T_TRANSPORTMITTEL_GR.ID = T_TRANSPORTMITTEL.ID_T_TRANSPORTMITTEL_GR WHERE T_TRANSPORTMITTEL.UNZULASSIG=0 AND T_TRANSPORTMITTEL_GR.IST_LKW=0 ORDER BY T_TRANSPORTMITTEL.LDNR")

        rgPreis.SelectedIndex = 0
        LoadFormDX(Me)

        ' ShowDialog blocks here, so the lines below read the state the apply handler left when
        ' the form closed.
        Me.ShowDialog()

        Run = bolChange
        _SelectedIDs = SelectedIDs

    End Function

    Private Sub F_Vertrag_SerienAnderung_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Saves layout on every close, paired with LoadFormDX in Run.
        SaveFormDX(Me)
    End Sub

    Private Sub bbiClose_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiClose.ItemClick
        Me.Close()
    End Sub

    Private Sub bbiSerienAnderung_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiSerienAnderung.ItemClick

        ' Reset on each click so a rejected attempt cannot report a change.
        bolChange = False

        If Not RequiredCheckDX("", gcFilter) Then
            Exit Sub
        End If

        ' The range is checked only when both bounds are filled. For example, from 200 to 150
        ' shows the message and stops before anything is written.
        If (uccWaggongattung.ValueChecked Or uccKm.ValueChecked) AndAlso ucnKmVon.Value <> "" AndAlso ucnKmBis.Value <> "" Then
            If CInt(ucnKmBis.Value) < CInt(ucnKmVon.Value) Then
                Meldung("FE-GL-35{" & ucnKmBis.ValueCaption & "}", ucMssgBoxTyp.mssgOK, "", "")
                ucnKmBis.Focus()
                Exit Sub
            End If

        End If

        ' Any filled price field triggers a single price update covering the whole ID list, before
        ' any field updates run.
        If ucnPreisProzentual.Value <> "" Or ucnPreisAbsolut.Value <> "" Or ucnPreisFixwert.Value <> "" Then
            bolChange = True
            PreiseMengeAnderung(SelectedIDs)
        End If

        Dim Vertrag_ID() As String = SelectedIDs.Split(",")

        If uccWaggongattung.ValueChecked Or uccKm.ValueChecked Or uccBahnhof.ValueChecked Or uccDatumGultigBis.ValueChecked Then
            bolChange = True
            For I As Integer = Vertrag_ID.GetLowerBound(0) To Vertrag_ID.GetUpperBound(0)
                ' Unticked columns are assigned to themselves, so one statement covers every mix
                ' of checkboxes. A ticked but empty field writes NULL. A decimal comma becomes a
                ' dot for SQL, so "12,5" is written as 12.5.
                Dim CommandString As String = "UPDATE VERTRAG_PREIS_BAHN " &
                                            " SET ID_T_TRANSPORTMITTEL = " & If(uccWaggongattung.ValueChecked, If(uchTransportmittel.ValueID = "", " NULL", uchTransportmittel.ValueID), " ID_T_TRANSPORTMITTEL ") & " , " &
                                            "KM_VON = " & If(uccKm.ValueChecked, If(ucnKmVon.Value = "", " NULL", Replace(ucnKmVon.Value, ",", ".")), " KM_VON ") & " , " &
                                            "KM_BIS = " & If(uccKm.ValueChecked, If(ucnKmBis.Value = "", " NULL", Replace(ucnKmBis.Value, ",", ".")), " KM_BIS ") & " , " &
                                            "ID_T_BAHN_STATION = " & If(uccBahnhof.ValueChecked, If(uchBahnhof.ValueID = "", " NULL", uchBahnhof.ValueID), " ID_T_BAHN_STATION ") & " , " &
                                            "DATUM_GUELTIG_BIS = "

                ' The date follows the same three cases: unchanged when unticked, the converted
                ' date when filled, and NULL when empty.
                Dim DateString As Object
                If Not uccDatumGultigBis.ValueChecked Then
                    DateString = " DATUM_GUELTIG_BIS "
                ElseIf ucdDatumGultigBis.Value <> "" Then
                    DateString = TransDate_toSQL(ucdDatumGultigBis.Value)
                Else
                    DateString = " NULL"
                End If

                ExecuteSQL(CommandString & DateString & " WHERE ID = " & Vertrag_ID(I))
                ' After each row update, the contract that owns that row gets a header-change
                ' call.
                Call VERTRAG_KOPF_ANDERUNG("SELECT ID_VERTRAG FROM VERTRAG_PREIS_BAHN WHERE ID IN (" & Vertrag_ID(I) & ")")
            Next I

        End If

        'Bezeichnung aktualisieren
        If bciBeziechAktualisieren.Checked Then
            ' Regenerating descriptions counts as a change, so the dialog closes and Run
            ' returns True.
            bolChange = True
            For I As Integer = Vertrag_ID.GetLowerBound(0) To Vertrag_ID.GetUpperBound(0)
                ' An empty generated text keeps the current BEZEICHNUNG. Single quotes are doubled
                ' so the text stays a valid SQL literal.
                Dim Bezeichnung As String = AutoGenerateBezeichnung(Vertrag_ID(I))
                ExecuteSQL("UPDATE VERTRAG_PREIS_BAHN SET BEZEICHNUNG = " & If(Bezeichnung = "", " BEZEICHNUNG ", "'" & Replace(Bezeichnung, "'", "''") & "'") & " WHERE ID = " & Vertrag_ID(I))
            Next
        End If

        ' Nothing was selected to change. The focus goes to the price field that matches the
        ' chosen price mode.
        If bolChange = False Then
            Meldung("FE-GL-36", ucMssgBoxTyp.mssgOK, "", "")

            Select Case rgPreis.SelectedIndex

                Case 0
                    ucnPreisProzentual.Focus()

                Case 1
                    ucnPreisAbsolut.Focus()

                Case 2
                    ucnPreisFixwert.Focus()
            End Select
        Else
            ' Confirms the update and closes, so Run returns True.
            Meldung("IN-GL-32", ucMssgBoxTyp.mssgI, "", "")
            Me.Close()
        End If

    End Sub

End Class
