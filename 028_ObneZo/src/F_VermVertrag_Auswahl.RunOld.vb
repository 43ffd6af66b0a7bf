' Lets the user pick an open, released contract matching the header record of the table named in
' strTable, and returns a run code to the caller. RunOld stores the caller's arguments in fields,
' then RefreshGrid uses them to derive the contract ID, ACL, address category and customer, and
' loads the matching contracts into gcVertrag. If no contract qualifies, RunOld returns 1 without
' showing the form. Otherwise it sets column captions, focuses the contract already linked to the
' header and shows the form modally. A non-empty pAddCaption switches the form to wizard mode,
' which shows the cancel and continue buttons instead of select and close.
Imports MidetorLocCore
Imports DorlaVex
Imports MidetorNGgen
Imports DevExpress.XtraBars.Ribbon
Imports DevExpress.XtraBars
Partial Public Class F_VermVertrag_Auswahl
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' Returns bolExistVertrag, which RunOld sets to False when the grid comes back empty.
    ''' </summary>
    Public ReadOnly Property VertragExist() As Boolean
        Get
            Return bolExistVertrag
        End Get
    End Property

    Public Function RunOld(ByRef pIdKopfTableByRef As Integer, ByVal pStrTable As String, ByVal pOnlyExistsArtikel As Boolean, ByVal pAddCaption As String) As Integer
        ' These fields must be set before RefreshGrid, which reads all three to build its queries.
        IdKopfTable = pIdKopfTableByRef
        strTable = pStrTable
        onlyExistsArtikel = pOnlyExistsArtikel
        C_Loc.LoadFormStrings(Me, True)
        ' Starts at 0, so whatever the dialog's handlers leave in intRun after ShowDialog becomes
        ' the return value.
        intRun = 0

        ' RefreshGrid fills gcVertrag.DataSource and IdVertragKopf, and the row check and
        ' preselection below depend on both.
        RefreshGrid()
        Dim loc As Collection
        ' The keys requested here are the ones used as column captions below.
        loc = C_Loc.LoadColString(2, "762,767,768,796,764,2182,782", "")

        ' With no selectable contract, an invoice header loses its contract link and the
        ' keep-contracts flag is reset; other tables are left unchanged.
        If CType(gcVertrag.DataSource, DataTable).Rows.Count = 0 Then
            Select Case strTable
                Case "RECH_KOPF"
                    C_Data.ExecuteSQL("UPDATE RECH_KOPF SET ID_VERTRAG_KOPF = NULL,IST_VERTRAEGE_BEIBEHALTEN = 0 WHERE ID = " & IdKopfTable)
            End Select
            bolExistVertrag = False
            ' Returns 1 without showing the form.
            intRun = 1
        Else
            With gvVertrag
                ' Only the seven known columns get a localized caption, and every other column,
                ' including ID, is hidden.
                For i As Integer = 0 To .Columns.Count - 1
                    Select Case .Columns(i).FieldName
                        Case "NUMMER"
                            .Columns(i).Caption = loc("762")
                        Case "DATUM_LIEFER_BIS"
                            .Columns(i).Caption = loc("768")
                        Case "KURZBEZEICHNUNG"
                            .Columns(i).Caption = loc("796")
                        Case "DATUM_LIEFER_VON"
                            .Columns(i).Caption = loc("767")
                        Case "DATUM_VERTRAG"
                            .Columns(i).Caption = loc("764")
                        Case "VERTRAG_NR_EXTERN"
                            .Columns(i).Caption = loc("2182")
                        Case "BEMERKUNG_INTERN"
                            .Columns(i).Caption = loc("782")
                        Case Else
                            .Columns(i).Visible = False
                    End Select

                Next
            End With

            ' Focuses the contract already stored on the header so the current choice is
            ' preselected.
            If IdVertragKopf <> 0 Then
                Dim lng As Integer
                ' The search starts at row handle 0 (lng is still 0) and matches the ID column's
                ' display text.
                lng = gvVertrag.LocateByDisplayText(lng, gvVertrag.Columns("ID"), IdVertragKopf)
                ' Integer.MinValue means no row matched, so the focus stays where it was.
                If lng <> Integer.MinValue Then
                    gvVertrag.FocusedRowHandle = lng
                End If
            End If

            ' The keep button only makes sense for invoice headers, the only table whose link
            ' RunOld rewrites.
            bbiBeibehalten.Visibility = IIf(strTable = "RECH_KOPF", BarItemVisibility.Always, BarItemVisibility.Never)

            ' Wizard mode, when a caption is passed, shows cancel and continue in place of select
            ' and close.
            bbiAbbrechenWizz.Visibility = IIf(pAddCaption = "", BarItemVisibility.Never, BarItemVisibility.Always)
            bbiWeiterMitAuswahl.Visibility = IIf(pAddCaption = "", BarItemVisibility.Never, BarItemVisibility.Always)

            bbiAuswahl.Visibility = IIf(pAddCaption <> "", BarItemVisibility.Never, BarItemVisibility.Always)
            bbiClose.Visibility = IIf(pAddCaption <> "", BarItemVisibility.Never, BarItemVisibility.Always)
            ' For example, pAddCaption "Step 2" turns the title "Contract" into "Contract" plus
            ' ten spaces plus "Step 2".
            Me.Text = Me.Text & IIf(pAddCaption = "", "", StrDup(10, " ") & pAddCaption)

            ' Blocks until the form closes, after which intRun is returned.
            Me.ShowDialog()

        End If
        Return intRun

    End Function

    ''' <summary>
    ''' Derives the filter values from the header, or from a temp ID table, and binds the matching
    ''' contracts to the grid.
    ''' </summary>
    Private Sub RefreshGrid()
        Dim intIdAcl As Integer = 0
        Dim intIdTKatAdresse As Integer = 0
        Dim intIdAdrKu As Integer = 0
        Select Case strTable
            Case "RECH_KOPF"
                Dim dt As DataTable = C_Data.Table("SELECT ID_VERTRAG_KOPF,ID_ACL,ID_T_KAT_ADRESS,ID_ADR_KU FROM RECH_KOPF WHERE ID = " & IdKopfTable)
                If dt.Rows.Count = 1 Then
                    ' Prefixing "0" turns a DBNull (empty string) into 0 instead of an error, and
                    ' "15" becomes "015", which is 15.
                    IdVertragKopf = CInt("0" & dt.Rows(0).Item("ID_VERTRAG_KOPF").ToString())
                    intIdAcl = CInt("0" & dt.Rows(0).Item("ID_ACL").ToString())
                    intIdTKatAdresse = CInt("0" & dt.Rows(0).Item("ID_T_KAT_ADRESS").ToString())
                    intIdAdrKu = CInt("0" & dt.Rows(0).Item("ID_ADR_KU").ToString())
                Else
                    ' An unknown header ID leaves the other filter values at 0.
                    IdVertragKopf = 0
                End If
            Case "ANGEBOT_KOPF"
                Dim dt As DataTable = C_Data.Table("SELECT ID_VERTRAG_KOPF,ID_ACL,ID_T_KAT_ADRESS,ID_ADR_KU FROM ANGEBOT_KOPF WHERE ID = " & IdKopfTable)
                If dt.Rows.Count = 1 Then
                    IdVertragKopf = CInt("0" & dt.Rows(0).Item("ID_VERTRAG_KOPF").ToString())
                    intIdAcl = CInt("0" & dt.Rows(0).Item("ID_ACL").ToString())
                    intIdTKatAdresse = CInt("0" & dt.Rows(0).Item("ID_T_KAT_ADRESS").ToString())
                    intIdAdrKu = CInt("0" & dt.Rows(0).Item("ID_ADR_KU").ToString())
                Else
                    IdVertragKopf = 0
                End If
            Case "BM_KOPF"
                Dim dt As DataTable = C_Data.Table("SELECT ID_VERTRAG_KOPF,ID_ACL,ID_ADR_KU FROM BM_KOPF WHERE ID = " & IdKopfTable)
                If dt.Rows.Count = 1 Then
                    IdVertragKopf = CInt("0" & dt.Rows(0).Item("ID_VERTRAG_KOPF").ToString())
                    intIdAcl = CInt("0" & dt.Rows(0).Item("ID_ACL").ToString())
                    intIdAdrKu = CInt("0" & dt.Rows(0).Item("ID_ADR_KU").ToString())
                Else
                    IdVertragKopf = 0
                End If
                ' BM_KOPF has no category column, so the lowest category ID flagged for outgoing
                ' invoices is used. MIN over no rows still returns one NULL row, which yields 0.
                Dim dtTKatAdresse As DataTable = C_Data.Table("SELECT MIN(ID) AS ID_T_KAT_ADRESS FROM T_KAT_ADRESS WHERE T_KAT_ADRESS.IST_AUSGANGSRECHNUNG = 1")
                If dtTKatAdresse.Rows.Count > 0 Then
                    intIdTKatAdresse = CInt("0" & dtTKatAdresse.Rows(0).Item(0).ToString())
                End If
            Case "BM_ANDERUNG"
                IdVertragKopf = 0
                intIdAcl = 0
                intIdAdrKu = 0
                intIdTKatAdresse = 0
                Dim dtTKatAdresse As DataTable = C_Data.Table("SELECT MIN(ID) AS ID_T_KAT_ADRESS FROM T_KAT_ADRESS WHERE T_KAT_ADRESS.IST_AUSGANGSRECHNUNG = 1")
                If dtTKatAdresse.Rows.Count > 0 Then
                    intIdTKatAdresse = CInt("0" & dtTKatAdresse.Rows(0).Item(0).ToString())
                End If
                ' #BMVertragIDs must already exist on this connection, filled by the caller with
                ' the BM_KOPF IDs.
                Dim dt As DataTable = C_Data.Table("SELECT TOP 1 ID_ACL FROM BM_KOPF WHERE ID IN (SELECT ID FROM #BMVertragIDs)")
                If dt.Rows.Count = 1 Then
                    intIdAcl = CInt("0" & dt.Rows(0).Item("ID_ACL").ToString())
                End If
                ' The customer is taken only when every listed record shares one ID_ADR_KU. For
                ' example, two different customers give two rows, so intIdAdrKu stays 0.
                Dim dtAdrKu As DataTable = C_Data.Table("SELECT ID_ADR_KU FROM BM_KOPF WHERE ID IN (SELECT ID FROM #BMVertragIDs) GROUP BY ID_ADR_KU")
                If dtAdrKu.Rows.Count = 1 Then
                    intIdAdrKu = CInt("0" & dtAdrKu.Rows(0).Item("ID_ADR_KU").ToString())
                End If

            Case "AUTOMAT_ABRECHNUNG"
                IdVertragKopf = 0
                intIdAcl = 0
                intIdAdrKu = 0
                intIdTKatAdresse = 0
                ' Same approach as BM_ANDERUNG, but the IDs come from #AutomatAbrVertragIDs and
                ' refer to RECH_KOPF rows.
                Dim dt As DataTable = C_Data.Table("SELECT TOP 1 ID_ACL FROM RECH_KOPF WHERE ID IN (SELECT ID FROM #AutomatAbrVertragIDs)")
                If dt.Rows.Count = 1 Then
                    intIdAcl = CInt("0" & dt.Rows(0).Item("ID_ACL").ToString())
                End If
                Dim dtTKatAdresse As DataTable = C_Data.Table("SELECT TOP 1 ID_T_KAT_ADRESS FROM RECH_KOPF WHERE ID IN (SELECT ID FROM #AutomatAbrVertragIDs)")
                If dtTKatAdresse.Rows.Count = 1 Then
                    intIdTKatAdresse = CInt("0" & dtTKatAdresse.Rows(0).Item("ID_T_KAT_ADRESS").ToString())
                End If
                Dim dtAdrKu As DataTable = C_Data.Table("SELECT ID_ADR_KU FROM RECH_KOPF WHERE ID IN (SELECT ID FROM #AutomatAbrVertragIDs) GROUP BY ID_ADR_KU")
                If dtAdrKu.Rows.Count = 1 Then
                    intIdAdrKu = CInt("0" & dtAdrKu.Rows(0).Item("ID_ADR_KU").ToString())
                End If
        End Select
        Dim str As String
        ' Only contracts that are released and not closed are listed. They must be in the derived
        ' category and either have no customer or the derived one. With intIdAdrKu 0, only
        ' contracts without a customer (or with ID 0) remain.
        str = "SELECT VERTRAG_KOPF.ID, VERTRAG_KOPF.NUMMER, VERTRAG_KOPF.DATUM_VERTRAG,VERTRAG_KOPF.VERTRAG_NR_EXTERN,ADR.KURZBEZEICHNUNG,VERTRAG_KOPF.DATUM_LIEFER_VON,VERTRAG_KOPF.DATUM_LIEFER_BIS,VERTRAG_KOPF.BEMERKUNG_INTERN " &
              "FROM VERTRAG_KOPF LEFT JOIN ADR ON ADR.ID = VERTRAG_KOPF.ID_ADR_KU  " &
              "WHERE ID_T_KAT_ADRESS = " & intIdTKatAdresse &
              " AND VERTRAG_KOPF.DATUM_ABGESCHLOSSEN IS NULL" &
              " AND VERTRAG_KOPF.DATUM_FREIGABE IS NOT NULL" &
              " AND (ID_ADR_KU IS NULL OR ID_ADR_KU = " & intIdAdrKu & ")" &
              C_Selection.ACL("VERTRAG_KOPF", intIdAcl) &
              IIf(onlyExistsArtikel, " AND VERTRAG_KOPF.ID IN (SELECT ID_VERTRAG_KOPF FROM VERTRAG_WAREN)", "") &
              " ORDER BY VERTRAG_KOPF.NUMMER"
        gcVertrag.DataSource = C_Data.Table(str)

    End Sub

    ''' <summary>
    ''' In wizard mode this closes the dialog without changing intRun here, so RunOld returns the 0
    ''' it set before ShowDialog.
    ''' </summary>
    Private Sub bbiAbbrechenWizz_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiAbbrechenWizz.ItemClick
        Me.Close()
    End Sub

    Private Sub bbiWeiter_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiWeiterMitAuswahl.ItemClick
        ' Continue runs the same code as the select button, passing no sender or event arguments.
        bbiAuswahl_ItemClick(Nothing, Nothing)
    End Sub

End Class
