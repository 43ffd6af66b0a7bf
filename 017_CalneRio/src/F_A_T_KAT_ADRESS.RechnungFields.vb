' Runs the ribbon actions of the address-category form (new, delete, cancel, close, export, print,
' info, history) and keeps its input fields consistent with each other. The focused row of
' gvKatAdr is the record everything acts on. bbiNeu.Tag = "NEW" marks an unsaved new record, and
' the duplicate checks read it to decide whether to exclude the current ID. bbiClose.Enabled and
' bbiSpeichern.Enabled act as the edit-state flags. Checkbox handlers cascade into SetReqRech,
' SetLockFields and uccIstBahn_ValueChanged, which set required, locked and cleared states. The
' report-template lookups are filled with literal SQL built from the .repx files found in the
' template folder.
Imports System.IO
Imports System.ComponentModel
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraBars
Imports DevExpress.XtraBars.Ribbon
Imports DorlaVex
Imports ObraBex
Imports LanviVo
Imports CalbeTra
Imports JalviVia
Imports LanreTo

Partial Public Class F_A_T_KAT_ADRESS
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private Sub bbiLoschen_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiLoschen.ItemClick
        ' Reads the ID of the focused row before deleting; the string is implicitly converted back
        ' to Integer.
        Dim vID As Integer = gvKatAdr.GetDataRow(gvKatAdr.FocusedRowHandle)("ID").ToString()

        ' The grid row is removed only when the database delete reports success; otherwise the
        ' grid and buttons stay as they were.
        If C_Delete.T_KAT_ADRESS(vID) Then
            gvKatAdr.GetFocusedDataRow.Delete()
            ' Lets pending messages run so the grid has settled its focus on a neighbouring row
            ' before that row is read below.
            Application.DoEvents()
            Dim row As DataRow = gvKatAdr.GetDataRow(gvKatAdr.FocusedRowHandle)

            If gvKatAdr.FocusedRowHandle < 0 Then 'kdyz jede o poslendi radek nahoru a tam funguje
                vID = 0
            Else
                vID = row("ID").ToString()
            End If
            row = Nothing
            ' When the deleted row was the only one, no row is focused, so 0 is passed to
            ' RefreshGrid.
            RefreshGrid(vID)
            EnableButtons(True)
        End If
    End Sub
    Private Sub bbiClose_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiClose.ItemClick
        Close()
    End Sub

    Private Sub bbiAbbrechen_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiAbbrechen.ItemClick
        ' Re-runs the focused-row handler with Nothing for sender and args, so that handler must
        ' not rely on either.
        gvKatAdr_FocusedRowChanged(Nothing, Nothing)
        EnableButtons(True)
    End Sub

    Private Sub gvKatAdr_BeforeLeaveRow(sender As Object, e As RowAllowEventArgs) Handles gvKatAdr.BeforeLeaveRow
        ' The Close button's enabled state is the "not editing" flag: while it is disabled, the
        ' grid refuses to move focus off the row being edited.
        e.Allow = bbiClose.Enabled
    End Sub

    Private Sub F_A_T_KAT_ADRESS_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' An enabled Save button means there are unsaved changes.
        If (bbiSpeichern.Enabled) Then
            Dim result As MsgBoxResult = C_MsgboxMeldung.Show("SI-GL-22")
            Select Case result
                Case MsgBoxResult.Yes
                    bbiSpeichern.PerformClick()
                    ' If Save is still enabled after the click, saving did not complete, so the
                    ' form stays open.
                    If (bbiSpeichern.Enabled) Then
                        e.Cancel = True
                        Return
                    End If
                Case MsgBoxResult.No
                    bbiAbbrechen.PerformClick()
                Case MsgBoxResult.Cancel
                    e.Cancel = True
                    Return
            End Select
        End If

        ' The form and grid layout is stored only when closing actually goes ahead; both cancel
        ' paths return before this.
        C_Position.SaveFormDX(Me, gcKatAdr)

    End Sub
    ''' <summary>
    ''' Returns True when a conflicting KURZ exists, despite the name. It counts rows with the same
    ''' KURZ and the same UNZULASSIG flag, excluding the current record unless it is new. The count
    ''' converts to Boolean, so 0 gives False and any positive count gives True. An empty KURZ or no
    ''' focused row returns False without querying.
    ''' </summary>
    Private Function UniqueKurz() As Boolean

        Dim vNeeUniqueKurz As Boolean = False
        If uctKurz.Value = "" Or gvKatAdr.FocusedRowHandle < 0 Then
            Return vNeeUniqueKurz
        End If

        Dim vID_SEL As String
        ' A new record is not in the table yet, so nothing needs excluding; an existing record
        ' must not count itself as a duplicate.
        If (bbiNeu.Tag = "NEW") Then
            vID_SEL = ""
        Else
            vID_SEL = " AND T_KAT_ADRESS.ID <> " & gvKatAdr.GetDataRow(gvKatAdr.FocusedRowHandle)("ID").ToString()
        End If

        ' Single quotes are doubled so a value like O'Neil stays one SQL literal; the flag becomes
        ' 1 or 0 to match UNZULASSIG.
        vNeeUniqueKurz = DorlaVex.C_Data.Table("SELECT COUNT(T_KAT_ADRESS.KURZ) AS POCET " & _
                                                 " FROM T_KAT_ADRESS " & _
                                                 " WHERE T_KAT_ADRESS.KURZ ='" & Replace(uctKurz.Value, "'", "''") & "' AND T_KAT_ADRESS.UNZULASSIG = " & IIf(uccUnzulassig.ValueChecked, 1, 0) & vID_SEL).Rows(0)("POCET")


        Return vNeeUniqueKurz

    End Function
    ''' <summary>
    ''' Same check as UniqueKurz but on the TYP column; True means another matching row exists.
    ''' </summary>
    Private Function UniqueTYP() As Boolean

        Dim vNeeUniqueTYP As Boolean = False
        If uctTyp.Value = "" Or gvKatAdr.FocusedRowHandle < 0 Then
            Return vNeeUniqueTYP
        End If

        Dim vID_SEL As String
        If (bbiNeu.Tag = "NEW") Then
            vID_SEL = ""
        Else
            vID_SEL = " AND T_KAT_ADRESS.ID <> " & gvKatAdr.GetDataRow(gvKatAdr.FocusedRowHandle)("ID").ToString()
        End If

        vNeeUniqueTYP = DorlaVex.C_Data.Table("SELECT COUNT(T_KAT_ADRESS.KURZ) AS POCET " & _
                                                " FROM T_KAT_ADRESS " & _
                                                " WHERE T_KAT_ADRESS.TYP ='" & Replace(uctTyp.Value, "'", "''") & "' AND T_KAT_ADRESS.UNZULASSIG = " & IIf(uccUnzulassig.ValueChecked, 1, 0) & vID_SEL).Rows(0)("POCET")

        Return vNeeUniqueTYP

    End Function
    ''' <summary>
    ''' True when another record with the same UNZULASSIG flag already uses the selected rail
    ''' category. It is checked only when uccIstBahn is ticked and a row is focused.
    ''' </summary>
    Private Function UniqueBahnKategorie() As Boolean

        UniqueBahnKategorie = False
        If Not (uccIstBahn.ValueChecked AndAlso gvKatAdr.FocusedRowHandle >= 0) Then
            Return UniqueBahnKategorie
        End If
        Dim vID_SEL As String
        If (bbiNeu.Tag = "NEW") Then
            vID_SEL = ""
        Else
            vID_SEL = " AND T_KAT_ADRESS.ID <> " & gvKatAdr.GetDataRow(gvKatAdr.FocusedRowHandle)("ID").ToString()
        End If

        ' The literal 0 is prefixed to the ValueID, so ID "5" gives "=05", which SQL reads as 5.
        ' An empty ValueID gives "=0". The function returns this assigned value implicitly.
        UniqueBahnKategorie = DorlaVex.C_Data.Table("SELECT COUNT(T_KAT_ADRESS.ID_T_BAHN_KAT) AS POCET " & _
                                                " FROM T_KAT_ADRESS " & _
                                                " WHERE T_KAT_ADRESS.ID_T_BAHN_KAT =0" & uchBahnTyp.ValueID & _
                                               " AND T_KAT_ADRESS.UNZULASSIG = " & If(uccUnzulassig.ValueChecked, 1, 0) & vID_SEL).Rows(0)("POCET")


    End Function
    Private Sub uctKatAdrKurz_ValueChanged() Handles uctKurz.ValueChanged
        ' On a duplicate the user is warned and focus returns to the field, but the typed value is
        ' kept.
        If (UniqueKurz()) Then
            C_MssgBox.Meldung("FE-GL-05")
            uctKurz.Focus()
        End If
    End Sub

    Private Sub Export_Click(sender As Object, e As ItemClickEventArgs) Handles bbiExportToHTML.ItemClick, bbiExportToXLSX.ItemClick, bbiExportToPDF.ItemClick, bbiExportToText.ItemClick, bbiExporttoXLS.ItemClick, bbiExportToRTF.ItemClick, bbiexporttoMHT.ItemClick

        Dim vPathExport As String = C_SharedData.PathPrintTemp

        ' Removes one trailing backslash so the path is passed without it. The check tolerates an
        ' empty path because Right of "" is "".
        If vPathExport <> "" And (Strings.Right(vPathExport, 1) = "\") Then
            vPathExport = Strings.Left(vPathExport, (Len(vPathExport) - 1))
        End If

        If Not Directory.Exists(vPathExport) Then
            ' The path is passed inside braces to the message, and no export runs when the folder
            ' is missing.
            C_MssgBox.Meldung("FE-GL-47{" & vPathExport & "}")
            Return
        End If

        ' The clicked menu item decides the export format; the file name combines a timestamp to
        ' the second with the user ID, so repeated exports do not collide.
        C_PrintXtra.ExportTo(gcKatAdr, gvKatAdr, e.Item, vPathExport, "Export_" & DateTime.Now.ToString("yyyyMMdd_HHmmss") & "_" & C_SharedData.ID_User)

    End Sub

    Private Sub bbiPrintPreview_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiPrintPreview.ItemClick
        C_PrintXtra.DruckPreview(gcKatAdr, Me.Text, 1)
    End Sub

    Private Sub rpgExport_CaptionButtonClick(sender As Object, e As RibbonPageGroupEventArgs) Handles rpgExport.CaptionButtonClick
        ' The export group's caption button opens the export popup at the cursor.
        pmExport.ShowPopup(Control.MousePosition)
    End Sub


    ''' <summary>
    ''' The customer, price and VAT lookups all use the same fixed four-entry list from SQLUpdRech.
    ''' </summary>
    Private Sub uchUpdRechKunde_ValueDataSource() Handles uchUpdRechKunde.ValueDataSource
        C_Comm.uchSQL(uchUpdRechKunde, SQLUpdRech())
    End Sub

    Private Sub uchUpdRechPreis_ValueDataSource() Handles uchUpdRechPreis.ValueDataSource
        C_Comm.uchSQL(uchUpdRechPreis, SQLUpdRech())
    End Sub
    ''' <summary>
    ''' Outgoing invoice and uccIstGutschrift2 exclude each other; ticking this one clears the
    ''' other.
    ''' </summary>
    Private Sub uccIstAugangsRechnung_ValueChanged() Handles uccIstAugangsRechnung.ValueChanged
        SetReqRech()
        If uccIstAugangsRechnung.ValueChecked Then
            uccIstGutschrift2.ValueChecked = False
        End If
    End Sub

    Private Sub uccIstRechnung_ValueChanged() Handles uccIstRechnung.ValueChanged
        SetReqRech()
        SetLockFields()
    End Sub

    ''' <summary>
    ''' The three update-mode lookups and the three description texts are required exactly when
    ''' either invoice flag is ticked.
    ''' </summary>
    Private Sub SetReqRech()
        uchUpdRechKunde.ValueRequired = uccIstAugangsRechnung.ValueChecked Or uccIstRechnung.ValueChecked
        uchUpdRechPreis.ValueRequired = uccIstAugangsRechnung.ValueChecked Or uccIstRechnung.ValueChecked
        uchUpdRechMwst.ValueRequired = uccIstAugangsRechnung.ValueChecked Or uccIstRechnung.ValueChecked

        uctBezeichnungRech.ValueRequired = uccIstAugangsRechnung.ValueChecked Or uccIstRechnung.ValueChecked
        uctBezeichnungAngebot.ValueRequired = uccIstAugangsRechnung.ValueChecked Or uccIstRechnung.ValueChecked
        uctBezeichnungVertrag.ValueRequired = uccIstAugangsRechnung.ValueChecked Or uccIstRechnung.ValueChecked
    End Sub

    ''' <summary>
    ''' True unlocks and False locks the same ten flag and number controls.
    ''' </summary>
    Private Sub SetLockFieldsIstBearbeitbar(pIstBearbeitbar As Boolean)
        If (pIstBearbeitbar) Then
            uchSteuerart.ValueLock = False
            uccIstBahn.ValueLock = False

            uccIstBearbeitbar.ValueLock = False
            uccIstWaldbesitzer.ValueLock = False

            uccIstLieferant.ValueLock = False
            uccIstAusfuhrende.ValueLock = False

            uccIstRechnung.ValueLock = False
            ucnLDNR.ValueLock = False

            uccStandart.ValueLock = False
            uccUnzulassig.ValueLock = False

        Else
            uchSteuerart.ValueLock = True
            uccIstBahn.ValueLock = True

            uccIstBearbeitbar.ValueLock = True
            uccIstWaldbesitzer.ValueLock = True

            uccIstLieferant.ValueLock = True
            uccIstAusfuhrende.ValueLock = True

            uccIstRechnung.ValueLock = True
            ucnLDNR.ValueLock = True

            uccStandart.ValueLock = True
            uccUnzulassig.ValueLock = True
        End If
        ' Re-evaluates the rail-type field so its lock follows the new lock state of uccIstBahn.
        uccIstBahn_ValueChanged() ' Viroce pro steurovani zmeny ISt bahn
    End Sub
    ''' <summary>
    ''' With uccIstRechnung ticked, the invoice-related fields are unlocked and keep their values.
    ''' Otherwise they are locked and emptied, so no hidden invoice data stays on the record.
    ''' </summary>
    Private Sub SetLockFields()

        If (uccIstRechnung.ValueChecked) Then 'ISt Rechnung je vybran

            uccIstAugangsRechnung.ValueLock = False
            uccIST_HAB_ANZEIGEN.ValueLock = False


            uctBezeichnungRech.ValueLock = False
            uctBezeichnungAngebot.ValueLock = False

            uchHabArt.ValueLock = False

            uctBezeichnungVertrag.ValueLock = False

            uchRepTemplate.ValueLock = False
            uchRepLieferTemplate.ValueLock = False
            uchRepVertragTemplate.ValueLock = False
        Else

            uccIST_HAB_ANZEIGEN.ValueLock = True
            uccIST_HAB_ANZEIGEN.ValueChecked = False
            uccIstAugangsRechnung.ValueLock = True
            uccIstAugangsRechnung.ValueChecked = False

            uctBezeichnungRech.ValueLock = True
            uctBezeichnungRech.Value = ""
            uctBezeichnungAngebot.ValueLock = True
            uctBezeichnungAngebot.Value = ""

            uchHabArt.ValueLock = True
            uchHabArt.ValueID = ""
            uchHabArt.Value = ""
            uchHabArt.ValueLong = ""

            uctBezeichnungVertrag.ValueLock = True
            uctBezeichnungVertrag.Value = ""

            uchRepTemplate.ValueLock = True
            uchRepTemplate.ValueID = ""
            uchRepTemplate.Value = ""
            uchRepLieferTemplate.ValueLock = True
            uchRepLieferTemplate.ValueID = ""
            uchRepLieferTemplate.Value = ""
            uchRepVertragTemplate.ValueLock = True
            uchRepVertragTemplate.ValueID = ""
            uchRepVertragTemplate.Value = ""
        End If

    End Sub

    Private Sub uchUpdRechMwst_ValueDataSource() Handles uchUpdRechMwst.ValueDataSource
        C_Comm.uchSQL(uchUpdRechMwst, SQLUpdRech())
    End Sub


    Private Sub uchRepTemplate_ValueDataSource() Handles uchRepTemplate.ValueDataSource
        ' Invoice templates are RECH_*.repx and RECUST_*.repx files. RECH_* does not match
        ' RECHLIEFER_ files, because the underscore must follow RECH directly.
        Dim list As New List(Of IO.FileInfo)

        If Directory.Exists(C_SharedData.PathPrintTempLates) Then

            Dim dir As New IO.DirectoryInfo(C_SharedData.PathPrintTempLates)
            Dim files1() As IO.FileInfo
            Dim files2() As IO.FileInfo

            files1 = dir.GetFiles("RECH_*.repx")
            files2 = dir.GetFiles("RECUST_*.repx")

            ' Union returns the combined list, and a missing folder leaves it empty.
            list = files1.Union(files2).ToList

        End If

        Dim strSQLRepTemplate As String = ""

        ' Each file becomes one literal row, with the full path as ID and LANG and the file name
        ' as KURZ. With two files the result is "SELECT … UNION ALL SELECT …"; with no files an
        ' empty string is passed.
        For Row As Integer = 0 To list.Count - 1

            ' The separator is added only before the second and later SELECTs.
            strSQLRepTemplate &= IIf(strSQLRepTemplate = "", "", " UNION ALL ")

            strSQLRepTemplate &= " SELECT '" & Replace(list.Item(Row).FullName, "'", "''") & "' AS ID, '" & Replace(list.Item(Row).Name, "'", "''") & "' AS KURZ, '" & Replace(list.Item(Row).FullName, "'", "''") & "' AS LANG "

        Next

        C_Comm.uchSQL(uchRepTemplate, strSQLRepTemplate)


    End Sub


    ''' <summary>
    ''' Delivery templates are RECHLIEFER_*.repx; the empty initial array keeps the loop at zero
    ''' passes when the folder is missing.
    ''' </summary>
    Private Sub uchRepLieferTemplate_ValueDataSource() Handles uchRepLieferTemplate.ValueDataSource
        Dim list() As IO.FileInfo = {}

        If Directory.Exists(C_SharedData.PathPrintTempLates) Then

            Dim dir As New IO.DirectoryInfo(C_SharedData.PathPrintTempLates)
            list = dir.GetFiles("RECHLIEFER_*.repx")

        End If

        Dim strSQLRepTemplate As String = ""

        For Row As Integer = 0 To list.Length - 1

            strSQLRepTemplate &= IIf(strSQLRepTemplate = "", "", " UNION ALL ")

            strSQLRepTemplate &= " SELECT '" & Replace(list(Row).FullName, "'", "''") & "' AS ID, '" & Replace(list(Row).Name, "'", "''") & "' AS KURZ, '" & Replace(list(Row).FullName, "'", "''") & "' AS LANG "

        Next

        C_Comm.uchSQL(uchRepLieferTemplate, strSQLRepTemplate)

    End Sub
    ''' <summary>
    ''' Contract templates come from both VERTRAG_*.repx and CUST_VERTRAG_*.repx, combined as for
    ''' the invoice templates.
    ''' </summary>
    Private Sub uchRepVertragTemplate_ValueDataSource() Handles uchRepVertragTemplate.ValueDataSource
        Dim list As New List(Of IO.FileInfo)

        If Directory.Exists(C_SharedData.PathPrintTempLates) Then

            Dim dir As New IO.DirectoryInfo(C_SharedData.PathPrintTempLates)
            Dim files1() As IO.FileInfo
            Dim files2() As IO.FileInfo

            files1 = dir.GetFiles("VERTRAG_*.repx")
            files2 = dir.GetFiles("CUST_VERTRAG_*.repx")

            list = files1.Union(files2).ToList

        End If

        Dim strSQLRepTemplate As String = ""

        For Row As Integer = 0 To list.Count - 1

            strSQLRepTemplate &= IIf(strSQLRepTemplate = "", "", " UNION ALL ")

            strSQLRepTemplate &= " SELECT '" & Replace(list.Item(Row).FullName, "'", "''") & "' AS ID, '" & Replace(list.Item(Row).Name, "'", "''") & "' AS KURZ, '" & Replace(list.Item(Row).FullName, "'", "''") & "' AS LANG "

        Next

        C_Comm.uchSQL(uchRepVertragTemplate, strSQLRepTemplate)


    End Sub
    ''' <summary>
    ''' Builds four fixed rows with IDs 1–4 and the localized captions from colString keys 730–733.
    ''' UpdRechSet and UpdRechget rely on this same ID order.
    ''' </summary>
    Private Function SQLUpdRech() As String
        Dim vStr As String =
              "SELECT ID,KURZ FROM (" & _
                       "SELECT 1 AS ID,'" & colString.Item("730") & "' AS KURZ UNION ALL " & _
                       "SELECT 2 AS ID,'" & colString.Item("731") & "' AS KURZ UNION ALL " & _
                       "SELECT 3 AS ID,'" & colString.Item("732") & "' AS KURZ UNION ALL " & _
                       "SELECT 4 AS ID,'" & colString.Item("733") & "' AS KURZ " & _
                       ") A" & _
              " ORDER BY ID"

        Return vStr
    End Function

    ''' <summary>
    ''' Maps a stored mode text to its lookup entry, ignoring case. For example "los" sets ID "2"
    ''' and caption 731; any unknown text clears both.
    ''' </summary>
    Private Sub UpdRechSet(ByRef pUchByRef As ObraBex.ucHelp, ByVal Value As String)

        Select Case Value.ToUpper
            Case "Liste".ToUpper
                pUchByRef.Value = colString.Item("730")
                pUchByRef.ValueID = "1"
            Case "Los".ToUpper
                pUchByRef.Value = colString.Item("731")
                pUchByRef.ValueID = "2"
            Case "Polter".ToUpper
                pUchByRef.Value = colString.Item("732")
                pUchByRef.ValueID = "3"
            Case "Einzel".ToUpper
                pUchByRef.Value = colString.Item("733")
                pUchByRef.ValueID = "4"
            Case Else
                pUchByRef.Value = ""
                pUchByRef.ValueID = ""
        End Select
    End Sub
    ''' <summary>
    ''' The reverse of UpdRechSet: ID "2" returns "Los", so a value round-trips in canonical
    ''' spelling, and an empty or unknown ID returns "".
    ''' </summary>
    Private Function UpdRechget(ByRef pUchByRef As ObraBex.ucHelp) As String

        Select Case pUchByRef.ValueID

            Case "1"
                Return "Liste"
            Case "2"
                Return "Los"
            Case "3"
                Return "Polter"
            Case "4"
                Return "Einzel"
            Case Else
                Return ""
        End Select
    End Function

    Private Sub bbiNeu_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiNeu.ItemClick

        EnableButtons(False)

        ' Marks the record as new for the duplicate checks.
        bbiNeu.Tag = "NEW"
        JalviVia.C_Layout.ClearGroupBoxControlsValue(gcKatAdress)

        ' Proposes the next ID as the highest existing ID plus one, for example 17 gives 18, and 1
        ' for an empty table.
        Dim vStr As String = " SELECT  CASE WHEN  MAX(T_KAT_ADRESS.ID) IS NULL THEN 1 ELSE MAX(T_KAT_ADRESS.ID)+1 END AS NEW_ID " & _
                             " FROM T_KAT_ADRESS "

        ucnID.Value = DorlaVex.C_Data.Table(vStr).Rows(0)("NEW_ID")

        ' Recomputes locks and required flags for the now empty fields and unlocks the editable
        ' flags.
        SetLockFields()
        SetReqRech()
        SetLockFieldsIstBearbeitbar(True)
        uccIstBahn_ValueChanged()

        ucnNummer.Focus()
    End Sub

    Private Sub gvKatAdr_DoubleClick(sender As Object, e As System.EventArgs) Handles gvKatAdr.DoubleClick

        ' Double-click opens editing only when the edit button is enabled and always visible.
        If Not bbiBearbeiten.Enabled Then
            Return
        End If
        If Not bbiBearbeiten.Visibility = BarItemVisibility.Always Then
            Return
        End If

        Dim gv = CType(sender, GridView)
        Dim point = gv.GridControl.PointToClient(Control.MousePosition)
        Dim info = gv.CalcHitInfo(point)
        ' Only a hit on a data row counts; clicks on headers or empty grid space are ignored.
        If info.InRow Then
            bbiBearbeiten.PerformClick()
        End If

    End Sub

    Private Sub gvKatAdr_RowCountChanged(sender As Object, e As EventArgs) Handles gvKatAdr.RowCountChanged
        Dim pom As Object = Nothing

        ' sender is late-bound here; a null data row means no real row is focused.
        pom = sender.GetDataRow(sender.FocusedRowHandle())

        If Not IsNothing(pom) Then
            ' When rows are added or removed and a data row is still focused, the detail fields
            ' are reloaded for it.
            gvKatAdr_FocusedRowChanged(gvKatAdr, Nothing)
        End If
    End Sub

    Private Sub bbiInfo_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiInfo.ItemClick
        ' Info and history both need a focused row; without one, message FE-GL-01 is shown
        ' instead.
        If gvKatAdr.FocusedRowHandle < 0 Then
            C_MssgBox.Meldung("FE-GL-01")
            Return
        End If
        Dim vFDetailInfo As New F_DetailInfo

        ' The dialog gets the record ID and table name, and is disposed once Run returns.
        vFDetailInfo.Run(gvKatAdr.GetFocusedRowCellValue("ID"), "T_KAT_ADRESS")

        vFDetailInfo.Dispose()

    End Sub
    Private Sub bbiHistorie_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiHistorie.ItemClick
        If gvKatAdr.FocusedRowHandle < 0 Then
            C_MssgBox.Meldung("FE-GL-01")
            Return
        End If
        Dim vFDetailHist As New F_History

        Dim pkey As Integer = gvKatAdr.GetFocusedRowCellValue("ID")
        vFDetailHist.Run(pkey, "T_KAT_ADRESS")
        vFDetailHist.Dispose()
    End Sub

    Private Sub uccIstBahn_ValueChanged() Handles uccIstBahn.ValueChanged
        ' The rail-type lookup is required only when uccIstBahn is ticked. It is locked when that
        ' box is unticked or locked itself.
        uchBahnTyp.ValueRequired = uccIstBahn.ValueChecked
        uchBahnTyp.ValueLock = Not uccIstBahn.ValueChecked Or uccIstBahn.ValueLock
        If Not uccIstBahn.ValueChecked Then
            ' Unticking clears all three values so no rail category is kept for a non-rail record.
            uchBahnTyp.ValueID = ""
            uchBahnTyp.Value = ""
            uchBahnTyp.ValueLong = ""
        End If
    End Sub

    Private Sub uccIstGutschrift2_ValueChanged() Handles uccIstGutschrift2.ValueChanged
        ' Undoes ticking uccIstGutschrift2 while outgoing invoice is set, which enforces the
        ' exclusion from this side too.
        If uccIstAugangsRechnung.ValueChecked Then
            uccIstGutschrift2.ValueChecked = False
        End If
    End Sub
End Class
