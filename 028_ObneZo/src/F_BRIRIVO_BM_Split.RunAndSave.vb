' Splits a readiness report: a copy of a source BEREITSMELDUNG record takes part of its released
' quantity, and the source keeps the rest. Run loads the source into the edit controls and blocks
' until the dialog closes. It then returns the new record's ID, or 0 on cancel. On save, the new
' number and the quantity are validated first. Then the source is copied, the edited fields and
' source dates are written onto the copy, and the entered quantity is subtracted from the source's
' MENGE_FREIG_ABFRACHT. The lookup controls fill themselves on demand from SQL, and the wood-type
' list is filtered by the selected wood grade.
Imports DevExpress.XtraBars
Imports DevExpress.Office.Utils
Imports DevExpress.XtraPrinting
Imports Microsoft.Data.SqlClient
Imports WfpLocCore
Imports CalneRio
Imports LanviVo
Imports DorlaVex
Imports WfpNGgen

Partial Public Class F_BRIRIVO_BM_Split
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private WithEvents badcData As DevExpress.XtraBars.BarAndDockingController

    Public Function Run(ByVal pID_BM_Source As Integer) As Integer

        ' Cl_GenNr must exist before RefreshData, because RefreshData reads its settings and may
        ' generate the number into uctNummer.
        ID_BereitsMeldung_Source = pID_BM_Source
        C_Loc.LoadFormStrings(Me, True)
        Call New C_FormAction(Me).InitCustomActionMenu()
        Cl_GenNr = New C_GenNr("LOGBER")

        ValueData()
        RefreshData(ID_BereitsMeldung_Source)
        ' EnableButtons inverts its argument, so passing False enables the form group and both
        ' buttons.
        EnableButtons(False)
        Me.rcBereitsMeldung.Focus()
        C_Position.LoadFormDX(Me)

        Me.MinimizeBox = False
        ' ShowDialog blocks until the form closes, so the return value reflects whichever of save
        ' or cancel ran last.
        Me.ShowDialog()

        Return ID_BereitsMeldung_New

    End Function

    Private Sub EnableButtons(ByVal pValue As Boolean)
        ' Every target receives the negation of pValue: True disables, False enables.
        JalviVia.C_Layout.EnabledGroupBoxDX(Not (pValue), gcForm)

        bbiSpeichernClose.Enabled = Not (pValue)
        bbiAbbrechen.Enabled = Not (pValue)
    End Sub
    Public Sub ValueData()

        Dim strSQL = _
               " SELECT T_HOLZSORTE.ID, T_HOLZSORTE.KURZ,T_HOLZSORTE.LANG  " + _
               " FROM T_HOLZSORTE " + _
               " WHERE ISNULL(T_HOLZSORTE.UNZULASSIG, 0) = 0 " + _
               " ORDER BY T_HOLZSORTE.LDNR "
        C_Comm.uchSQL(Me.uchHolzsorte, strSQL)

        C_Comm.uchSQL(Me.uchTransportmittel, "SELECT T_TRANSPORTMITTEL.ID,T_TRANSPORTMITTEL.KURZ,T_TRANSPORTMITTEL.LANG FROM T_TRANSPORTMITTEL WHERE T_TRANSPORTMITTEL.UNZULASSIG=0 ORDER BY T_TRANSPORTMITTEL.LDNR")


    End Sub
    ''' <summary>
    ''' Wood types are restricted to those linked to the current wood grade through TSP_HS_HA. If
    ''' uchHolzsorte.ValueID is empty or not numeric, TryParse leaves 0 and the query filters on
    ''' grade 0.
    ''' </summary>
    Private Sub uchHolzart_ValueDataSource() Handles uchHolzart.ValueDataSource
        Dim idHolzsorte As Integer = 0
        Integer.TryParse(uchHolzsorte.ValueID, idHolzsorte)
        Dim strSQL As String = " SELECT T_HOLZART.ID, T_HOLZART.KURZ,T_HOLZART.LANG  " + _
               " FROM T_HOLZART  " + _
               "LEFT JOIN TSP_HS_HA ON ID_T_HOLZART = T_HOLZART.ID" +
               " WHERE ISNULL(T_HOLZART.UNZULASSIG, 0) = 0 And ID_T_HOLZSORTE = " + idHolzsorte.ToString(System.Globalization.CultureInfo.InvariantCulture) + " ORDER BY T_HOLZART.LDNR "
        C_Comm.uchSQL(Me.uchHolzart, strSQL)
    End Sub

    Private Sub RefreshData(ByVal pIdItem As Integer)
        Dim sqlDataRow As DataRow
        Dim sqlDataTable As DataTable
        sqlDataTable = C_DATA.Table("wfp_BRIRIVO_BEREITSMELDUNG_SEL", _
                New SqlParameter() {C_DATA.ParBindInt32("pID_BEREITSMELDUNG", pIdItem)})


        'keine Daten
        If sqlDataTable.Rows.Count = 0 Then
            sqlDataRow = sqlDataTable.NewRow
        Else
            sqlDataRow = sqlDataTable.Rows(0)

        End If
        sqlDataTable = Nothing
        ' Prefixing "0" turns an empty value into "0" and a value such as "12" into "012", so CInt
        ' yields 0 or 12 without throwing.
        ID_AclOrg = CInt("0" & sqlDataRow("ID_ACL_ORG").ToString)
        ' OriginalMenge is the upper bound the save check enforces on the split quantity; an empty
        ' source quantity makes that bound 0.
        OriginalMenge = If(sqlDataRow("MENGE_FREIG_ABFRACHT").ToString = "", 0, sqlDataRow("MENGE_FREIG_ABFRACHT"))

        ' The title shows the source number and its quantity with two decimals, e.g. 150 becomes
        ' "150.00".
        Me.Text = colString("2178") & String.Format(" -  {0} , {1}: {2} ", sqlDataRow("NUMMER").ToString, colString("2234"), CalbeTra.c_format.to_string(OriginalMenge, "0.00"))
        Me.uchVorschlagFrachter.ValueID = sqlDataRow("ID_ADR_TRANSPORTER").ToString()
        Me.uchVorschlagFrachter.Value = sqlDataRow("ADR_TRANSPORTER_NUMMER").ToString()
        Me.uchVorschlagFrachter.ValueLong = sqlDataRow("ADR_TRANSPORTER_KURZBEZEICHNUNG").ToString()
        Me.uchTransportmittel.ValueID = sqlDataRow("ID_T_TRANSPORTMITTEL").ToString()
        Me.uchTransportmittel.Value = sqlDataRow("T_TRANSPORTMITTEL_KURZ").ToString()
        Me.uchTransportmittel.ValueLong = sqlDataRow("T_TRANSPORTMITTEL_LANG").ToString()

        Me.ucnMengeFreigAbfracht.Value = sqlDataRow("MENGE_FREIG_ABFRACHT").ToString()


        Me.uchHolzsorte.ValueID = sqlDataRow("ID_T_HOLZSORTE").ToString()
        Me.uchHolzsorte.Value = sqlDataRow("T_HOLZSORTE_KURZ").ToString()
        Me.uchHolzsorte.ValueLong = sqlDataRow("T_HOLZSORTE_LANG").ToString()

        Me.uchHolzart.ValueID = sqlDataRow("ID_T_HOLZART").ToString()
        Me.uchHolzart.Value = sqlDataRow("T_HOLZART_KURZ").ToString()
        Me.uchHolzart.ValueLong = sqlDataRow("T_HOLZART_LANG").ToString()

        ' The number field is locked unless the generator allows manual edits, and it is
        ' pre-filled when the generator can produce a number.
        uctNummer.ValueLock = Not Cl_GenNr.AllowManualEdit
        If Cl_GenNr.isPossibleGen = True Then
            Cl_GenNr.gen(uctNummer, 0)
        End If

    End Sub
    Private Function UniqueNummer() As Boolean
        Dim okResult As Boolean = False
        ' Returns True when at least one non-template record already uses the entered number,
        ' because the nonzero count converts to True. An empty number returns False without
        ' querying.
        If Me.uctNummer.Value <> "" Then
            Dim sqlDataTable As DataTable
            Dim strSQL As String

            strSQL = "SELECT COUNT(BEREITSMELDUNG.ID) AS POCET " &
                 " FROM BEREITSMELDUNG " &
                 " WHERE BEREITSMELDUNG.NUMMER ='" & Replace(Me.uctNummer.Value, "'", "''") & "' AND IST_VORLAGE=0"

            sqlDataTable = C_DATA.Table(strSQL)
            okResult = sqlDataTable.Rows(0)("POCET")


        End If
        Return (okResult)

    End Function
    Private Sub uchVorschlagFrachter_ValueDataSource() Handles uchVorschlagFrachter.ValueDataSource
        Dim strFrom As String = ""
        Dim strWhere As String = ""


        ' The organisation ID is passed with a leading "0", so 0 becomes "00". A blank strWhere
        ' leaves the WHERE clause off.
        C_Selection.MainFromWhere("ADR_JALVEVIA_6_HELP", strFrom, strWhere, 0 & ID_AclOrg)

        C_Comm.uchSQL(Me.uchVorschlagFrachter, "Select ADR.ID, ADR.NUMMER, ADR.KURZBEZEICHNUNG FROM " & strFrom & IIf(strWhere = "", "", " WHERE " & strWhere))
    End Sub


    Private Sub uchVorschlagFrachter_ValuePressCtrl() Handles uchVorschlagFrachter.ValuePressCtrl
        Dim objItem As New F_Adresse_Suchen

        ' ValuePressCtrlOK is set only when the search dialog reports a selection.
        If objItem.Run(uchVorschlagFrachter.ValueID, "ADR_JALVEVIA_6_HELP", 0 & ID_AclOrg) = True Then
            uchVorschlagFrachter.ValuePressCtrlOK = "ID"
        End If

        objItem.Dispose()

    End Sub

    Private Sub F_BRIRIVO_BM_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        C_Position.SaveFormDX(Me)
    End Sub
    Private Sub bbiAbbrechen_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiAbbrechen.ItemClick
        ' Resetting the new ID makes Run return 0 after a cancel.
        ID_BereitsMeldung_New = 0
        Me.Close()
    End Sub
    Private Sub bbiSpeichernClose_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiSpeichernClose.ItemClick
        If C_Layout.RequiredCheckDX(, gcMain) = True Then

            'Nummer -unikat 
            If UniqueNummer() = True Then
                C_MssgBox.Meldung("FE-GL-02", ucMssgBoxTyp.Exclamation)
                uctNummer.Focus()
                Exit Sub
            End If
            'MENGE_FREIG_ABFRACHT
            If ucnMengeFreigAbfracht.Value <> "" Then
                ' Example: with OriginalMenge 100, entering 120 is rejected, while 30 passes.
                If CalbeTra.c_format.to_decimal(ucnMengeFreigAbfracht.Value) > OriginalMenge Then
                    C_MssgBox.Meldung("FE-G1-11{Max: " & OriginalMenge & " }", ucMssgBoxTyp.Exclamation)
                    ucnMengeFreigAbfracht.Focus()
                    Exit Sub
                End If
            End If

            'Nummernkreis
            If ID_BereitsMeldung_New = 0 Then
                If Cl_GenNr.Check = False Then
                    If Cl_GenNr.AllowManualEdit = False Then
                        If Cl_GenNr.isPossibleGen = False Then
                            If uctNummer.Value = "" Then
                                C_MssgBox.ucMssgBox("Keine Nummerngenerierung in Einstellungen$", ucMssgBoxTyp.Exclamation)
                                Exit Sub
                            End If
                        End If
                    End If
                End If
            Else
                If uctNummer.Value = "" Then
                    C_MssgBox.ucMssgBox("Keine Nummerngenerierung in Einstellungen$", ucMssgBoxTyp.Exclamation)
                    Exit Sub
                End If
            End If

            ' The copy gets the entered number, then ExecuteFormatSQL overwrites its editable
            ' fields. The entered quantity goes into both MENGE_GESAMT and MENGE_FREIG_ABFRACHT,
            ' and IST_VORLAGE is set to 0.
            ID_BereitsMeldung_New = C_BririvoBereitstellung.CopyBereitsMeldung(ID_BereitsMeldung_Source, uctNummer.Value)
            C_Layout.ExecuteFormatSQL("BEREITSMELDUNG", "ID", ID_BereitsMeldung_New, _
            New Object(,) _
            {{"ID_USERS_ANDERUNG", c_SharedData.ID_User}, _
                {"DATUM_ANDERUNG", "GETDATE()"}, _
             {"NUMMER", uctNummer}, _
            {"ID_ADR_TRANSPORTER", uchVorschlagFrachter}, _
            {"ID_T_TRANSPORTMITTEL", uchTransportmittel}, _
             {"MENGE_GESAMT", ucnMengeFreigAbfracht}, _
            {"MENGE_FREIG_ABFRACHT", ucnMengeFreigAbfracht}, _
                        {"ID_T_HOLZSORTE", uchHolzsorte}, _
            {"ID_T_HOLZART", uchHolzart}, _
             {"IST_VORLAGE", 0}} _
            )

            ' Copies the period from the source. Release and completion are carried over only if
            ' the source has them, and then restamped with the current time and user. "=0" & ID
            ' keeps the SQL numeric, e.g. ID 42 gives "=042".
            C_DATA.ExecuteSQL("UPDATE BEREITSMELDUNG SET  " &
                            " BEREITSMELDUNG.DATUM_VON = B.DATUM_VON " &
                            " ,BEREITSMELDUNG.DATUM_BIS = B.DATUM_BIS " &
                            ",BEREITSMELDUNG.DATUM_FREIGABE = CASE WHEN B.DATUM_FREIGABE IS NULL THEN NULL ELSE GETDATE() END " &
                           " ,BEREITSMELDUNG.ID_USERS_FREIGABE = CASE WHEN B.ID_USERS_FREIGABE IS NULL THEN NULL ELSE " & c_SharedData.ID_User & " END " &
                           " ,BEREITSMELDUNG.DATUM_ABGESCHLOSSEN = CASE WHEN B.DATUM_ABGESCHLOSSEN IS NULL THEN NULL ELSE GETDATE() END " &
                                          " ,BEREITSMELDUNG.ID_USERS_ABGESCHLOSSEN = CASE WHEN B.ID_USERS_ABGESCHLOSSEN IS NULL THEN NULL ELSE " & c_SharedData.ID_User & " END " &
                             " FROM  BEREITSMELDUNG " &
                            " LEFT JOIN  BEREITSMELDUNG B ON B.ID=" & ID_BereitsMeldung_Source &
                             " WHERE BEREITSMELDUNG.ID =0" & ID_BereitsMeldung_New)


            ' Takes the split quantity off the source. With source 100 and 30 entered, the source
            ' keeps 70. An empty field subtracts 0, and invariant culture keeps the decimal point
            ' in the SQL.
            C_DATA.ExecuteSQL("UPDATE BEREITSMELDUNG SET DATUM_ANDERUNG = getdate(), ID_USERS_ANDERUNG =" & c_SharedData.ID_User & " , MENGE_FREIG_ABFRACHT = MENGE_FREIG_ABFRACHT - " & If(ucnMengeFreigAbfracht.Value <> "", CDec(CalbeTra.c_format.to_decimal(ucnMengeFreigAbfracht.Value)).ToString(System.Globalization.CultureInfo.InvariantCulture), "0") &
              " WHERE BEREITSMELDUNG.ID =0" & ID_BereitsMeldung_Source)

            ' bolChange is set only after both updates have run, just before the form closes.
            bolChange = True
            Me.Close()
        End If


    End Sub


    ''' <summary>
    ''' Revalidates the wood type against the newly selected grade, because its list depends on
    ''' uchHolzsorte.
    ''' </summary>
    Private Sub uchHolzsorte_ValueChanged() Handles uchHolzsorte.ValueChanged
        uchHolzart.ValueCheck()
    End Sub
End Class
