' Tests warehouse bookings between stores and the picking of funding proofs for an invoice,
' against a database created for each test. Typed sets a field's text and runs its validation the
' way leaving the field would. AsUser runs code under login user 1 and restores the previous
' shared values afterwards. The form tests store exceptions from the UI callback and rethrow them
' after the form has closed. One test walks through several windows in a row with step helpers
' from other test classes.
Imports Xunit

''' <summary>
''' 028's warehouse, goods invoices from orders/claims, funding and time recording on a fresh stand-in database (made from db/).
''' </summary>
Public Class ObneZoLagerTests
    Inherits FreshDatabaseTest

    Public Sub New()
        MyBase.New("obnezo-lager-")
        ' Set in the constructor, so every test here gives the list generators the fresh database.
        JaldeRio.C_ObneZoGenDLL.SetConnectionString = _connStr
    End Sub

    ''' <summary>Types pText into the field and leaves it, as a user does (the field's Validating check).</summary>
    Private Shared Sub Typed(pField As Object, pText As String)
        Dim flags = Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public
        ' txtValue is the inner text box of the field control, and its text is set directly.
        pField.GetType().GetProperty("txtValue", flags).GetValue(pField).Text = pText
        Dim valid = pField.GetType().GetMethod("Valid", flags)
        ' The argument list is chosen by parameter count, because the field controls used here
        ' have a Valid method with either one or two parameters.
        valid.Invoke(pField, If(valid.GetParameters().Length = 1, New Object() {True}, New Object() {False, ""}))
    End Sub

    ''' <summary>Runs pAct as the logged-in user 1 (ACL 1), as the program does after the login.</summary>
    Private Shared Sub AsUser(pAct As Action)
        ' The current login values are kept, so the Finally block can put them back even when pAct
        ' throws.
        Dim user As Integer = LanviVo.C_SharedData.ID_User, acl As Integer = LanviVo.C_SharedData.ID_ACL
        LanviVo.C_SharedData.ID_User = 1 : LanviVo.C_SharedData.ID_ACL = 1
        Try
            pAct()
        Finally
            LanviVo.C_SharedData.ID_User = user : LanviVo.C_SharedData.ID_ACL = acl
        End Try
    End Sub

    ''' <summary>
    ''' Seeds store 1 (Quelle) with a stock-in of 10 units at price 5 of the only catalog item,
    ''' which is allowed in store 2 (Ziel), the store of booking header 1.
    ''' </summary>
    <Fact>
    Public Sub F_Lager_Buchung_NewTransfer_Save_BooksOutOfTheSourceAndIntoTheStore()
        For Each s In {"INSERT INTO T_ME (KURZ) VALUES (N'fm')",
                       "INSERT INTO T_LAGER (KURZ, ID_T_ME) VALUES (N'Quelle', 1)",
                       "INSERT INTO T_LAGER (KURZ, ID_T_ME) VALUES (N'Ziel', 1)",
                       "INSERT INTO WARENKATALOG (KURZ) VALUES (N'Fichte')",
                       "INSERT INTO TSP_LAGER_ARTIKEL (ID_T_LAGER, ID_WARENKATALOG) VALUES (2, 1)",
                       "INSERT INTO LAGERBUCHUNG_KOPF (ID_T_LAGER) VALUES (2)",
                       "INSERT INTO LAGERBUCHUNG (ID_T_LAGER, ID_T_WARENKATALOG_ZUGANG, MENGE_ZUGANG, PREIS_EINH_ZUGANG, DATUM_BUCHUNG) VALUES (1, 1, 10, 5, '2026-01-02')"}
            DorlaVex.C_Data.ExecuteSQL(s)
        Next
        Dim failure As Exception = Nothing, changed As Boolean
        ' As F_Lager_Kopf's booking of store 2's header 1 from source store 1 opens it.
        Using f As New Global.ObneZo.F_Lager_Buchung()
            Dim m As Func(Of String, Object) = Function(n) GetType(Global.ObneZo.F_Lager_Buchung).GetProperty(n, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(f)
            AddHandler f.Shown, Sub() f.BeginInvoke(New Action(
                Sub()
                    Try
                        m("bbiNeu").PerformClick()
                        Typed(m("uchQualitat"), "Fichte")
                        Typed(m("ucnMenge1"), "4")
                        ' The remaining stock follows from the amount typed: 10 booked in minus 4
                        ' entered gives 6, shown with three decimals.
                        Assert.Equal("6.000", m("ucnLagerStand").Value)
                        m("bbiSpeichern").PerformClick()
                        ' After saving, the grid shows exactly one booking.
                        Assert.Equal(1, m("gvLager").RowCount)
                    Catch ex As Exception
                        failure = ex
                    End Try
                    f.Close()
                End Sub))
            ' Run shows the form, so the Shown handler fires inside this call; AsUser wraps it so
            ' the save happens as user 1.
            AsUser(Sub() changed = f.Run(1, 2, 1, False))
        End Using
        If failure IsNot Nothing Then Throw New Exception("in the form", failure)
        Assert.True(changed)
        ' LAGERBUCHUNG_VON_ZU pairs the stock-in row (Z) in the target store with the stock-out
        ' row (A) in the source store.
        Dim t = DorlaVex.C_Data.Table("SELECT Z.ID_T_LAGER, Z.MENGE_ZUGANG, Z.PREIS_EINH_ZUGANG, A.ID_T_LAGER LAGER_VON, A.MENGE_ABGANG, A.ID_T_WARENKATALOG_ABGANG, Z.DATUM_BUCHUNG" &
                                      " FROM LAGERBUCHUNG_VON_ZU INNER JOIN LAGERBUCHUNG Z ON Z.ID = LAGERBUCHUNG_VON_ZU.ID_LAGERBUCHUNG_ZU INNER JOIN LAGERBUCHUNG A ON A.ID = LAGERBUCHUNG_VON_ZU.ID_LAGERBUCHUNG_VON")
        Assert.Equal(1, t.Rows.Count)
        Assert.Equal(2, CInt(t.Rows(0)("ID_T_LAGER")))
        Assert.Equal(4D, CDec(t.Rows(0)("MENGE_ZUGANG")))
        ' The unit price 5 is taken over from the source stock-in, since it was never typed.
        Assert.Equal(5D, CDec(t.Rows(0)("PREIS_EINH_ZUGANG")))
        Assert.Equal(1, CInt(t.Rows(0)("LAGER_VON")))
        Assert.Equal(4D, CDec(t.Rows(0)("MENGE_ABGANG")))
        ' The booking date is the current day.
        Assert.Equal(Today, CDate(t.Rows(0)("DATUM_BUCHUNG")).Date)
    End Sub
    <Fact>
    Public Sub F_Lager_Kopf_Add_FromTheSourceStorePicked_BooksIntoTheStore()
        ' Only Ziel has IST_HAB_AUSWAHL set, and TSP_LAGER_VERBINDUNG links Quelle (1) to Ziel
        ' (2), which makes Quelle a source of store 2.
        For Each s In {"INSERT INTO T_ME (KURZ) VALUES (N'fm')",
                       "INSERT INTO T_LAGER (KURZ, ID_T_ME, IST_HAB_AUSWAHL) VALUES (N'Quelle', 1, 0), (N'Ziel', 1, 1)",
                       "INSERT INTO TSP_LAGER_VERBINDUNG (ID_T_LAGER_VON, ID_T_LAGER_ZU) VALUES (1, 2)",
                       "INSERT INTO WARENKATALOG (KURZ) VALUES (N'Fichte')",
                       "INSERT INTO TSP_LAGER_ARTIKEL (ID_T_LAGER, ID_WARENKATALOG) VALUES (2, 1)",
                       "INSERT INTO LAGERBUCHUNG_KOPF (ID_T_LAGER, ID_ACL) VALUES (2, 1)",
                       "INSERT INTO LAGERBUCHUNG (ID_T_LAGER, ID_T_WARENKATALOG_ZUGANG, MENGE_ZUGANG, PREIS_EINH_ZUGANG, DATUM_BUCHUNG) VALUES (1, 1, 10, 5, '2026-01-02')"}
            DorlaVex.C_Data.ExecuteSQL(s)
        Next
        Dim offered As String = ""
        ' Store 2's booking header 1: Hinzufügen offers its source stores (the harvest entry, id 0, first); Quelle is picked.
        AdrEditOfficeCalendarJobsTests.WithSteps(Sub() AsUser(Sub()
                                                 Using f As New Global.ObneZo.F_Lager_Kopf()
                                                     f.Run(1, 2, False)
                                                 End Using
                                             End Sub),
            AdrEditOfficeCalendarJobsTests.StepOn(Of Global.ObneZo.F_Lager_Kopf)(Sub(w) CType(LogistikJobsTests.M(w, "sbAdd"), DevExpress.XtraEditors.SimpleButton).PerformClick()),
            AdrEditOfficeCalendarJobsTests.StepOn(Of ObraBex.GridHelp)(Sub(h)
                                                          Dim gv = CType(LogistikJobsTests.M(h, "gvHelp"), DevExpress.XtraGrid.Views.Grid.GridView)
                                                          ' Records the IDs of the first two offered rows, to
                                                          ' check the order.
                                                          offered = gv.GetRowCellValue(0, "ID").ToString & "," & gv.GetRowCellValue(1, "ID").ToString
                                                          ' Row 1 holds Quelle, ID 1.
                                                          gv.FocusedRowHandle = 1
                                                          CType(LogistikJobsTests.M(h, "bOK"), Windows.Forms.Button).PerformClick()
                                                      End Sub),
            AdrEditOfficeCalendarJobsTests.StepOn(Of Global.ObneZo.F_Lager_Buchung)(Sub(w)
                                                                       LogistikJobsTests.Click(w, "bbiNeu")
                                                                       Typed(LogistikJobsTests.M(w, "uchQualitat"), "Fichte")
                                                                       Typed(LogistikJobsTests.M(w, "ucnMenge1"), "4")
                                                                       LogistikJobsTests.Click(w, "bbiSpeichern")
                                                                       w.Close()
                                                                   End Sub),
            AdrEditOfficeCalendarJobsTests.StepOn(Of Global.ObneZo.F_Lager_Kopf)(Sub(w) w.Close()))
        ' The harvest entry, ID 0, comes first, then store 1.
        Assert.Equal("0,1", offered)
        Dim t = DorlaVex.C_Data.Table("SELECT Z.ID_T_LAGER, Z.MENGE_ZUGANG, A.ID_T_LAGER LAGER_VON FROM LAGERBUCHUNG_VON_ZU" &
                                      " INNER JOIN LAGERBUCHUNG Z ON Z.ID = LAGERBUCHUNG_VON_ZU.ID_LAGERBUCHUNG_ZU INNER JOIN LAGERBUCHUNG A ON A.ID = LAGERBUCHUNG_VON_ZU.ID_LAGERBUCHUNG_VON")
        ' Store 2 received 4 from store 1.
        Assert.Equal("2|4|1", String.Join("|", CInt(t.Rows(0)(0)), CDec(t.Rows(0)(1)), CInt(t.Rows(0)(2))))
    End Sub

    <Fact>
    Public Sub F_Rech_Waren_Forderung_ListsTheProofsNotYetInvoiced_ReturnsTheCheckedOnes()
        ' Three proofs with IDs 1 to 3 under funding header 1; proof 3 is already tied to invoice
        ' 9, so only proofs 1 and 2 should be listed.
        For Each s In {"INSERT INTO ADR_FOERDER (DIENSTLEISTER_SATZ) VALUES (12.5)",
                       "INSERT INTO FOERDER_KOPF (NUMMER, ID_ADR_FOERDER, ID_ACL_ORG) VALUES (N'F-1', 1, 1)",
                       "INSERT INTO T_FOERDER_MASSNAHME (KURZ, LANG) VALUES (N'PF', N'Pflanzung')",
                       "INSERT INTO FORDER_TATIGKEITSNACHWEIS (ID_FORDER_KOPF, ID_T_FORDER_MASSNAHME, LEISTUNGSDATUM, MENGE, BEMERKUNG) VALUES (1, 1, '2026-03-02', 2, N'Nord')",
                       "INSERT INTO FORDER_TATIGKEITSNACHWEIS (ID_FORDER_KOPF, ID_T_FORDER_MASSNAHME, LEISTUNGSDATUM, MENGE, BEMERKUNG) VALUES (1, 1, '2026-03-03', 3, N'Sued')",
                       "INSERT INTO FORDER_TATIGKEITSNACHWEIS (ID_FORDER_KOPF, ID_T_FORDER_MASSNAHME, LEISTUNGSDATUM, MENGE, BEMERKUNG) VALUES (1, 1, '2026-03-04', 4, N'schon')",
                       "INSERT INTO RECH_WAREN_FORDER_TATIGKEITSNACHWEIS (ID_RECH_WAREN, ID_FORDER_TATIGKEITSNACHWEIS) VALUES (9, 3)"}
            DorlaVex.C_Data.ExecuteSQL(s)
        Next
        Dim failure As Exception = Nothing, picked As ArrayList = Nothing
        ' As F_Rech_Waren's bbiForderung opens it for invoice 1.
        Using f As New Global.ObneZo.F_Rech_Waren_Forderung()
            Dim m As Func(Of String, Object) = Function(n) GetType(Global.ObneZo.F_Rech_Waren_Forderung).GetProperty(n, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(f)
            AddHandler f.Shown, Sub() f.BeginInvoke(New Action(
                Sub()
                    Try
                        ' The first node is the funding header and its first child is the measure,
                        ' whose children are the proofs.
                        Dim measure = CType(m("tlAK"), DevExpress.XtraTreeList.TreeList).Nodes(0).Nodes(0)
                        Assert.Equal(2, measure.Nodes.Count)
                        Assert.True(measure.Nodes(1).Checked) ' all proofs come checked; the user unchecks the first
                        ' Unchecking proof 1 leaves only proof 2 selected.
                        measure.Nodes(0).Checked = False
                        m("bbiAuswahl").PerformClick()
                    Catch ex As Exception
                        failure = ex
                        ' The form is closed here only on failure, so on success the bbiAuswahl
                        ' click must end the dialog.
                        f.Close()
                    End Try
                End Sub))
            ' Run opens the form for invoice 1 and returns the selected proofs.
            AsUser(Sub() picked = f.Run(1))
        End Using
        If failure IsNot Nothing Then Throw New Exception("in the form", failure)
        Assert.Equal(1, picked.Count)
        ' The first item of the only returned entry is the ID of proof 2.
        Assert.Equal("2", picked(0)(0).ToString)
    End Sub
End Class
