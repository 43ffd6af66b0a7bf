' Loads one BELEGE_KOPF record by id into the form and switches it between a browse state and an
' edit state. RunMDI stores the caller's id and flags, then runs RefreshData to fill the controls,
' loads the line grid and calls EnableButtons(True) to start in browse mode. RefreshData can force
' bolReadonly to True, and EnableButtons reads that flag later, so RefreshData must run before
' EnableButtons. For a new record RunMDI also generates a number, may preset the payment type and
' sets the booking date to today; for an existing record it locks the number.
Option Explicit On
Option Strict On

Imports System.Runtime.CompilerServices
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid.Views.Grid
Imports Microsoft.Data.SqlClient
Imports MidetorAI
Imports CalbeTra
Imports LanviVo
Imports JalviVia
Imports C_Layout = JalviVia.C_Layout
Imports ObraBex
Imports ValvaLia
Imports DorlaVex
Imports GalleZa
Imports WfpLocCore
Imports LanreTo
Imports CalneRio
Imports CylaRa

Partial Public Class F_Belege
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm



#Region "Init"

    ''' <summary>
    ''' The incoming pRunNextNewByRef value is copied into bolChange, and RunNextNew is then reset
    ''' to False. The form is shown only after all data and button states are set.
    ''' </summary>
    Public Sub RunMDI(ByVal pIslNew As Boolean, ByVal pIdBelegeKopf As Integer, ByVal pReadonly As Boolean, ByRef pRunNextNewByRef As Boolean, ByRef pMainForm As Object)
        bolNew = pIslNew
        bolReadonly = pReadonly

        IdBelegeKopf = pIdBelegeKopf

        MainForm = pMainForm
        C_Loc.LoadFormStrings(Me, True)

        Dim objFormAction As New C_FormAction(Me)
        objFormAction.InitCustomActionMenu()
        objFormAction.CustomRibbonAction("BELEGE", AddressOf GetSelectedIDs)

        Call RefreshEingabePlicht()

        tsBelegArt.Properties.OffText = CStr(ColString("1668"))
        tsBelegArt.Properties.OnText = CStr(ColString("1695"))

        ValueData()

        '--- Description changement
        '---
        Dim dt As DataTable = DorlaVex.C_Data.Table($"SELECT UNZULASSIG FROM BELEGE_KOPF WHERE ID = {IdBelegeKopf}")
        ' The title suffix is added only when a row exists for the id and its UNZULASSIG value is
        ' non-null and true. For a new record with id 0 there is normally no row, so the title
        ' stays unchanged.
        If dt.Rows.Count > 0 AndAlso Not IsDBNull(dt.Rows(0)("UNZULASSIG")) AndAlso CBool(dt.Rows(0)("UNZULASSIG")) Then

            Me.Text = Me.Text & " [" & CStr(ColString("1699")) & "]"
        End If
        dt = Nothing

        Call RefreshData()
        Call RefreshGrid(0)
        Call EnableButtons(True)

        C_Position.LoadFormDX(Me, {gcBelegKLR})

        ' Calling the handler directly with Nothing arguments applies the initial focused-row
        ' state of the grid, so that handler must accept a Nothing sender.
        gvBelegKLR_FocusedRowChanged(Nothing, Nothing)


        bolChange = pRunNextNewByRef
        RunNextNew = False

        If (bolNew) Then

            Cl_GenNr = New C_GenNr("BELEG")
            Cl_GenNr.gen(uctNummer, 0)

            dt = DorlaVex.C_Data.Table("SELECT T_ZAHLART.ID, T_ZAHLART.KURZ, T_ZAHLART.LANG FROM T_ZAHLART WHERE ISNULL(T_ZAHLART.FUR_AUSGANGSRECHNUNG,0) = 1 AND ISNULL(T_ZAHLART.STANDART,0)=1")
            ' The payment type is preset only when exactly one default type matches. With zero or
            ' several matches, the value loaded by RefreshData stays.
            If dt.Rows.Count = 1 Then
                uchZahlart.ValueID = dt.Rows(0)("ID").ToString
                uchZahlart.Value = dt.Rows(0)("KURZ").ToString
                uchZahlart.ValueLong = dt.Rows(0)("LANG").ToString
            End If
            dt = Nothing

            ucdBuchungsDatum.Value = Now.Date
        Else
            uctNummer.ValueLock = True

        End If


        Me.Show()

    End Sub

    Public Function GetSelectedIDs() As String
        Return CStr(IdBelegeKopf)
    End Function

    Private Sub RefreshEingabePlicht()
        alFieldEingabePlicht = New ArrayList
        alFieldEingabePlicht = C_Controls.RefreshEingabePlicht(Me.Controls, "BELEGE")
    End Sub

    ''' <summary>
    ''' Checks whether the control's name appears in the list of required or locked fields built by
    ''' RefreshEingabePlicht.
    ''' </summary>
    Private Function IsLockedFields(ByVal control As Control) As Boolean
        Return C_Controls.IsLocked(alFieldEingabePlicht, control.Name)
    End Function

    ''' <summary>
    ''' A Value of True means browse mode: header group boxes are disabled, and save and cancel are
    ''' turned off. A Value of False means edit mode, which reverses these settings.
    ''' </summary>
    Private Sub EnableButtons(ByVal Value As Boolean)

        C_Layout.EnabledGroupBoxDX(Not Value, gcMain)
        C_Layout.EnabledGroupBoxDX(Not Value, gcMainBeleg)


        Select Case xtcMain.SelectedTabPage.Name
            Case xtpBeleg.Name
                bbiNeu.Enabled = False
                bbiBearbeiten.Enabled = Not bolReadonly And Value
                bbiLoschen.Enabled = False

            Case xtpKLR.Name
                bbiNeu.Enabled = (Not bolReadonly And Value)
                ' On the line tab, editing needs a focused row with a non-empty ID whose
                ' UNZULASSIG is false. Delete then copies this result.
                bbiBearbeiten.Enabled = (Not bolReadonly) AndAlso Value AndAlso (gvBelegKLR.FocusedRowHandle >= 0) AndAlso gvBelegKLR.GetFocusedRowCellValue("ID").ToString <> "" AndAlso Not CBool(gvBelegKLR.GetFocusedRowCellValue("UNZULASSIG"))
                bbiNeuUndKopie.Enabled = Not bolReadonly And Value And gvBelegKLR.FocusedRowHandle >= 0 AndAlso gvBelegKLR.GetFocusedRowCellValue("ID").ToString <> ""
                bbiLoschen.Enabled = bbiBearbeiten.Enabled
        End Select
        rpgDokumenten.Visible = xtcKopf.SelectedTabPage.Name = xtpKopfDoc.Name And IdBelegeKopf <> 0
        bbiSpeichern.Enabled = Not Value
        bbiSpeichernClose.Enabled = Not Value
        bbiAbbrechen.Enabled = Not Value


        bbiDocNeu.Enabled = Value
        bbiDocOpen.Enabled = Value
        bbiDocLoschen.Enabled = Value

        If Value Then
            tsBelegArt.ReadOnly = Value
        Else
            ' In edit mode the toggle starts out editable. It becomes read-only again if any grid
            ' row has a non-empty STATUS, so one row with a status is enough to lock it.
            tsBelegArt.ReadOnly = False

            For j As Integer = 0 To gvBelegKLR.RowCount - 1
                If gvBelegKLR.GetRowCellValue(gvBelegKLR.GetRowHandle(j), "STATUS").ToString <> "" Then
                    tsBelegArt.ReadOnly = True

                End If
            Next

        End If

        '-- Buttons
        bbiClose.Enabled = Value
        bbiExport.Enabled = Value
        bbiPrintPreview.Enabled = Value
        ''-- Tabs
        Dim i As Integer
        ' Only the tabs other than the selected one are toggled, so the page the user is on stays
        ' usable in both modes.
        For i = 0 To xtcMain.TabPages.Count - 1
            If (xtcMain.SelectedTabPageIndex <> i) Then
                xtcMain.TabPages(i).PageEnabled = Value
            End If
        Next i

    End Sub

    Private Sub RefreshData()
        '---------------------------------------------------------------------------------

        Dim strSQL As String
        Dim dr1 As DataRow, dt1 As DataTable
        Dim aSqlParameter(0) As SqlParameter

        strSQL = "midetor_BELEGE_KOPF_SEL"
        aSqlParameter(0) = DorlaVex.C_Data.ParBindInt32("ID_KOPF", IdBelegeKopf)
        dt1 = DorlaVex.C_Data.Table(strSQL, aSqlParameter)

        ' With no matching row, a detached blank row supplies DBNull for every column. The
        ' controls then receive empty strings or DBNull, and the record's fields stay empty.
        If dt1.Rows.Count = 0 Then
            dr1 = dt1.NewRow
        Else
            dr1 = dt1.Rows(0)
        End If
        dt1 = Nothing


        '--- Beleg
        uctNummer.Value = dr1("NUMMER").ToString
        ucdBuchungsDatum.Value = dr1("DATUM_BUCHUNG")

        uchAdrZahlungsPartner.ValueID = dr1("ID_ADR_ZAHLUNG").ToString
        uchAdrZahlungsPartner.Value = dr1("ADR_NUMMER").ToString
        uchAdrZahlungsPartner.ValueLong = dr1("ADR_KURZBEZEICHNUNG").ToString

        uchZahlart.ValueID = dr1("ID_T_ZAHLART").ToString
        uchZahlart.Value = dr1("T_ZAHLART_KURZ").ToString
        uchZahlart.ValueLong = dr1("T_ZAHLART_LANG").ToString
        uctZahlungsGrund.Value = dr1("ZAHLUNGSGRUND").ToString

        ' bolLoad is set to True around the programmatic change of IsOn so that code checking it
        ' can treat the change as a load. A BELEGART of "2" turns the toggle on, and any other
        ' value turns it off.
        bolLoad = True
        tsBelegArt.IsOn = (dr1("BELEGART").ToString = "2")
        bolLoad = False
        LockCtrl()

        uctRechnungNr.Value = dr1("RECHNUNG_NR").ToString
        ucdRechnungsDatum.Value = dr1("DATUM_RECHNUNG")
        ucnRechnungsBetrag.Value = dr1("RECHNUNG_BETRAG").ToString


        ucrBemerkung.Value = dr1("BEMERKUNG").ToString
        uctFreiText1.Value = dr1("FREITEXT1").ToString
        uctFreiText2.Value = dr1("FREITEXT2").ToString
        uctFreiText3.Value = dr1("FREITEXT3").ToString

        ucnFreiNum1.Value = dr1("FREINUM1").ToString
        ucnFreiNum2.Value = dr1("FREINUM2").ToString
        ucnFreiNum3.Value = dr1("FREINUM3").ToString

        ucdFreiDatum1.Value = dr1("FREIDATUM1")
        ucdFreiDatum2.Value = dr1("FREIDATUM2")
        ucdFreiDatum3.Value = dr1("FREIDATUM3")

        ' A DBNull bit is read as False before the conversion, because CBool cannot convert
        ' DBNull.
        uccFreiBit1.ValueChecked = CBool(If(IsDBNull(dr1("FREIBIT1")), False, dr1("FREIBIT1")))
        uccFreiBit2.ValueChecked = CBool(If(IsDBNull(dr1("FREIBIT2")), False, dr1("FREIBIT2")))
        uccFreiBit3.ValueChecked = CBool(If(IsDBNull(dr1("FREIBIT3")), False, dr1("FREIBIT3")))

        uchRelTable1.ValueID = dr1("ID_T_RELTABLE1").ToString
        uchRelTable1.Value = dr1("T_RELTABLE1_KURZ").ToString
        uchRelTable1.ValueLong = dr1("T_RELTABLE1_LANG").ToString

        uchRelTable2.ValueID = dr1("ID_T_RELTABLE2").ToString
        uchRelTable2.Value = dr1("T_RELTABLE2_KURZ").ToString
        uchRelTable2.ValueLong = dr1("T_RELTABLE2_LANG").ToString

        uchRelTable3.ValueID = dr1("ID_T_RELTABLE3").ToString
        uchRelTable3.Value = dr1("T_RELTABLE3_KURZ").ToString
        uchRelTable3.ValueLong = dr1("T_RELTABLE3_LANG").ToString

        '--- Zugriffsrechte aus dem Beleg-Kopf
        If Not IsDBNull(dr1("UNZULASSIG")) AndAlso CBool(dr1("UNZULASSIG")) Then
            ' Setting bolReadonly here means the later EnableButtons call keeps edit, new and copy
            ' disabled.
            bolReadonly = True
        End If

        ' An empty ID_ACL falls back to the shared default. For example, a DBNull value gives ""
        ' and uses C_SharedData.ID_ACL, while a value of "7" gives 7.
        IdAcl = CInt(IIf(dr1("ID_ACL").ToString = "", C_SharedData.ID_ACL, dr1("ID_ACL").ToString))

        '--- Saldo
        '---
        Call Saldo()


        RefreshBelegeDoc(0)

    End Sub

#End Region


End Class
