' Shows the T_ABSCHLAG records in a grid, either for browsing and maintenance or, in help mode, as
' a picker that hands back the chosen ID. Run stores the read-only and help flags, loads texts,
' wraps the grid menu, fills the lookup lists through ValueData, loads the grid through
' RefreshGrid, sets browse mode and opens the form modally. Focusing a grid row copies its fields
' into the edit controls and returns the form to browse mode. EnableButtons switches between
' browse mode (True) and edit mode (False) using the shared isReadOnly, bolHelp and gvMem state,
' so those must be set before it first runs.
Imports DevExpress.Utils
Imports DevExpress.XtraBars
Imports DevExpress.XtraGrid.Views.Base
Imports LanviVo
Imports CalbeTra
Imports JalviVia
Imports ObraBex
Imports DorlaVex
Imports WfpLocCore

Partial Public Class F_A_T_ABSCHLAG
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' Calls the full overload with an empty ID and help mode off, so bbiAuswahl stays disabled and
    ''' any selection is discarded.
    ''' </summary>
    Public Function Run(ByVal pReadOnly As Boolean) As Boolean
        Dim strID As String = ""
        Return Run(pReadOnly, strID, False)
    End Function

    ''' <summary>
    ''' isReadOnly and bolHelp are assigned first because EnableButtons reads them. After ShowDialog
    ''' returns, bAusWahl decides the result: when True, the ID of the first selected row is written
    ''' to pIdT_AbschlagByRef.
    ''' </summary>
    Public Function Run(pReadonly As Boolean, ByRef pIdT_AbschlagByRef As String, ByVal isHelp As Boolean) As Boolean
        isReadOnly = pReadonly
        bolHelp = isHelp

        Dim col As Collection
        ' Loads localized text entry 784 and uses it as the caption of sbSelektion.
        col = C_Loc.LoadColString(0, "784", "")
        sbSelektion.Text = col.Item("784")

        ' gvMem must exist before EnableButtons runs, since EnableButtons calls gvMem.SetValue on
        ' every mode change.
        gvMem = New JalviVia.C_GridView_Menu(gvAbschlag)
        C_Loc.LoadFormStrings(Me, True)
        Dim br As New C_FormAction(Me)
        br.InitCustomActionMenu()

        ' Lookups are filled before the grid loads. RefreshGrid(0) focuses no particular row,
        ' because a zero ID skips the relocation step.
        ValueData()
        RefreshGrid(0)
        EnableButtons(True)
        C_Position.LoadFormDX(Me, New DevExpress.XtraGrid.GridControl() {gcAbschlag})
        ShowDialog()

        If bAusWahl = True Then
            pIdT_AbschlagByRef = gvAbschlag.GetDataRow(gvAbschlag.GetSelectedRows(0))("ID")
        End If
        Return bAusWahl

    End Function

    ''' <summary>
    ''' pValue True means browse mode: the group boxes are locked and the grid and navigation
    ''' buttons are active. False means edit mode: the group boxes open and only Save and Cancel
    ''' stay enabled.
    ''' </summary>
    Private Sub EnableButtons(pValue As Boolean)
        JalviVia.C_Layout.EnabledGroupBoxDX(Not pValue, gcMain)
        JalviVia.C_Layout.EnabledGroupBoxDX(Not pValue, gcBetriebswirtschaft)
        JalviVia.C_Layout.EnabledGroupBoxDX(Not pValue, gcKonten)

        ' sbSelektion is enabled only in edit mode, on a real row, when bbiNeu.Tag is not "NEW"
        ' and the row's IST_SELEKTION is true. The OrElse chain tests for DBNull before the
        ' comparison, so a null flag disables the button. In browse mode the button is always
        ' disabled.
        If gvAbschlag.FocusedRowHandle >= 0 And bbiNeu.Tag <> "NEW" Then
            If pValue OrElse IsDBNull(gvAbschlag.GetDataRow(gvAbschlag.FocusedRowHandle)("IST_SELEKTION")) OrElse gvAbschlag.GetDataRow(gvAbschlag.FocusedRowHandle)("IST_SELEKTION") = False Then
                sbSelektion.Enabled = False
            Else
                sbSelektion.Enabled = True
            End If
        Else
            sbSelektion.Enabled = False
        End If

        ' Read-only mode blocks New, Edit, Delete and Select in both modes. Edit and Delete also
        ' need a focused data row (handle >= 0).
        bbiNeu.Enabled = Not isReadOnly And pValue
        bbiBearbeiten.Enabled = Not isReadOnly And pValue And gvAbschlag.FocusedRowHandle >= 0
        bbiSpeichern.Enabled = Not pValue
        bbiAbbrechen.Enabled = Not pValue
        bbiLoschen.Enabled = Not isReadOnly And pValue And gvAbschlag.FocusedRowHandle >= 0
        bbiClose.Enabled = pValue
        bbiExport.Enabled = pValue
        bbiPrintPreview.Enabled = pValue
        ' Select is offered only in help mode, where the form works as a picker.
        bbiAuswahl.Enabled = Not isReadOnly And pValue And bolHelp And gvAbschlag.FocusedRowHandle >= 0
        ' Outside help mode the special-actions group and the find panel are hidden. Nothing in
        ' this code shows them again.
        If Not bolHelp Then
            rpgSpecialAktionen.Visible = False
            gvAbschlag.OptionsFind.AlwaysVisible = False
        End If
        gvMem.SetValue(pValue)
        If pValue Then
            gvAbschlag.Focus()
        End If
    End Sub

    ''' <summary>
    ''' pSelID is the ID of the row to focus after reloading. Zero means no row is focused.
    ''' </summary>
    Private Sub RefreshGrid(pSelID As Integer)
        Dim strSQL As String
        ' The WHERE clause keeps rows of the current ACL plus rows without one. For example, with
        ' ID_ACL 5, rows with ID_ACL_ORG 5 or NULL pass and 7 is dropped. IST_SUBSET is 1 whenever
        ' SUBSET_DEF is not null. LEFT JOINs keep records whose references are empty, leaving
        ' those joined columns null.
        strSQL = "SELECT T_ABSCHLAG.ID
      ,T_ABSCHLAG.NUMMER
      ,T_ABSCHLAG.KURZ
      ,T_ABSCHLAG.LANG
      ,T_ABSCHLAG.ID_T_ABSCHLAG_TYP
	  ,T_ABSCHLAG_TYP.NUMMER AS ABSCHLAG_STATISTIK_NUMMER
	  ,T_ABSCHLAG_TYP.LANG AS ABSCHLAG_STATISTIK_LANG
	  ,T_ABSCHLAG.WERT
	  ,T_ABSCHLAG.ID_ACL_ORG,ACL.KURZ ACLKURZ,ACL.LANG ACLLANG
	  , CAST(CASE  WHEN  T_ABSCHLAG.SUBSET_DEF IS  NULL THEN 0 ELSE 1 END AS BIT)  AS IST_SUBSET
	  ,T_ABSCHLAG.SUBSET_DEF
      ,T_ABSCHLAG.LDNR
      ,T_ABSCHLAG.STANDART
      ,T_ABSCHLAG.UNZULASSIG      
	  ,T_ABSCHLAG.MWST_WIE_HOLZ
	  ,T_ABSCHLAG.SKONTO
	  ,T_ABSCHLAG.WHEN_0_UNTERDRUCK
	  ,T_ABSCHLAG.ERLOESRELEVANT
	  ,T_ABSCHLAG_TYP.IST_SELEKTION 
      ,T_ABSCHLAG.ID_T_KLR_KOSTENTRAEGER,T_KLR_KOSTENTRAEGER.NUMMER AS T_KLR_KOSTENTRAEGER_NUMMER,T_KLR_KOSTENTRAEGER.LANG AS T_KLR_KOSTENTRAEGER_LANG
      ,T_ABSCHLAG.ID_T_KLR_TAETIGKEIT,T_KLR_TAETIGKEIT.NUMMER AS T_KLR_TAETIGKEIT_NUMMER,T_KLR_TAETIGKEIT.LANG AS T_KLR_TAETIGKEIT_LANG
      ,T_ABSCHLAG.ID_T_KLR_KOSTENART,T_KLR_KOSTENART.NUMMER AS T_KLR_KOSTENART_NUMMER,T_KLR_KOSTENART.LANG AS T_KLR_KOSTENART_LANG
      ,T_ABSCHLAG.ID_T_KLR_ERLOSART,T_KLR_ERLOSART.NUMMER AS T_KLR_ERLOSART_NUMMER,T_KLR_ERLOSART.LANG AS T_KLR_ERLOSART_LANG
      ,T_ABSCHLAG.ID_T_KONTO_ERLOS, T_KONTO_ERLOS.NUMMER AS T_KONTO_ERLOS_NR, T_KONTO_ERLOS.KURZ AS T_KONTO_ERLOS_KURZ, T_KONTO_ERLOS.LANG AS T_KONTO_ERLOS_LANG
	  ,T_ABSCHLAG.ID_T_KONTO_AUFWAND, T_KONTO_AUFWAND.NUMMER AS T_KONTO_AUFWAND_NR, T_KONTO_AUFWAND.KURZ AS T_KONTO_AUFWANDS_KURZ, T_KONTO_AUFWAND.LANG AS T_KONTO_AUFWAND_LANG				
FROM T_ABSCHLAG
    LEFT JOIN T_ABSCHLAG_TYP ON T_ABSCHLAG.ID_T_ABSCHLAG_TYP = T_ABSCHLAG_TYP.ID
    LEFT JOIN T_KLR_KOSTENTRAEGER ON  T_KLR_KOSTENTRAEGER.ID = T_ABSCHLAG.ID_T_KLR_KOSTENTRAEGER
    LEFT JOIN T_KLR_TAETIGKEIT ON  T_KLR_TAETIGKEIT.ID = T_ABSCHLAG.ID_T_KLR_TAETIGKEIT
    LEFT JOIN T_KLR_KOSTENART ON  T_KLR_KOSTENART.ID = T_ABSCHLAG.ID_T_KLR_KOSTENART        
    LEFT JOIN T_KLR_ERLOSART ON  T_KLR_ERLOSART.ID = T_ABSCHLAG.ID_T_KLR_ERLOSART
    LEFT JOIN ACL ON ACL.ID = T_ABSCHLAG.ID_ACL_ORG
    LEFT JOIN T_KONTO T_KONTO_ERLOS ON T_KONTO_ERLOS.ID = T_ABSCHLAG.ID_T_KONTO_ERLOS
    LEFT JOIN T_KONTO T_KONTO_AUFWAND ON T_KONTO_AUFWAND.ID = T_ABSCHLAG.ID_T_KONTO_AUFWAND
WHERE ISNULL(T_ABSCHLAG.ID_ACL_ORG," & C_SharedData.ID_ACL & ") = " & C_SharedData.ID_ACL & "    
ORDER BY T_ABSCHLAG.ID"

        gcAbschlag.DataSource = C_Data.Table(strSQL)

        With gvAbschlag
            ' Each mapped column takes its caption from the matching edit control's ValueCaption,
            ' and every other column is hidden. Hidden columns such as the ID_ references and the
            ' joined names stay in the DataRow for gvAbschlag_FocusedRowChanged.
            For intIndex As Integer = 0 To .Columns.Count - 1
                Select Case .Columns.Item(intIndex).FieldName
                    Case "ID"
                        .Columns.Item(intIndex).Caption = ucnID.ValueCaption
                    Case "NUMMER"
                        .Columns.Item(intIndex).Caption = uctNummer.ValueCaption
                    Case "KURZ"
                        .Columns.Item(intIndex).Caption = uctKurz.ValueCaption
                    Case "LANG"
                        .Columns.Item(intIndex).Caption = uctLang.ValueCaption
                    Case "ABSCHLAG_STATISTIK_NUMMER"
                        .Columns.Item(intIndex).Caption = uchAbschlagstatistik.ValueCaption
                    Case "WERT"
                        .Columns.Item(intIndex).Caption = ucnWert.ValueCaption
                    Case "IST_SUBSET"
                        .Columns.Item(intIndex).Caption = uccSubset_Def_Ist.ValueCaption
                    Case "LDNR"
                        .Columns.Item(intIndex).Caption = ucnLDNR.ValueCaption
                    Case "STANDART"
                        .Columns.Item(intIndex).Caption = uccStandart.ValueCaption
                    Case "UNZULASSIG"
                        .Columns.Item(intIndex).Caption = uccUnzulassig.ValueCaption
                    Case "MWST_WIE_HOLZ"
                        .Columns.Item(intIndex).Caption = uccMWST_WIE_HOLZ.ValueCaption
                    Case "SKONTO"
                        .Columns.Item(intIndex).Caption = uccSKONTO.ValueCaption
                    Case "WHEN_0_UNTERDRUCK"
                        .Columns.Item(intIndex).Caption = uccWHEN_0_UNTERDRUCK.ValueCaption
                    Case "ERLOESRELEVANT"
                        .Columns.Item(intIndex).Caption = uccERLOESRELEVANT.ValueCaption
                    Case Else
                        .Columns.Item(intIndex).Visible = False
                End Select
            Next
        End With
        gvAbschlag.ClearGrouping()
        ' Forces the grid to initialize so the LocateByDisplayText call below searches loaded
        ' rows.
        gcAbschlag.ForceInitialize()
        '************************************************************************************************
        'keinen Auswahleffeckt anzeigen daher wenn ein Focus vom Grid wegredirigiert wird kein Kasten
        '************************************************************************************************
        gvAbschlag.OptionsSelection.EnableAppearanceFocusedCell = False


        ' For an Integer, comparing with Nothing means comparing with 0, so pSelID 0 skips this
        ' step. The search matches the ID column's display text from row 0 and returns
        ' Integer.MinValue when nothing matches.
        If pSelID <> Nothing Then
            Dim intRow As Integer = gvAbschlag.LocateByDisplayText(0, gvAbschlag.Columns("ID"), pSelID)
            If intRow <> Integer.MinValue Then
                gvAbschlag.FocusedRowHandle = intRow
                ' Called directly so the edit controls show the relocated row. The handler ignores
                ' both arguments, so Nothing is accepted.
                gvAbschlag_FocusedRowChanged(Nothing, Nothing)

            End If
        End If


        ' Keeps the ID field read-only in both modes.
        ucnID.ValueLock = True

    End Sub

    ''' <summary>
    ''' Copies the focused row into the edit controls and always ends in browse mode.
    ''' </summary>
    Private Sub gvAbschlag_FocusedRowChanged(sender As Object, e As FocusedRowChangedEventArgs) Handles gvAbschlag.FocusedRowChanged
        Dim dr As DataRow

        ' For a negative handle no DataRow is returned, and dr is only used in the Else branch.
        dr = gvAbschlag.GetDataRow(gvAbschlag.FocusedRowHandle)
        If gvAbschlag.FocusedRowHandle < 0 Then
            ucnID.Value = ""
            uctNummer.Value = ""
            uctKurz.Value = ""
            uctLang.Value = ""
            uchAbschlagstatistik.Value = ""
            ucnLDNR.Value = ""
            ucnWert.Value = ""
            uchACL.Value = ""
            ' strSubSet holds the SUBSET_DEF text of the focused row and is cleared when no row is
            ' focused.
            strSubSet = ""
            uccSubset_Def_Ist.ValueChecked = False
            uccStandart.ValueChecked = False
            uccUnzulassig.ValueChecked = False
            uccMWST_WIE_HOLZ.ValueChecked = False
            uccSKONTO.ValueChecked = False
            uccWHEN_0_UNTERDRUCK.ValueChecked = False
            uccERLOESRELEVANT.ValueChecked = False

            uchKostenTraeger.Value = ""

            uchTaetigKeit.Value = ""

            uchKostenArt.Value = ""
            uchErlosArt.Value = ""

            uchKontoErlos.Value = ""
            uchKontoAufwand.Value = ""

        Else
            ' ToString turns DBNull into an empty string, so missing text values appear blank.
            ucnID.Value = dr("ID").ToString
            uctNummer.Value = dr("NUMMER").ToString
            uctKurz.Value = dr("KURZ").ToString
            uctLang.Value = dr("LANG").ToString
            ' Each lookup control takes three values: ValueID gets the foreign key, Value the
            ' number or short name, and ValueLong the long name.
            uchAbschlagstatistik.ValueID = dr("ID_T_ABSCHLAG_TYP").ToString
            uchAbschlagstatistik.Value = dr("ABSCHLAG_STATISTIK_NUMMER").ToString
            uchAbschlagstatistik.ValueLong = dr("ABSCHLAG_STATISTIK_LANG").ToString
            ucnLDNR.Value = dr("LDNR").ToString
            ucnWert.Value = dr("WERT").ToString

            uchACL.ValueID = dr("ID_ACL_ORG").ToString
            uchACL.Value = dr("ACLKURZ").ToString
            uchACL.ValueLong = dr("ACLLANG").ToString

            ' The checkbox flags take the column value directly, without ToString, so a true/false
            ' column value is expected.
            uccUnzulassig.ValueChecked = dr("UNZULASSIG")

            uccMWST_WIE_HOLZ.ValueChecked = dr("MWST_WIE_HOLZ")
            uccSKONTO.ValueChecked = dr("SKONTO")
            uccWHEN_0_UNTERDRUCK.ValueChecked = dr("WHEN_0_UNTERDRUCK")
            uccERLOESRELEVANT.ValueChecked = dr("ERLOESRELEVANT")


            uccStandart.ValueChecked = dr("STANDART")
            uccSubset_Def_Ist.ValueChecked = dr("IST_SUBSET")
            strSubSet = dr("SUBSET_DEF").ToString

            uchKostenTraeger.ValueID = dr("ID_T_KLR_KOSTENTRAEGER").ToString
            uchKostenTraeger.Value = dr("T_KLR_KOSTENTRAEGER_NUMMER").ToString
            uchKostenTraeger.ValueLong = dr("T_KLR_KOSTENTRAEGER_LANG").ToString

            uchTaetigKeit.ValueID = dr("ID_T_KLR_TAETIGKEIT").ToString
            uchTaetigKeit.Value = dr("T_KLR_TAETIGKEIT_NUMMER").ToString
            uchTaetigKeit.ValueLong = dr("T_KLR_TAETIGKEIT_LANG").ToString

            uchKostenArt.ValueID = dr("ID_T_KLR_KOSTENART").ToString
            uchKostenArt.Value = dr("T_KLR_KOSTENART_NUMMER").ToString
            uchKostenArt.ValueLong = dr("T_KLR_KOSTENART_LANG").ToString

            uchErlosArt.ValueID = dr("ID_T_KLR_ERLOSART").ToString
            uchErlosArt.Value = dr("T_KLR_ERLOSART_NUMMER").ToString
            uchErlosArt.ValueLong = dr("T_KLR_ERLOSART_LANG").ToString


            uchKontoErlos.ValueID = dr("ID_T_KONTO_ERLOS").ToString
            uchKontoErlos.Value = dr("T_KONTO_ERLOS_NR").ToString
            uchKontoErlos.ValueLong = dr("T_KONTO_ERLOS_LANG").ToString

            uchKontoAufwand.ValueID = dr("ID_T_KONTO_AUFWAND").ToString
            uchKontoAufwand.Value = dr("T_KONTO_AUFWAND_NR").ToString
            uchKontoAufwand.ValueLong = dr("T_KONTO_AUFWAND_LANG").ToString

        End If
        dr = Nothing
        ' Any focus change, including one made while editing, resets the form to browse mode.
        EnableButtons(True)
    End Sub

    ''' <summary>
    ''' Fills the lookup sources for statistic type, cost type and revenue type. Only entries whose
    ''' UNZULASSIG is null or 0 are offered. _STANDART reads 0 when STANDART is null.
    ''' </summary>
    Private Sub ValueData()
        C_Comm.uchSQL(uchAbschlagstatistik, "SELECT T_ABSCHLAG_TYP.ID,T_ABSCHLAG_TYP.NUMMER, T_ABSCHLAG_TYP.LANG FROM T_ABSCHLAG_TYP WHERE ISNULL(T_ABSCHLAG_TYP.UNZULASSIG,0) = 0 ORDER BY LDNR")

        Dim strSQL As String = "SELECT T_KLR_KOSTENART.ID, T_KLR_KOSTENART.NUMMER,T_KLR_KOSTENART.LANG, ISNULL(T_KLR_KOSTENART.STANDART,0) _STANDART  From T_KLR_KOSTENART WHERE  ISNULL(T_KLR_KOSTENART.UNZULASSIG,0) = 0  ORDER BY T_KLR_KOSTENART.LDNR, T_KLR_KOSTENART.NUMMER  "
        C_Comm.uchSQL(uchKostenArt, strSQL)

        C_Comm.uchSQL(uchErlosArt, "SELECT T_KLR_ERLOSART.ID, T_KLR_ERLOSART.NUMMER,T_KLR_ERLOSART.LANG ,ISNULL(T_KLR_ERLOSART.STANDART,0) _STANDART FROM T_KLR_ERLOSART WHERE ISNULL(T_KLR_ERLOSART.UNZULASSIG,0)=0 ORDER BY T_KLR_ERLOSART.LDNR")
    End Sub

End Class
