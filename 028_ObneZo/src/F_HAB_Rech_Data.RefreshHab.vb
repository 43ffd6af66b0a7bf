' Fills the form's three grids (lot headers, piles and detail rows) from stored procedures bound
' to the shared IdHabKopf field, then captions the columns it wants to show and hides the rest.
' The pSelID argument of each refresh method never enters the query. A non-zero value only asks
' SetGridRowFocus to focus that row, and on success RefreshDef is called with "LOS", "POLTER" or
' "STAMM". The detail refresh also sends the first checked lHabArt entry as a type filter. The
' edit button refuses to start editing while bolReadOnly is set, or on the Stamm tab while no data
' row is focused; otherwise it disables the buttons through EnableButtons.
Partial Public Class F_HAB_Rech_Data
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

#Region "liste_felder"

#End Region

#Region "private Sub"

    ''' <summary>
    ''' Refresh-Daten für das GridControl Losdaten in Abhängigkeit des pSelID
    ''' </summary>
    ''' <param name="pSelID"></param>
    ''' <remarks></remarks>
    Private Sub RefreshHabLosKopf(ByVal pSelID As Integer)
        ' The lot list depends only on IdHabKopf, so that field must be set before this runs;
        ' pSelID is used further down for row focus alone.
        Me.gcLosdaten.DataSource = DorlaVex.C_Data.Table(
            "wfp_HAB_LOS_KOPF_SEL",
             {DorlaVex.C_Data.ParBindInt32("ID_HAB_KOPF", IdHabKopf)})

        With Me.gvLosdaten


            For icol = 0 To .Columns.Count - 1

                ' The columns come from the returned table, so any field not matched here,
                ' including one the procedure newly returns, is hidden. It is also removed from
                ' the customization form, so the user cannot show it again.
                Select Case .Columns(icol).FieldName

                    Case "LOSNR"
                        .Columns(icol).Caption = colString2("542") 'Loskopf.Nr.
                    Case "ADR_KURZ"
                        .Columns(icol).Caption = colString2("519") 'Lager
                    Case "SUM_HAB_KUBATUR"
                        .Columns(icol).Caption = colString2("576") 'Kubatur
                    Case "SUM_HAB_STK"
                        .Columns(icol).Caption = colString2("573") 'Stück
                    Case "T_ZUGANGSART_LANG"

                        .Columns(icol).Caption = colString2("447")  'Zugangsart

                    Case "T_LIEFERART_VK_LANG"

                        .Columns(icol).Caption = colString2("451") 'VK-Typ

                    Case "T_LIEFERART_EK_LANG"

                        .Columns(icol).Caption = colString2("455") 'EK-Typ

                    Case "T_EINSCHLAGSART_LANG"

                        .Columns(icol).Caption = colString2("459")  'Einschlagsart

                    Case "T_RUECKEART_LANG"

                        .Columns(icol).Caption = colString2("463") 'Rückeart

                    Case "T_ABFUHR_LANG"

                        .Columns(icol).Caption = colString2("467")  'Abfuhr

                    Case "LAGERORT"

                        .Columns(icol).Caption = colString2("521") 'Lagerort

                    Case "T_PROJEKT_LANG"

                        .Columns(icol).Caption = colString2("471")   'Projekt

                    Case "T_OBJEKT_LANG"

                        .Columns(icol).Caption = colString2("475")  'Objekt

                    ' The four STK/KUB_HABARTn pairs map to CaptionHabArt(0) to (3). For example,
                    ' n=1 gives the Stück text, a dash and the first type caption, so
                    ' CaptionHabArt needs at least four entries.
                    Case "STK_HABART1"

                        .Columns(icol).Caption = colString2("573") & "-" & CaptionHabArt(0)  'Stück

                    Case "KUB_HABART1"

                        .Columns(icol).Caption = colString2("576") & "-" & CaptionHabArt(0) 'Kubatur

                    Case "STK_HABART2"

                        .Columns(icol).Caption = colString2("573") & "-" & CaptionHabArt(1)  'Stück

                    Case "KUB_HABART2"

                        .Columns(icol).Caption = colString2("576") & "-" & CaptionHabArt(1) 'Kubatur

                    Case "STK_HABART3"

                        .Columns(icol).Caption = colString2("573") & "-" & CaptionHabArt(2)  'Stück

                    Case "KUB_HABART3"

                        .Columns(icol).Caption = colString2("576") & "-" & CaptionHabArt(2) 'Kubatur

                    Case "STK_HABART4"

                        .Columns(icol).Caption = colString2("573") & "-" & CaptionHabArt(3)  'Stück

                    Case "KUB_HABART4"

                        .Columns(icol).Caption = colString2("576") & "-" & CaptionHabArt(3) 'Kubatur


                    Case "KUNDE_N"

                        .Columns(icol).Caption = colString2("728") & " (n)"    'Name

                    Case "KUNDE_NR_N"

                        .Columns(icol).Caption = colString2("3797") & " (n)"

                    Case Else
                        .Columns(icol).Visible = False
                        .Columns(icol).OptionsColumn.ShowInCustomizationForm = False
                End Select

            Next


        End With


        '----------------------------------------------------

        gvLosdaten.ClearGrouping()
        ' Grouping is cleared and the grid initialized before focusing, so SetGridRowFocus works
        ' on the freshly loaded rows.
        gcLosdaten.ForceInitialize()

        'neuen Gridstyle effektive Row auch im neuen GridStyle anwenden wenn einmal genutzt
        gvLosdaten.OptionsSelection.EnableAppearanceFocusedCell = False

        ' For an Integer, Nothing is 0, so this tests pSelID <> 0. With 0 the grid keeps its
        ' default row and RefreshDef is not called.
        If pSelID <> Nothing Then
            'Neue ID anhand akt. Suchtext / Volltext?
            If SetGridRowFocus(pSelID, Me.gvLosdaten) Then
                'Durchführen der Suche
                RefreshDef("LOS")
            End If
        End If

    End Sub
    ''' <summary>
    ''' Refresh-Daten für das GridControl Polterdaten in Abhängigkeit des pSelID
    ''' </summary>
    ''' <param name="pSelID"></param>
    ''' <remarks></remarks>
    Private Sub RefreshPolter(ByVal pSelID As Integer)
        ' As with the lot list, the pile query is bound to IdHabKopf, not pSelID.
        Me.gcPolterdaten.DataSource = DorlaVex.C_Data.Table(
           "wfp_HAB_POLTER_SEL",
            {DorlaVex.C_Data.ParBindInt32("ID_HAB_KOPF", IdHabKopf)})

        With Me.gvPolterdaten


            For icol = 0 To .Columns.Count - 1

                Select Case .Columns(icol).FieldName

                    Case "NUMMER"
                        .Columns(icol).Caption = colString2("563")  'Polter
                    Case "T_ABFUHRSTATUS_LANG"
                        .Columns(icol).Caption = colString2("479")
                    Case "SUM_HAB_KUBATUR"
                        .Columns(icol).Caption = colString2("576") 'Kubatur
                    Case "SUM_HAB_STK"
                        .Columns(icol).Caption = colString2("573") 'Stück

                    Case "STK_HABART1"

                        .Columns(icol).Caption = colString2("573") & "-" & CaptionHabArt(0)  'Stück

                    Case "KUB_HABART1"

                        .Columns(icol).Caption = colString2("576") & "-" & CaptionHabArt(0) 'Kubatur


                    Case "STK_HABART2"

                        .Columns(icol).Caption = colString2("573") & "-" & CaptionHabArt(1)  'Stück

                    Case "KUB_HABART2"

                        .Columns(icol).Caption = colString2("576") & "-" & CaptionHabArt(1) 'Kubatur


                    Case "STK_HABART3"

                        .Columns(icol).Caption = colString2("573") & "-" & CaptionHabArt(2)  'Stück

                    Case "KUB_HABART3"

                        .Columns(icol).Caption = colString2("576") & "-" & CaptionHabArt(2) 'Kubatur

                    Case "STK_HABART4"

                        .Columns(icol).Caption = colString2("573") & "-" & CaptionHabArt(3)  'Stück

                    Case "KUB_HABART4"

                        .Columns(icol).Caption = colString2("576") & "-" & CaptionHabArt(3) 'Kubatur
                    Case "NL_POLTER_ID"
                        .Columns(icol).Caption = colString2("2259") 'Nachlagerpolter
                    ' Unmatched fields are hidden and kept out of the customization form, as in
                    ' the lot grid.
                    Case Else
                        .Columns(icol).Visible = False
                        .Columns(icol).OptionsColumn.ShowInCustomizationForm = False
                End Select

            Next


        End With


        '----------------------------------------------------


        gvPolterdaten.ClearGrouping()
        gcPolterdaten.ForceInitialize()

        'neuen Gridstyle effektive Row auch im neuen GridStyle anwenden wenn einmal genutzt
        gvPolterdaten.OptionsSelection.EnableAppearanceFocusedCell = False

        ' A pSelID of 0 skips focusing, and only a successful focus triggers RefreshDef("POLTER").
        If pSelID <> Nothing Then
            'Neue ID anhand akt. Suchtext / Volltext?
            If SetGridRowFocus(pSelID, Me.gvPolterdaten) Then
                'Durchführen der Suche
                RefreshDef("POLTER")
            End If
        End If


    End Sub
    ''' <summary>
    ''' Refresh-Daten für das GridControl Habdaten in Abhängigkeit des pSelID
    ''' </summary>
    ''' <param name="pSelID"></param>
    ''' <remarks></remarks>
    Private Sub RefreshHab(ByVal pSelID As Integer)

        ' The type filter 0 is sent when no entry in lHabArt is checked.
        Dim ihabartTmp As Integer = 0

        ' Only the first checked entry counts, and its Tag is converted to Integer. For example,
        ' with entries 2 and 3 checked, the Tag of entry 2 is used.
        For i = 0 To lHabArt.Count - 1

            If lHabArt(i).Checked Then

                ihabartTmp = lHabArt(i).Tag

                Exit For

            End If

        Next

        ' Unlike the other two queries, the parameter names carry a p prefix, and the detail rows
        ' are also filtered by the chosen type.
        Me.gcHabdaten.DataSource = DorlaVex.C_Data.Table(
           "wfp_HAB_SEL",
            {DorlaVex.C_Data.ParBindInt32("pID_HAB_KOPF", IdHabKopf),
            DorlaVex.C_Data.ParBindInt32("pID_T_HABART", ihabartTmp)})


        Dim C_ColumnCaptionHab = New C_ColumnCaptionHab


        '-----------------------------------
        'Caption über Klasse für ColumnCaption (C_ColumnCaptionHab) ermitteln
        With Me.gvHabdaten
            For icol = 0 To .Columns.Count - 1
                ' A column stays visible only if it is not an ID field and C_ColumnCaptionHab
                ' gives it a non-empty caption.
                Dim binCol As Boolean = True

                ' The prefix test is case-sensitive, so "ID_HAB_KOPF" is hidden without being
                ' passed to the caption class.
                If .Columns(icol).FieldName.StartsWith("ID") Then

                    binCol = False

                Else

                    C_ColumnCaptionHab.ColumnCaptionHab(.Columns(icol))

                    ' The caption object sets the caption on the column passed in, and an empty
                    ' caption after that call marks the column to be hidden.
                    binCol = .Columns(icol).Caption <> ""

                End If


                If Not binCol Then
                    .Columns(icol).Visible = False
                    .Columns(icol).OptionsColumn.ShowInCustomizationForm = False
                End If

            Next
        End With

        ' Runs after the captions are set and before grouping is cleared and the grid initialized.
        RefresfHabArt()

        gvHabdaten.ClearGrouping()
        gcHabdaten.ForceInitialize()

        'neuen Gridstyle effektive Row auch im neuen GridStyle anwenden wenn einmal genutzt
        gvHabdaten.OptionsSelection.EnableAppearanceFocusedCell = False

        ' As in the other grids, a non-zero pSelID is focused, and on success RefreshDef("STAMM")
        ' runs.
        If pSelID <> Nothing Then
            'Neue ID anhand akt. Suchtext / Volltext?
            If SetGridRowFocus(pSelID, Me.gvHabdaten) Then
                'Durchführen der Suche
                RefreshDef("STAMM")
            End If
        End If

    End Sub

#End Region

#Region "Events"

#Region "NavBar"

#Region "Bearbeiten"
    ''' <summary>
    ''' Read-only mode shows message FE-G1-25 and stops before any tab check.
    ''' </summary>
    Private Sub bbiBearbeiten_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiBearbeiten.ItemClick
        If bolReadOnly Then
            LanviVo.C_MssgBox.Meldung("FE-G1-25", LanviVo.ucMssgBoxTyp.Information, "", "")
            Exit Sub
        End If

        ' Only the Stamm tab needs a focused row; on other tabs, editing starts straight away by
        ' disabling the buttons.
        If (Me.xtcMain.SelectedTabPage.Name = Me.xtpStamm.Name) Then

            ' A negative handle means no data row is focused, for example in an empty grid or on a
            ' group row, so FE-GL-01 is shown and the buttons stay enabled.
            If Me.gvHabdaten.FocusedRowHandle < 0 Then

                LanviVo.C_MssgBox.Meldung("FE-GL-01", LanviVo.ucMssgBoxTyp.Information, "", "")

                Exit Sub

            End If

        End If

        '--Forms-------------------------------------------------
        Call Me.EnableButtons(False)
    End Sub
#End Region

#End Region

#End Region

End Class
