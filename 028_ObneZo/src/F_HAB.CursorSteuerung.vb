' Drives keyboard data entry on the form. When the capture type changes, the form clears the entry
' fields, loads that type's standard unit and type flags, and re-runs the dependent lookups and
' calculations. Pressing Enter in most editors calls CursorSteuerung, which moves focus along a
' semicolon-separated list of control names held per capture type in dtCursor. After the last
' field in that list, it saves the record and starts a new one. Folgefelder keeps a similar
' per-type table, dtFelder, and both tables must be filled by a "LOAD" call before any other call,
' because the other paths read them. Changes to piece count, length and bark value recompute the
' volume for per-log types, and the other handlers guard grid row changes, extend popup menus and
' forward map actions to the pile tab.
Imports DevExpress.Utils
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Base
Imports LanviVo
Imports DorlaVex
Imports MidetorNGcHAB
Imports MidetorLocCore
Imports JalviVia

Partial Public Class F_HAB
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' Resets the entry when the capture type changes. Length, diameter, piece count, quantity and
    ''' conversion factor are cleared only when their ValueLock flag is set, while the other fields
    ''' are always cleared. The type-dependent state (unit, flags, toolbar buttons, piece count) is
    ''' then rebuilt from the database before the dependent lookups are re-validated.
    ''' </summary>
    Private Sub uchErfassungsart_ValueChanged() Handles uchErfassungsart.ValueChanged
        uctErfassungsgruppe.Value = ""
        ucnStammNr.Value = ""
        uchFarbe.Value = ""
        uchKlst.Value = ""
        ' Each lookup is first re-validated and then its change handler is called directly, so
        ' that dependent effects run even though the value was not typed.
        uchHolzsorte.ValueCheck()
        uchHolzsorte_ValueChanged()
        uchRindenkennz.ValueCheck()
        uchRindenkennz_ValueChanged()
        If ucnLaenge.ValueLock Then ucnLaenge.Value = ""
        If ucnDm.ValueLock Then ucnDm.Value = ""
        If ucnStk.ValueLock Then ucnStk.Value = ""
        ucnTrocken.Value = ""
        ucnWasserGehalt.Value = ""
        ucnZopfdurchmesser.Value = ""
        If ucnMenge.ValueLock Then ucnMenge.Value = ""
        uchMe.ValueCheck()
        uchMe_ValueChanged()
        tsUFakt.IsOn = False
        If ucnUFakt.ValueLock Then ucnUFakt.Value = ""
        ucnKubatur.Value = ""
        ucRTFBemerkungHab.Value = ""
        ' Informationen löschen
        cl_Menge.SetNull()
        drVarHoehen = Nothing
        Call calcUfakt()
        ID_Mantel = ""
        Mantel_GesamntStk = 0

        ' The type's standard unit is loaded only for a new record, and not when uchMe is tagged
        ' "FOLGEND". In every other case the current unit is kept and only re-validated after this
        ' block.
        If bbiNeu.Tag = "NEW" AndAlso Not uchMe.Tag = "FOLGEND" Then
            'standard mengeneinheit holen
            Dim dtME As DataTable
            ' The join selects the unit that the capture type names as its standard, limited to
            ' allowed wood units. The "0" prefix keeps the SQL well formed: "12" becomes "ID =
            ' 012", which compares as 12, and an empty value becomes "ID = 0".
            dtME = C_Data.Table("SELECT T_ME.ID, T_ME.KURZ,T_ME.LANG  FROM T_ME " &
                                                " LEFT JOIN T_ERFASSUNGSART ON T_ERFASSUNGSART.ID_T_ME_STANDARD =T_ME.ID " &
                                                " WHERE ISNULL(T_ME.UNZULASSIG,0)=0 AND ISNULL(T_ME.HOLZ,0)=1   " &
                                                " AND T_ERFASSUNGSART.ID = 0" & uchErfassungsart.ValueID)

            ' With no match, all three unit properties are blanked, so no unit from the previous
            ' type survives.
            If dtME.Rows.Count > 0 Then
                uchMe.ValueID = dtME.Rows(0)("ID").ToString
                uchMe.Value = dtME.Rows(0)("KURZ").ToString
                uchMe.ValueLong = dtME.Rows(0)("LANG").ToString
            Else
                uchMe.ValueID = ""
                uchMe.Value = ""
                uchMe.ValueLong = ""
            End If
            dtME = Nothing
        End If
        uchMe.ValueCheck()

        ' If no row is found, both special toolbar buttons are hidden and per-log calculation is
        ' turned off. Otherwise the flags come from the type row.
        Dim dtEinzelStammCalc As DataTable = C_Data.Table("SELECT EINZELSTAMM_CALC,TYP FROM T_ERFASSUNGSART WHERE ID = 0" & uchErfassungsart.ValueID)
        If dtEinzelStammCalc.Rows.Count = 0 Then
            bbiMantel.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
            bbiHoehen.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
            Erfassungsart_EINZELSTAMM_CALC = False
            Erfassungsart_TYP = ""
        Else
            Erfassungsart_EINZELSTAMM_CALC = dtEinzelStammCalc.Rows(0)("EINZELSTAMM_CALC")
            Erfassungsart_TYP = dtEinzelStammCalc.Rows(0)("TYP").ToString

            ' Only one of the two buttons can be visible: Mantel for TYP "MANTEL", Hoehen for
            ' "HOEHEN", and neither for any other type.
            bbiMantel.Visibility = IIf(Erfassungsart_TYP = "MANTEL", DevExpress.XtraBars.BarItemVisibility.Always, DevExpress.XtraBars.BarItemVisibility.Never)
            bbiHoehen.Visibility = IIf(Erfassungsart_TYP = "HOEHEN", DevExpress.XtraBars.BarItemVisibility.Always, DevExpress.XtraBars.BarItemVisibility.Never)
        End If

        ' Runs only after Erfassungsart_EINZELSTAMM_CALC and Erfassungsart_TYP hold the new type's
        ' values.
        RefreshEingabePlicht()


        ' For "EINZEL" types the piece count is forced to 1, unless the record is marked as one
        ' whose count may differ. For a new record, the focused grid row's IST_KSTUCK decides
        ' this. For an existing record, the chosen class decides it, through T_KLST.IST_FSTUCK.
        If Erfassungsart_TYP = "EINZEL" Then
            Dim EinzStkMgDis As Boolean = False
            If bbiNeu.Tag = "NEW" Then
                ' AndAlso stops at the first false test, so the cell is read only when a data row
                ' is focused. The last operand is read only when the cell is non-empty, and it
                ' converts the cell to Boolean.
                EinzStkMgDis = gvHabdaten.FocusedRowHandle >= 0 AndAlso gvHabdaten.GetFocusedRowCellValue("IST_KSTUCK").ToString <> "" AndAlso gvHabdaten.GetFocusedRowCellValue("IST_KSTUCK")
            Else
                If uchKlst.ValueID <> "" Then
                    ' Exactly one matching class row is required, and only then is the count left
                    ' as it is.
                    Dim dtKlst As DataTable = C_Data.Table("SELECT IST_FSTUCK FROM T_KLST WHERE IST_FSTUCK = 1 AND ID = " & uchKlst.ValueID)
                    If dtKlst.Rows.Count = 1 Then EinzStkMgDis = True
                End If
            End If

            If EinzStkMgDis = False Then ucnStk.Value = 1
        End If


        Call Polter_Erfassungsart(Erfassungsart_TYP, False)

        GenNewStamNr()


        ' Final re-validation after all type-dependent changes, followed by CalculateStkl, so the
        ' class reflects the new state.
        uchHolzsorte.ValueCheck()
        uchRindenkennz.ValueCheck()
        uchHolzart.ValueCheck()
        uchGkl.ValueCheck()
        uchStkl.ValueCheck()
        CalculateStkl()
    End Sub
    ''' <summary>
    ''' The focused row can change only while bbiClose is enabled. While that button is disabled,
    ''' the user cannot move to another record.
    ''' </summary>
    Private Sub gvLosdaten_BeforeLeaveRow(sender As Object, e As RowAllowEventArgs) Handles gvLosdaten.BeforeLeaveRow
        e.Allow = bbiClose.Enabled
    End Sub
    Private Sub gvHabdaten_BeforeLeaveRow(sender As Object, e As RowAllowEventArgs) Handles gvHabdaten.BeforeLeaveRow
        e.Allow = bbiClose.Enabled
    End Sub

    ''' <summary>
    ''' With "LOAD", rebuilds dtFelder from every allowed capture type in LDNR order and returns "".
    ''' With any other action, returns the MODEL string stored for the current capture type. It
    ''' returns "" when no type is chosen, the type is not in the table, or the type has no model.
    ''' </summary>
    Private Function Folgefelder(pAction As String) As String
        Dim Result As String = ""

        If pAction = "LOAD" Then
            ' Each LOAD replaces the table completely, so a reload picks up changed models.
            dtFelder = New DataTable
            dtFelder.Columns.Add("ID_T_ERFASSUNGSART", GetType(Integer))
            dtFelder.Columns.Add("KURZ", GetType(String))
            dtFelder.Columns.Add("LANG", GetType(String))
            dtFelder.Columns.Add("ID_MODELS", GetType(String))
            dtFelder.Columns.Add("NAME", GetType(String))
            dtFelder.Columns.Add("MODEL", GetType(String))

            ' The LEFT JOIN keeps types that have no standard model. The relation key is built
            ' from the type ID, so type 7 matches RELATION 'FOLGE_FELDER_HAB_7'.
            Dim dt As DataTable = C_Data.Table("SELECT T_ERFASSUNGSART.ID,T_ERFASSUNGSART.KURZ,T_ERFASSUNGSART.LANG,MODELS.NAME,MODELS.MODEL, MODELS.ID AS ID_MODELS FROM T_ERFASSUNGSART" &
                                               " LEFT JOIN MODELS ON MODELS.RELATION = 'FOLGE_FELDER_HAB_' +CAST(T_ERFASSUNGSART.ID AS nvarchar) AND MODELS.STANDART = 1" &
                                               " WHERE ISNULL(T_ERFASSUNGSART.UNZULASSIG,0)=0 ORDER BY T_ERFASSUNGSART.LDNR")
            For i As Integer = 0 To dt.Rows.Count - 1
                Dim row As DataRow = dtFelder.NewRow
                row("ID_T_ERFASSUNGSART") = dt.Rows(i)("ID")
                row("KURZ") = dt.Rows(i)("KURZ").ToString
                row("LANG") = dt.Rows(i)("LANG").ToString
                ' Types without a joined model keep DBNull in the model columns. ToString turns
                ' DBNull into "", so later lookups return "".
                If dt.Rows(i)("ID_MODELS").ToString <> "" Then
                    row("ID_MODELS") = dt.Rows(i)("ID_MODELS").ToString
                    row("NAME") = dt.Rows(i)("NAME").ToString
                    row("MODEL") = dt.Rows(i)("MODEL").ToString
                End If

                dtFelder.Rows.Add(row)
            Next
            dt = Nothing
        Else
            If uchErfassungsart.ValueID <> "" Then
                ' The loop does not exit early, so if a type ID appears in more than one row, the
                ' last row's MODEL wins.
                For R As Integer = 0 To dtFelder.Rows.Count - 1
                    If dtFelder.Rows(R)("ID_T_ERFASSUNGSART").ToString = uchErfassungsart.ValueID Then
                        Result = dtFelder.Rows(R)("MODEL").ToString
                    End If
                Next
                ' Wrapping both the list and the name in semicolons matches whole control names
                ' only. For example, "ucnLaenge;ucnStk" becomes ";ucnLaenge;ucnStk;", and removing
                ' ";ucnStk;" leaves "ucnLaenge". For EINZEL capture types the piece count is
                ' therefore never a follow field.
                If Result <> "" AndAlso InStr(";" & Result & ";", ";ucnStk;") <> 0 Then
                    ' Prüfen ob es Einzelstammart ist 
                    If C_Data.Table("SELECT ID FROM T_ERFASSUNGSART WHERE TYP = 'EINZEL' AND ID = " & uchErfassungsart.ValueID).Rows.Count = 1 Then
                        Result = (";" & Result & ";").ToString.Replace(";ucnStk;", ";").Trim(";"c)
                    End If

                End If
            End If

        End If

        Return Result
    End Function
    ''' <summary>
    ''' With "LOAD", fills dtCursor the same way as Folgefelder, but from models whose relation is
    ''' 'CURSOR_HAB_&lt;id&gt;', and returns at once. "FIRST" focuses the first control in the
    ''' current type's list. Any other action moves from the active control to the next control in
    ''' the list; at the last entry it saves and starts a new record instead.
    ''' </summary>
    Private Sub CursorSteuerung(pAction As String)
        'pAction: FIRST -> setzt den Cursor ab Erfassungsart auf das erste Feld

        If pAction = "LOAD" Then
            dtCursor = New DataTable
            dtCursor.Columns.Add("ID_T_ERFASSUNGSART", GetType(Integer))
            dtCursor.Columns.Add("KURZ", GetType(String))
            dtCursor.Columns.Add("LANG", GetType(String))
            dtCursor.Columns.Add("ID_MODELS", GetType(String))
            dtCursor.Columns.Add("NAME", GetType(String))
            dtCursor.Columns.Add("MODEL", GetType(String))

            Dim dt As DataTable = C_Data.Table("SELECT T_ERFASSUNGSART.ID,T_ERFASSUNGSART.KURZ,T_ERFASSUNGSART.LANG,MODELS.NAME,MODELS.MODEL, MODELS.ID AS ID_MODELS FROM T_ERFASSUNGSART" &
                                               " LEFT JOIN MODELS ON MODELS.RELATION = 'CURSOR_HAB_' +CAST(T_ERFASSUNGSART.ID AS nvarchar) AND MODELS.STANDART = 1" &
                                               " WHERE ISNULL(T_ERFASSUNGSART.UNZULASSIG,0)=0 ORDER BY T_ERFASSUNGSART.LDNR")
            For i As Integer = 0 To dt.Rows.Count - 1
                Dim row As DataRow = dtCursor.NewRow
                row("ID_T_ERFASSUNGSART") = dt.Rows(i)("ID")
                row("KURZ") = dt.Rows(i)("KURZ").ToString
                row("LANG") = dt.Rows(i)("LANG").ToString
                If dt.Rows(i)("ID_MODELS").ToString <> "" Then
                    row("ID_MODELS") = dt.Rows(i)("ID_MODELS").ToString
                    row("NAME") = dt.Rows(i)("NAME").ToString
                    row("MODEL") = dt.Rows(i)("MODEL").ToString
                End If

                dtCursor.Rows.Add(row)
            Next
            dt = Nothing
            Return
        End If


        ' Records whether focus was placed or the record was saved. When neither happened, the
        ' fallback at the end takes over.
        Dim bolFindFocus As Boolean = False

        If uchErfassungsart.ValueID <> "" Then
            Dim Result As String = ""
            For R As Integer = 0 To dtCursor.Rows.Count - 1
                If dtCursor.Rows(R)("ID_T_ERFASSUNGSART").ToString = uchErfassungsart.ValueID Then
                    Result = dtCursor.Rows(R)("MODEL").ToString
                End If
            Next

            If Result <> "" Then
                ' For example, "uchHolzart;ucnLaenge;ucnMenge" splits into three names, and their
                ' order is the order in which the cursor moves.
                Dim cursorField() As String = Split(Result, ";")
                If pAction = "FIRST" Then
                    ' An empty first entry, as from a list beginning with ";", leaves focus
                    ' unplaced, so the capture type field is focused instead.
                    If cursorField(0) <> "" Then
                        ' Searching with True includes nested containers, so fields inside tab
                        ' pages are found. Only the first match is used.
                        Dim ctrlFind() As Control = Controls.Find(cursorField(0), True)
                        If ctrlFind.Length <> 0 Then
                            Dim tabs As DevExpress.XtraTab.XtraTabPage = getTabControl(ctrlFind(0))
                            ' Switches to the page holding the control before calling Focus,
                            ' because a control on a page that is not shown cannot take focus.
                            If tabs IsNot Nothing AndAlso xtcHabdaten.SelectedTabPage.Name <> tabs.Name Then xtcHabdaten.SelectedTabPage = tabs
                            ctrlFind(0).Focus()
                            bolFindFocus = True
                        End If
                    End If
                Else
                    ' Compares each list entry with the active control to find the current
                    ' position in the list.
                    For i As Integer = 0 To UBound(cursorField)
                        Dim ucname As String
                        Dim ctlName = Me.ActiveControl.GetType.Name
                        'Textbox mit Maske hat als ownerEdit die korrekte Bezeichnung
                        If ctlName = "TextBoxMaskBox" Then
                            ucname = DirectCast(Me.ActiveControl, DevExpress.XtraEditors.TextBoxMaskBox).OwnerEdit.Name
                        Else
                            ucname = Me.ActiveControl.Name
                        End If
                        ' With the list "uchHolzart;ucnLaenge;ucnMenge": Enter in ucnLaenge (i =
                        ' 1) focuses ucnMenge, and Enter in ucnMenge (i = 2, the last index) saves
                        ' and then starts a new record.
                        If cursorField(i) = ucname Then
                            If i = UBound(cursorField) Then
                                ' The flag is set before the clicks, so no Tab key is sent after
                                ' saving.
                                bolFindFocus = True
                                bbiSpeichern.PerformClick()
                                ' A new record is started only if the new button is enabled after
                                ' saving.
                                If bbiNeu.Enabled Then bbiNeu.PerformClick()
                            Else
                                Dim ctrlFind() As Control = Controls.Find(cursorField(i + 1), True)
                                ' If the next name is not on the form, nothing is focused. Later
                                ' entries do not match the active control unless a name is
                                ' repeated, so the Tab fallback applies.
                                If ctrlFind.Length <> 0 Then
                                    Dim tabs As DevExpress.XtraTab.XtraTabPage = getTabControl(ctrlFind(0))
                                    If tabs IsNot Nothing AndAlso xtcHabdaten.SelectedTabPage.Name <> tabs.Name Then xtcHabdaten.SelectedTabPage = tabs
                                    ctrlFind(0).Focus()
                                    bolFindFocus = True
                                    Exit For
                                End If
                            End If

                        End If
                    Next
                End If

            End If
        End If


        ' The fallback: "FIRST" returns to the capture type field, and Enter anywhere else sends
        ' Tab, which moves to the next control in tab order.
        If bolFindFocus = False Then
            If pAction = "FIRST" Then
                uchErfassungsart.Focus()
            Else
                SendKeys.Send("{TAB}")
            End If
        End If

    End Sub
    ''' <summary>
    ''' Walks up the Parent chain recursively and returns the nearest ancestor that is an
    ''' XtraTabPage. It returns Nothing for a Nothing control, or when no ancestor is a tab page.
    ''' </summary>
    Private Function getTabControl(ctrl As Control) As DevExpress.XtraTab.XtraTabPage
        If ctrl Is Nothing Then Return Nothing
        Dim parentCtrl = ctrl.Parent
        If parentCtrl Is Nothing Then Return Nothing

        If TypeOf parentCtrl Is DevExpress.XtraTab.XtraTabPage Then Return parentCtrl

        Return getTabControl(parentCtrl)
    End Function

    ''' <summary>
    ''' Every ValuePressEnter handler below passes "" to CursorSteuerung, so Enter advances from the
    ''' active control along the type's cursor list.
    ''' </summary>
    Private Sub uchErfassungsart_ValuePressEnter() Handles uchErfassungsart.ValuePressEnter
        CursorSteuerung("")
    End Sub
    Private Sub uctLosKopf_ValuePressEnter() Handles uctLosKopf.ValuePressEnter
        CursorSteuerung("")
    End Sub
    Private Sub uchKlst_ValuePressEnter() Handles uchKlst.ValuePressEnter
        CursorSteuerung("")
    End Sub
    Private Sub uchFarbe_ValuePressEnter() Handles uchFarbe.ValuePressEnter
        CursorSteuerung("")
    End Sub
    Private Sub uchProjektHab_ValuePressEnter() Handles uchProjektHab.ValuePressEnter
        CursorSteuerung("")
    End Sub
    Private Sub uchObjektHab_ValuePressEnter() Handles uchBetriebsNrHab.ValuePressEnter
        CursorSteuerung("")
    End Sub
    Private Sub uchAuftrag_ValuePressEnter() Handles uchAuftrag_Kopf.ValuePressEnter
        CursorSteuerung("")
    End Sub
    Private Sub uctPolter_ValuePressEnter() Handles uctPolter.ValuePressEnter
        CursorSteuerung("")
    End Sub
    Private Sub ucnStammNr_ValuePressEnter() Handles ucnStammNr.ValuePressEnter
        CursorSteuerung("")
    End Sub
    Private Sub uchRelTableHAB_ValuePressEnter() Handles uchRelTable1Hab.ValuePressEnter, uchRelTable2Hab.ValuePressEnter, uchRelTable3Hab.ValuePressEnter, uchRelTable4Hab.ValuePressEnter, uchRelTable5Hab.ValuePressEnter
        CursorSteuerung("")
    End Sub
    Private Sub ucdFreiDatumHab_ValuePressEnter() Handles ucdFreiDatum1Hab.ValuePressEnter, ucdFreiDatum2Hab.ValuePressEnter, ucdFreiDatum3Hab.ValuePressEnter, ucdFreiDatum4Hab.ValuePressEnter, ucdFreiDatum5Hab.ValuePressEnter
        CursorSteuerung("")
    End Sub
    Private Sub uctFreiTextHab_ValuePressEnter() Handles uctFreiText1Hab.ValuePressEnter, uctFreiText2Hab.ValuePressEnter, uctFreiText3Hab.ValuePressEnter, uctFreiText4Hab.ValuePressEnter, uctFreiText5Hab.ValuePressEnter
        CursorSteuerung("")
    End Sub
    Private Sub ucnFreiNumHab_ValuePressEnter() Handles ucnFreiNum1Hab.ValuePressEnter, ucnFreiNum2Hab.ValuePressEnter, ucnFreiNum3Hab.ValuePressEnter, ucnFreiNum4Hab.ValuePressEnter, ucnFreiNum5Hab.ValuePressEnter
        CursorSteuerung("")
    End Sub
    Private Sub ucnLKW_ValuePressEnter() Handles ucnLKW_Brutto.ValuePressEnter, ucnLKW_Tara.ValuePressEnter
        CursorSteuerung("")
    End Sub
    Private Sub ucnSchale_ValuePressEnter() Handles ucnSchale_Brutto.ValuePressEnter, ucnSchale_Netto.ValuePressEnter
        CursorSteuerung("")
    End Sub
    ''' <summary>
    ''' The conversion factor is recomputed on leaving these editors, but only while the editor is
    ''' enabled.
    ''' </summary>
    Private Sub uchHolzart_Leave(sender As Object, e As EventArgs) Handles uchHolzart.Leave
        If uchHolzart.Enabled Then calcUfakt()
    End Sub
    Private Sub uchHolzart_ValuePressEnter() Handles uchHolzart.ValuePressEnter
        CursorSteuerung("")
    End Sub
    Private Sub uchHolzsorte_Leave(sender As Object, e As EventArgs) Handles uchHolzsorte.Leave
        If uchHolzsorte.Enabled Then calcUfakt()
    End Sub
    Private Sub uchHolzsorte_ValuePressEnter() Handles uchHolzsorte.ValuePressEnter
        CursorSteuerung("")
    End Sub
    Private Sub uchGkl_Leave(sender As Object, e As EventArgs) Handles uchGkl.Leave
        If uchGkl.Enabled Then calcUfakt()
    End Sub
    Private Sub uchGkl_ValuePressEnter() Handles uchGkl.ValuePressEnter
        CursorSteuerung("")
    End Sub
    Private Sub uchStkl_ValuePressEnter() Handles uchStkl.ValuePressEnter
        CursorSteuerung("")
    End Sub
    Private Sub ucnLaenge_Leave(sender As Object, e As EventArgs) Handles ucnLaenge.Leave
        If ucnLaenge.Enabled Then calcUfakt()
    End Sub
    Private Sub ucnLaenge_ValuePressEnter() Handles ucnLaenge.ValuePressEnter
        CursorSteuerung("")
    End Sub
    Private Sub ucnTrocken_ValuePressEnter() Handles ucnTrocken.ValuePressEnter
        CursorSteuerung("")
    End Sub
    Private Sub ucnWasserGehalt_ValuePressEnter() Handles ucnWasserGehalt.ValuePressEnter
        CursorSteuerung("")
    End Sub
    Private Sub ucnZopfdurchmesser_ValuePressEnter() Handles ucnZopfdurchmesser.ValuePressEnter
        CursorSteuerung("")
    End Sub
    ''' <summary>
    ''' For per-log types, the quantity is computed from piece count, diameter, length and bark
    ''' value. The quantity change handler is then called directly, so its follow-up work runs.
    ''' Other types recompute the diameter instead. In both cases a new stem number is generated.
    ''' </summary>
    Private Sub ucnStk_ValueChanged() Handles ucnStk.ValueChanged
        If Erfassungsart_EINZELSTAMM_CALC Then
            ' When the chosen class equals IdKlstFstuck, the calculation uses 1 instead of the
            ' entered count. For example, a count of 5 with that class is calculated as 1.
            Dim klst As String = IIf(uchKlst.ValueID = IdKlstFstuck, 1, ucnStk.Value)
            ucnMenge.Value = WfpTimber.TimberCalculator.CalculateRundKubatur(klst, ucnDm.Value, ucnLaenge.Value, ucnRindeWert.Value, tsRindeProzent.IsOn, MengeRundungEinzel)
            ucnMenge_ValueChanged()
        Else
            CalculateDM()
        End If
        GenNewStamNr()
    End Sub
    Private Sub ucnStk_ValuePressEnter() Handles ucnStk.ValuePressEnter
        CursorSteuerung("")
    End Sub
    ''' <summary>
    ''' Ctrl in the quantity field opens the quantities dialog through bbiMengen. It then shows a
    ''' warning icon and a localized message looked up by key.
    ''' </summary>
    Private Sub ucnMenge_ValuePressCtrl() Handles ucnMenge.ValuePressCtrl
        bbiMengen.PerformClick()
        peMengeInfo.Image = SystemIcons.Exclamation.ToBitmap
        peMengeInfo.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        lcMengeInfo.Text = C_Loc.MeldungText("IN-HE-04")

    End Sub
    Private Sub ucnMenge_ValuePressEnter() Handles ucnMenge.ValuePressEnter
        CursorSteuerung("")
    End Sub
    ''' <summary>
    ''' After recomputing the factor, an empty result shows an information message. The doubled
    ''' braces in String.Format produce literal braces, so a caption "Faktor" gives the key
    ''' "IN-GL-48{Faktor}".
    ''' </summary>
    Private Sub uchMe_Leave(sender As Object, e As EventArgs) Handles uchMe.Leave
        If uchMe.Enabled Then
            calcUfakt()
            If ucnUFakt.Value = "" Then C_MssgBox.Meldung(String.Format("IN-GL-48{{{0}}}", ucnUFakt.ValueCaption), ucMssgBoxTyp.Information, "", "")
        End If
    End Sub
    ''' <summary>
    ''' A unit change affects only the diameter, and only for types without per-log calculation.
    ''' </summary>
    Private Sub uchMe_ValueChanged() Handles uchMe.ValueChanged
        If Erfassungsart_EINZELSTAMM_CALC = False Then
            CalculateDM()
        End If
    End Sub

    ''' <summary>
    ''' The unit lookup offers only the allowed wood units that TSP_ERFASSART_ME links to the
    ''' current capture type, ordered by LDNR. The "0" prefix works as in the standard-unit query.
    ''' </summary>
    Private Sub uchMe_ValueDataSource() Handles uchMe.ValueDataSource
        Dim strSQL As String = "SELECT T_ME.ID, T_ME.KURZ,T_ME.LANG " _
                   & " FROM T_ME " _
                   & " WHERE ISNULL(T_ME.UNZULASSIG,0)=0 AND ISNULL(T_ME.HOLZ,0)=1 " _
                   & " AND T_ME.ID IN (SELECT TSP.ID_T_ME FROM TSP_ERFASSART_ME TSP WHERE TSP.ID_T_ERFASSUNGSART = 0" & uchErfassungsart.ValueID & ")" _
                   & " ORDER BY T_ME.LDNR "

        C_Comm.uchSQL(uchMe, strSQL)

    End Sub
    Private Sub uchMe_ValuePressEnter() Handles uchMe.ValuePressEnter
        CursorSteuerung("")
    End Sub
    Private Sub ucnUFakt_ValuePressEnter() Handles ucnUFakt.ValuePressEnter
        CursorSteuerung("")
    End Sub
    Private Sub ucnKubatur_ValuePressEnter() Handles ucnKubatur.ValuePressEnter
        CursorSteuerung("")
    End Sub
    Private Sub uchRindenkennz_Leave(sender As Object, e As EventArgs) Handles uchRindenkennz.Leave
        If uchRindenkennz.Enabled Then calcUfakt()
    End Sub
    Private Sub uchRindenkennz_ValuePressEnter() Handles uchRindenkennz.ValuePressEnter
        CursorSteuerung("")
    End Sub
    ''' <summary>
    ''' The bark value drives the per-log volume in the same way as piece count. The class is
    ''' recalculated for every type.
    ''' </summary>
    Private Sub ucnRindeWert_ValueChanged() Handles ucnRindeWert.ValueChanged
        If Erfassungsart_EINZELSTAMM_CALC Then
            Dim klst As String = IIf(uchKlst.ValueID = IdKlstFstuck, 1, ucnStk.Value)
            ucnMenge.Value = WfpTimber.TimberCalculator.CalculateRundKubatur(klst, ucnDm.Value, ucnLaenge.Value, ucnRindeWert.Value, tsRindeProzent.IsOn, MengeRundungEinzel)
            ucnMenge_ValueChanged()
        End If
        CalculateStkl()
    End Sub
    Private Sub ucnRindeWert_ValuePressEnter() Handles ucnRindeWert.ValuePressEnter
        CursorSteuerung("")
    End Sub
    Private Sub ucnDm_ValuePressEnter() Handles ucnDm.ValuePressEnter
        CursorSteuerung("")
    End Sub
    Private Sub uchNA_ValuePressEnter() Handles uchNA.ValuePressEnter
        CursorSteuerung("")
    End Sub
    Private Sub uchKalamitat_ValuePressEnter() Handles uchKalamitat.ValuePressEnter
        CursorSteuerung("")
    End Sub
    Private Sub uchQuasator_ValuePressEnter() Handles uchQuasator.ValuePressEnter
        CursorSteuerung("")
    End Sub
    Private Sub uchGemarkung_ValuePressEnter() Handles uchGemarkung.ValuePressEnter
        CursorSteuerung("")
    End Sub
    Private Sub uchHabart_ValuePressEnter() Handles uchHabart.ValuePressEnter
        CursorSteuerung("")
    End Sub


    ''' <summary>
    ''' Same recalculation as for piece count, without generating a new stem number.
    ''' </summary>
    Private Sub ucnLaenge_ValueChanged() Handles ucnLaenge.ValueChanged
        If Erfassungsart_EINZELSTAMM_CALC Then
            Dim klst As String = IIf(uchKlst.ValueID = IdKlstFstuck, 1, ucnStk.Value)
            ucnMenge.Value = WfpTimber.TimberCalculator.CalculateRundKubatur(klst, ucnDm.Value, ucnLaenge.Value, ucnRindeWert.Value, tsRindeProzent.IsOn, MengeRundungEinzel)
            ucnMenge_ValueChanged()
        Else
            CalculateDM()
        End If

    End Sub

    Private Sub ucnRindeWert_Load(sender As Object, e As EventArgs) Handles ucnRindeWert.Load

    End Sub

    ''' <summary>
    ''' Map actions for piles are refused in read-only mode. They also need a selected record on the
    ''' active tab: the focused lot row, the focused entry row, or the focused pile ID.
    ''' </summary>
    Private Sub bbiAllePolter_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAllePolter.ItemClick
        If bolReadOnly Then
            C_MssgBox.Meldung("FE-G1-25", ucMssgBoxTyp.Cancel, "", "")
            Exit Sub
        End If

        Dim cf As Integer = 0
        Select Case xtcHAB.SelectedTabPage.Name
            Case xtpLosdaten.Name
                ' A negative row handle means no data row is focused, and cf then stays 0.
                If gvLosdaten.FocusedRowHandle >= 0 Then cf = gvLosdaten.GetDataRow(gvLosdaten.FocusedRowHandle)("ID").ToString
            Case xtpHabdaten.Name
                If gvHabdaten.FocusedRowHandle >= 0 Then cf = gvHabdaten.GetDataRow(gvHabdaten.FocusedRowHandle)("ID").ToString
            Case xtpPolterdaten.Name
                If ucTabPolter.FocusedPolterID > 0 Then cf = ucTabPolter.FocusedPolterID
        End Select


        ' A cf of 0 means nothing usable is selected, so a message is shown and no map action is
        ' started.
        If cf = 0 Then
            C_MssgBox.Meldung("FE-GL-01", ucMssgBoxTyp.Cancel, "", "")
            Exit Sub
        End If

        ucTabPolter.OnAction_Map(bbiAllePolter.Name)

    End Sub

    ''' <summary>
    ''' Map buttons pass their own Name to the pile tab as the action key, so renaming a button
    ''' changes the action sent.
    ''' </summary>
    Private Sub bbiPolterPosition_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiPolterPosition.ItemClick
        ucTabPolter.OnAction_Map(bbiPolterPosition.Name)
    End Sub

    ''' <summary>
    ''' Opens the per-log dialog for the focused entry row's ID, passing 0 as the second argument.
    ''' The dialog is disposed after Run returns, and nothing happens when no row is focused.
    ''' </summary>
    Private Sub SelEinzelstamm()
        If gvHabdaten.FocusedRowHandle < 0 Then Exit Sub
        Dim AF As New F_HAB_Einzelstamm
        AF.Run(gvHabdaten.GetDataRow(gvHabdaten.FocusedRowHandle)("ID"), 0)
        AF.Dispose()
    End Sub
    ''' <summary>
    ''' Adds a menu item that copies the caption and enabled state of bbiEinzelstamm and calls
    ''' SelEinzelstamm. Its Tag holds the button name.
    ''' </summary>
    Private Sub gvHabdaten_PopupMenuShowing(sender As Object, e As DevExpress.XtraGrid.Views.Grid.PopupMenuShowingEventArgs)
        If e.Menu Is Nothing = False Then
            'Einzelstamm
            Dim miEinzelstamm As New DevExpress.Utils.Menu.DXMenuItem(bbiEinzelstamm.Caption, AddressOf SelEinzelstamm)
            miEinzelstamm.Tag = bbiEinzelstamm.Name.ToString
            miEinzelstamm.Enabled = bbiEinzelstamm.Enabled

            ' The cast assumes the grid supplies a DXSubMenuItem as the menu.
            DirectCast(e.Menu, DevExpress.Utils.Menu.DXSubMenuItem).Items.Add(miEinzelstamm)


        End If
    End Sub

    ''' <summary>
    ''' Both grids pass True while the save button is disabled, so menu visibility follows the
    ''' editing state.
    ''' </summary>
    Private Sub gv_PopupMenuShowing(sender As Object, e As DevExpress.XtraGrid.Views.Grid.PopupMenuShowingEventArgs) Handles gvHabdaten.PopupMenuShowing, gvLosdaten.PopupMenuShowing
        C_GridDX.AllMenuInVisible(e, Not bbiSpeichern.Enabled)
    End Sub
    Private Sub lcLink_HyperlinkClick(sender As Object, e As HyperlinkClickEventArgs)
        ' UseShellExecute is required to open a URL in the default browser on .NET Core and later,
        ' where it defaults to False.
        Process.Start(New ProcessStartInfo("http://www.basemap.at/") With {.UseShellExecute = True})
    End Sub

    Private Sub bbiStartPoint_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiStartPoint.ItemClick
        ucTabPolter.OnAction_Map(bbiStartPoint.Name)
    End Sub

    Private Sub bbiEndPoint_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiEndPoint.ItemClick
        ucTabPolter.OnAction_Map(bbiEndPoint.Name)
    End Sub

    Private Sub bbiShowRoute_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiShowRoute.ItemClick
        ucTabPolter.OnAction_Map(bbiShowRoute.Name)
    End Sub

    Private Sub bbiClerarRoute_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiClerarRoute.ItemClick
        ucTabPolter.OnAction_Map(bbiClerarRoute.Name)
    End Sub

    ''' <summary>
    ''' Toggles the tab headers between horizontal and vertical. Any other orientation, such as
    ''' Default, becomes Horizontal.
    ''' </summary>
    Private Sub SetHeaderOrientation(sender As Object, e As EventArgs)
        If xtcHAB.HeaderOrientation = DevExpress.XtraTab.TabOrientation.Horizontal Then
            xtcHAB.HeaderOrientation = DevExpress.XtraTab.TabOrientation.Vertical
        Else
            xtcHAB.HeaderOrientation = DevExpress.XtraTab.TabOrientation.Horizontal
        End If
    End Sub

End Class
