' Lets the user edit harvest records: it switches tab orientation, opens the quantity and shell
' dialogs, recalculates the conversion factor and stores attached documents. Changes to dry-matter
' content, water content or the manual-factor switch go through calcUfakt. While the factor is
' automatic, calcUfakt fetches it from cl_HabDll and passes it to KubaturCalculation, and it then
' always calls calcDtMenge to write the current unit's values into cl_Menge. cl_Menge is shared
' state: it holds one entry per unit (ATTO, MWH, TRANSP, LUTRO, RM, SRM), which the quantity
' dialog receives and the form reads back. The document handlers pick their table from the
' selected tab page's name, store the whole file as bytes, and later write it to the temp folder
' to open it.
Option Strict Off

Imports DevExpress.XtraTreeList.Nodes
Imports LanreTo
Imports MidetorNGcHAB
Imports MidetorNGrep
Imports CalbeTra
Imports JalviVia
Imports ObraBex
Imports LanviVo
Imports DorlaVex
Imports GalleZa
Imports DevExpress.XtraNavBar
Imports DevExpress.XtraEditors

Partial Public Class F_HAB
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm


    Private Sub xtcHAB_MouseDown(sender As Object, e As MouseEventArgs) Handles xtcHAB.MouseDown

        ' Only the orientation that differs from the current one is enabled, so the popup always
        ' offers a real switch.
        If xtcHAB.HeaderOrientation = DevExpress.XtraTab.TabOrientation.Horizontal Then
            bbiVertikal.Enabled = True
            bbiHorizontal.Enabled = False
        Else
            bbiHorizontal.Enabled = True
            bbiVertikal.Enabled = False
        End If

        ' Cursor.Position is in screen coordinates, which is where the popup is shown; a left
        ' click only updates the button states.
        If e.Button = MouseButtons.Right Then
            pmXTCHab.ShowPopup(bmXtcHab, System.Windows.Forms.Cursor.Position)
        End If

    End Sub

    ''' <summary>
    ''' The quantity dialog depends on the active tab: pile data goes to the pile dialog, harvest
    ''' data to the standard quantity dialog, and any other tab does nothing.
    ''' </summary>
    Private Sub bbiMengen_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiMengen.ItemClick

        Select Case xtcHAB.SelectedTabPage.Name
            Case xtpPolterdaten.Name

                ' A pile ID of zero or less means no pile is focused, so a message is shown
                ' instead of a dialog.
                If ucTabPolter.FocusedPolterID <= 0 Then
                    C_MssgBox.Meldung("FE-GL-01")
                    Exit Sub
                End If

                ' The dialog is disposed as soon as Run returns; the form's read-only flag decides
                ' whether it may edit.
                Dim cl_PolterMenge As New F_BELLEREL_Polter_Mengen
                cl_PolterMenge.Run(ucTabPolter.FocusedPolterID, bolReadOnly)
                cl_PolterMenge.Dispose()

            Case xtpHabdaten.Name
                ' A negative row handle means no data row is focused, so there is no harvest ID to
                ' pass on.
                If gvHabdaten.FocusedRowHandle < 0 Then
                    C_MssgBox.Meldung("FE-GL-01")
                    Return
                End If

                ' While saving is possible there may be unsaved edits, so the factor and cl_Menge
                ' are refreshed first and the dialog sees current values.
                If bbiSpeichern.Enabled = True Then calcUfakt()

                ' Builds a one-row snapshot of the editors: each lookup contributes ID, short text
                ' and long text. Columns added by name alone are String columns, so every value is
                ' stored as text.
                Dim dt_HabData As New DataTable

                dt_HabData.Columns.Add("NUMMER")
                dt_HabData.Columns.Add("ID_T_HOLZART")
                dt_HabData.Columns.Add("T_HOLZART_KURZ")
                dt_HabData.Columns.Add("T_HOLZART_LANG")
                dt_HabData.Columns.Add("ID_T_HOLZSORTE")
                dt_HabData.Columns.Add("T_HOLZSORTE_KURZ")
                dt_HabData.Columns.Add("T_HOLZSORTE_LANG")
                dt_HabData.Columns.Add("ID_T_GKL")
                dt_HabData.Columns.Add("T_GKL_KURZ")
                dt_HabData.Columns.Add("T_GKL_LANG")
                dt_HabData.Columns.Add("ID_T_RINDENKENNZ")
                dt_HabData.Columns.Add("T_RINDENKENNZ_KURZ")
                dt_HabData.Columns.Add("T_RINDENKENNZ_LANG")
                dt_HabData.Columns.Add("TROCKEN")
                dt_HabData.Columns.Add("MENGE")
                dt_HabData.Columns.Add("LAENGE")
                dt_HabData.Columns.Add("KUBATUR")
                dt_HabData.Columns.Add("ID_T_ME")
                dt_HabData.Columns.Add("T_ME_KURZ")
                dt_HabData.Columns.Add("T_ME_LANG")
                dt_HabData.Rows.Add(ucnStammNr.Value, uchHolzart.ValueID, uchHolzart.Value, uchHolzart.ValueLong,
                                    uchHolzsorte.ValueID, uchHolzsorte.Value, uchHolzsorte.ValueLong,
                                    uchGkl.ValueID, uchGkl.Value, uchGkl.ValueLong,
                                    uchRindenkennz.ValueID, uchRindenkennz.Value, uchRindenkennz.ValueLong,
                                    ucnTrocken.Value, ucnMenge.Value, ucnLaenge.Value, ucnKubatur.Value,
                                    uchMe.ValueID, uchMe.Value, uchMe.ValueLong)

                Dim cl_MengenStd As New F_HAB_Mengen
                ' Arguments: the focused row's ID, read-only when saving is disabled, the
                ' snapshot, and cl_Menge, whose entries the form reads back afterwards.
                cl_MengenStd.Run(gvHabdaten.GetFocusedRowCellValue("ID"), Not bbiSpeichern.Enabled, dt_HabData, cl_Menge)
                cl_MengenStd.Dispose()

                ' Copies back only the entry whose ID matches the current unit, comparing as text;
                ' for example, with unit ID "3" only the entry whose ID.ToString is "3" fills the
                ' switch, factor and quantity. If no entry matches, the three editors keep their
                ' values.
                Select Case uchMe.ValueID
                    Case cl_Menge.ATTO.ID.ToString
                        tsUFakt.IsOn = cl_Menge.ATTO.Manual
                        ucnUFakt.Value = cl_Menge.ATTO.Ufakt
                        ucnMenge.Value = cl_Menge.ATTO.Menge
                    Case cl_Menge.MWH.ID.ToString
                        tsUFakt.IsOn = cl_Menge.MWH.Manual
                        ucnUFakt.Value = cl_Menge.MWH.Ufakt
                        ucnMenge.Value = cl_Menge.MWH.Menge
                    Case cl_Menge.TRANSP.ID.ToString
                        tsUFakt.IsOn = cl_Menge.TRANSP.Manual
                        ucnUFakt.Value = cl_Menge.TRANSP.Ufakt
                        ucnMenge.Value = cl_Menge.TRANSP.Menge
                    Case cl_Menge.LUTRO.ID.ToString
                        tsUFakt.IsOn = cl_Menge.LUTRO.Manual
                        ucnUFakt.Value = cl_Menge.LUTRO.Ufakt
                        ucnMenge.Value = cl_Menge.LUTRO.Menge
                    Case cl_Menge.RM.ID.ToString
                        tsUFakt.IsOn = cl_Menge.RM.Manual
                        ucnUFakt.Value = cl_Menge.RM.Ufakt
                        ucnMenge.Value = cl_Menge.RM.Menge
                    Case cl_Menge.SRM.ID.ToString
                        tsUFakt.IsOn = cl_Menge.SRM.Manual
                        ucnUFakt.Value = cl_Menge.SRM.Ufakt
                        ucnMenge.Value = cl_Menge.SRM.Menge
                End Select

                ' True if any unit entry is manual, not only the current one, so one manual entry
                ' elsewhere is enough to pass True.
                Dim bolManual As Boolean = cl_Menge.ATTO.Manual Or
                                           cl_Menge.RM.Manual Or
                                           cl_Menge.SRM.Manual Or
                                           cl_Menge.MWH.Manual Or
                                           cl_Menge.TRANSP.Manual Or
                                           cl_Menge.LUTRO.Manual


                MengeManual(bolManual)

        End Select


    End Sub

    Private Sub ucnTrocken_ValueChanged() Handles ucnTrocken.ValueChanged
        ' Value is compared with both an empty string and a number, and Option Strict Off lets
        ' these mixed comparisons convert at run time.
        If ucnTrocken.Value = "" Then
            ucnWasserGehalt.Value = ""
        ElseIf ucnTrocken.Value > 100 Then
            ucnTrocken.Value = 100
            ucnWasserGehalt.Value = 0
        Else
            ucnWasserGehalt.Value = 100 - ucnTrocken.Value
        End If

        ' The factor is recalculated only while the dry field is enabled; the water handler checks
        ' the same field, so both directions follow one rule.
        If ucnTrocken.Enabled = True Then calcUfakt()
    End Sub

    ''' <summary>
    ''' Mirror of the dry-content handler: 40 water gives 60 dry, above 100 is clamped to 100 water
    ''' and 0 dry, and empty clears the dry field.
    ''' </summary>
    Private Sub ucWasserGehalt_ValueChanged() Handles ucnWasserGehalt.ValueChanged
        If ucnWasserGehalt.Value = "" Then
            ucnTrocken.Value = ""
        ElseIf ucnWasserGehalt.Value > 100 Then
            ucnWasserGehalt.Value = 100
            ucnTrocken.Value = 0
        Else
            ucnTrocken.Value = 100 - ucnWasserGehalt.Value
        End If

        If ucnTrocken.Enabled = True Then calcUfakt()
    End Sub

    Private Sub tsRindeProzent_Toggled(sender As Object, e As EventArgs) Handles tsRindeProzent.Toggled

        ' Nothing is recalculated while bbiClose is enabled, the same guard that calcUfakt uses.
        If bbiClose.Enabled = True Then Exit Sub

        ' In single-stem calculation mode, switching the bark mode first recomputes the bark value
        ' and then the round-wood volume from it.
        If Erfassungsart_EINZELSTAMM_CALC = True Then
            cl_HabDll.CalculateRinde(uchRindenkennz.ValueID, ucnRindeWert.Value, uchHolzart.ValueID, tsRindeProzent.IsOn,
                                     ucnDm.Value, ucHabKopf.ucdHab.Value)

            ' The piece count is 1 when the class equals IdKlstFstuck, otherwise the count field.
            ' Diameter, length, bark value, bark mode and MengeRundungEinzel complete the volume
            ' input.
            ucnMenge.Value = WfpTimber.TimberCalculator.CalculateRundKubatur(IIf(uchKlst.ValueID = IdKlstFstuck, 1, ucnStk.Value),
                                                                  ucnDm.Value, ucnLaenge.Value, ucnRindeWert.Value,
                                                                  tsRindeProzent.IsOn, MengeRundungEinzel)

            ' Called directly so the quantity-dependent logic runs after this assignment made in
            ' code.
            ucnMenge_ValueChanged()
        End If

        ' The class calculation runs in every capture mode once the bbiClose guard is passed.
        CalculateStkl()

    End Sub

    ''' <summary>
    ''' Central recalculation step. When bbiClose is enabled it exits at once, so neither the factor
    ''' nor cl_Menge changes.
    ''' </summary>
    Private Sub calcUfakt()
        If bbiClose.Enabled = True Then Exit Sub


        ' With the manual switch on, the typed factor is kept and only stored; with it off, the
        ' factor is looked up from the unit and wood attributes.
        If tsUFakt.IsOn = False Then
            If uchMe.Value <> "" Then
                ' The lookup takes unit, species, grade, class, bark code, length, dry content,
                ' the ATTO entry's quantity, the volume and the current quantity.
                ucnUFakt.Value = cl_HabDll.GetUfakt(uchMe.ValueID,
                                                    uchHolzart.ValueID, uchHolzsorte.ValueID, uchGkl.ValueID,
                                                    uchRindenkennz.ValueID, ucnLaenge.Value, ucnTrocken.Value,
                                                    cl_Menge.ATTO.Menge, ucnKubatur.Value, ucnMenge.Value)
            Else
                ' Without a unit no factor can be found, so the field is cleared before the volume
                ' calculation runs.
                ucnUFakt.Value = ""
            End If

            ' The volume is derived from quantity and factor only in automatic mode; a manual
            ' factor leaves the volume as entered.
            KubaturCalculation(ucnMenge.Value, ucnUFakt.Value)
        End If


        ' Runs in both modes, so a manual factor is also stored in cl_Menge under the current
        ' unit.
        calcDtMenge()

    End Sub

    ''' <summary>
    ''' Same factor lookup as calcUfakt, but with a length supplied by the caller instead of the
    ''' length field. It returns "" when the factor is manual or no unit is set, and it changes
    ''' neither editors nor cl_Menge.
    ''' </summary>
    Public Function calcUfakt_Hoehen(pStrLaenge As String) As String
        Dim strUfakt As String = ""

        If tsUFakt.IsOn = False AndAlso uchMe.Value <> "" Then
            strUfakt = cl_HabDll.GetUfakt(uchMe.ValueID,
                                              uchHolzart.ValueID, uchHolzsorte.ValueID, uchGkl.ValueID,
                                              uchRindenkennz.ValueID, pStrLaenge, ucnTrocken.Value,
                                              cl_Menge.ATTO.Menge, ucnKubatur.Value, ucnMenge.Value)
        End If

        Return strUfakt
    End Function

    Private Sub tsUFakt_Toggled(sender As Object, e As EventArgs) Handles tsUFakt.Toggled
        ' The factor field is locked while the factor is automatic and editable while it is
        ' manual; the recalculation then applies the new mode at once.
        ucnUFakt.ValueLock = Not tsUFakt.IsOn

        calcUfakt()
    End Sub

    Private Sub calcDtMenge()
        ' Writes the current unit's quantity, volume, factor and manual flag, together with the
        ' wood attributes, into cl_Menge under the unit ID, so other units' entries stay as they
        ' were.
        cl_Menge.SetValue(uchMe.ValueID, ucnMenge.Value, ucnKubatur.Value, ucnUFakt.Value, tsUFakt.IsOn,
                          uchHolzart.ValueID, uchHolzsorte.ValueID, uchGkl.ValueID, uchRindenkennz.ValueID, ucnLaenge.Value,
                          ucnTrocken.Value)
    End Sub

    Private Sub bbiMantel_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiMantel.ItemClick

        Dim F_Mantel As New F_HAB_Mantel
        ' The shell dialog is read-only when saving is disabled; it receives the shell ID, capture
        ' type, harvest date and total piece count.
        F_Mantel.run(Not bbiSpeichern.Enabled, ID_Mantel, uchErfassungsart.ValueID, ucHabKopf.ucdHab.Value, Mantel_GesamntStk)
        F_Mantel.Dispose()

    End Sub

    Private Sub bbiDocNeu_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiDocNeu.ItemClick

        ' Adding documents is refused in read-only mode before any tab is checked.
        If bolReadOnly = True Then
            C_MssgBox.Meldung("FE-G1-25")
            Exit Sub
        End If

        Dim cDatei As New C_File

        Select Case xtcHAB.SelectedTabPage.Name
            Case xtpKopfdaten.Name
                'Kopf-Dokumente

                ofdDatei.Multiselect = True
                ' Several files can be chosen at once, and each file becomes one document row for
                ' the current head record.
                If ofdDatei.ShowDialog = DialogResult.OK Then

                    Dim fiDatei As System.IO.FileInfo
                    Dim strFileName As String

                    For n As Integer = 0 To ofdDatei.FileNames.Length - 1

                        fiDatei = New System.IO.FileInfo(ofdDatei.FileNames(n))
                        strFileName = fiDatei.FullName

                        'Check File size
                        If Not C_File.CheckFileSize(strFileName) Then

                            Return
                        End If

                        ' The whole file is read into a byte array sized to its length, and the
                        ' stream is closed before the insert.
                        Dim strmFile As New System.IO.FileStream(strFileName, IO.FileMode.Open, IO.FileAccess.Read)
                        Dim arrbyFile(strmFile.Length - 1) As Byte
                        strmFile.Read(arrbyFile, 0, strmFile.Length)
                        strmFile.Close()

                        ' The head ID is built into the SQL text, while the file name without path
                        ' and the file bytes are bound as parameters.
                        C_Data.ExecuteSQL("INSERT INTO HAB_KOPF_DOKUMENTE" &
                                          " (ID_HAB_KOPF, DOKUMENT, DOKUMENT_FILE) " &
                                          "VALUES(" & IdHabKopf & ", @DOKUMENT, @" &
                                          "DOKUMENT_FILE)", {C_Data.ParBindVarBinary("DOKUMENT_FILE", arrbyFile),
                                                             New Microsoft.Data.SqlClient.SqlParameter("@DOKUMENT", fiDatei.Name.ToString)})
                    Next

                    ' The document grid is refreshed and the buttons enabled once, after all
                    ' selected files are stored.
                    RefreshHabKopfDoc()
                    EnableButtons(True)

                End If


            Case xtpHabdaten.Name
                'Hab-Dokumente

                If gvHabdaten.FocusedRowHandle < 0 Then
                    Exit Sub
                End If

                ' The harvest ID comes from the focused data row and becomes the foreign key of
                ' every inserted document.
                Dim lngID_Hab As Integer = gvHabdaten.GetDataRow(gvHabdaten.FocusedRowHandle)("ID")

                ofdDatei.Multiselect = True

                If ofdDatei.ShowDialog = DialogResult.OK Then

                    Dim fiDatei As System.IO.FileInfo
                    Dim strFileName As String

                    ' Same store loop as for head documents, but writing to the harvest document
                    ' table.
                    For n As Integer = 0 To ofdDatei.FileNames.Length - 1

                        fiDatei = New System.IO.FileInfo(ofdDatei.FileNames(n))
                        strFileName = fiDatei.FullName

                        'Check File size
                        If Not C_File.CheckFileSize(strFileName) Then
                            Return
                        End If

                        Dim strmFile As New System.IO.FileStream(strFileName, IO.FileMode.Open, IO.FileAccess.Read)
                        Dim arrbyFile(strmFile.Length - 1) As Byte
                        strmFile.Read(arrbyFile, 0, strmFile.Length)
                        strmFile.Close()

                        C_Data.ExecuteSQL("INSERT INTO HAB_DOKUMENTE" &
                                          " (ID_HAB, DOKUMENT, DOKUMENT_FILE) " &
                                          "VALUES(" & lngID_Hab & ", @DOKUMENT, @" &
                                          "DOKUMENT_FILE)", {C_Data.ParBindVarBinary("DOKUMENT_FILE", arrbyFile),
                                                             New Microsoft.Data.SqlClient.SqlParameter("@DOKUMENT", fiDatei.Name.ToString)})
                    Next

                    RefreshHabDoc(lngID_Hab)
                    EnableButtons(True)

                End If

            Case xtpLosdaten.Name

                ' Lot documents need a focused lot row; the handler stops silently without one.
                If gvLosdaten.FocusedRowHandle < 0 Then
                    Exit Sub
                End If

                Dim lngIdLosKopf As Integer = gvLosdaten.GetDataRow(gvLosdaten.FocusedRowHandle)("ID")

                ofdDatei.Multiselect = True

                If ofdDatei.ShowDialog = DialogResult.OK Then

                    Dim fiDatei As System.IO.FileInfo
                    Dim strFileName As String

                    ' Same store loop again, keyed by the focused lot's ID.
                    For n As Integer = 0 To ofdDatei.FileNames.Length - 1

                        fiDatei = New System.IO.FileInfo(ofdDatei.FileNames(n))
                        strFileName = fiDatei.FullName

                        'Check File size
                        If Not C_File.CheckFileSize(strFileName) Then
                            Return
                        End If

                        Dim strmFile As New System.IO.FileStream(strFileName, IO.FileMode.Open, IO.FileAccess.Read)
                        Dim arrbyFile(strmFile.Length - 1) As Byte
                        strmFile.Read(arrbyFile, 0, strmFile.Length)
                        strmFile.Close()

                        C_Data.ExecuteSQL("INSERT INTO HAB_LOS_KOPF_DOKUMENTE" &
                                          " (ID_HAB_LOS_KOPF, DOKUMENT, DOKUMENT_FILE) " &
                                          "VALUES(" & lngIdLosKopf & ", @DOKUMENT, @" &
                                          "DOKUMENT_FILE)", {C_Data.ParBindVarBinary("DOKUMENT_FILE", arrbyFile),
                                                             New Microsoft.Data.SqlClient.SqlParameter("@DOKUMENT", fiDatei.Name.ToString)})
                    Next

                    RefreshLosDoc(lngIdLosKopf)
                    EnableButtons(True)

                End If

            Case xtpPolterdaten.Name

                ' The pile tab manages its own documents; the form is marked changed only when the
                ' control reports success.
                If ucTabPolter.OnActionPolterDocNew() Then
                    bolChange = True

                    EnableButtons(True)
                End If

        End Select

    End Sub

    ''' <summary>
    ''' Opening a document follows the same pattern on each tab: take the focused document ID, load
    ''' its bytes and stored name, write them into the temp folder, and open the file.
    ''' </summary>
    Private Sub bbiDocOpen_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiDocOpen.ItemClick

        Select Case xtcHAB.SelectedTabPage.Name
            Case xtpKopfdaten.Name
                'Kopf-Dokumente

                If gvKopfDoc.FocusedRowHandle < 0 Then
                    C_MssgBox.Meldung("FE-GL-01")
                    Exit Sub
                Else
                    Dim lngIdDoc As Integer = gvKopfDoc.GetDataRow(gvKopfDoc.FocusedRowHandle)("ID")

                    Dim strTempPath As String = C_SharedData.WindowsTempPath

                    ' An empty or missing temp folder is reported together with the path that was
                    ' tried.
                    If strTempPath = "" Or Not System.IO.Directory.Exists(strTempPath) Then
                        C_MssgBox.Meldung("FE-GL-47{" & strTempPath & "}")
                        Exit Sub
                    Else
                        ' A trailing backslash is removed so the join below adds exactly one: a
                        ' folder ending in "\" plus name gives folder\name.
                        If Strings.Right(strTempPath, 1) = "\" Then strTempPath = strTempPath.Substring(0, strTempPath.Length - 1)
                    End If

                    ' If no bytes come back for the ID, nothing is written and no message is
                    ' shown.
                    Dim arrbyFile() As Byte = C_Data.VarBinaryValue("SELECT DOKUMENT_FILE" &
                                                                    " FROM HAB_KOPF_DOKUMENTE" &
                                                                    " WHERE ID = " & lngIdDoc)

                    If Not arrbyFile Is Nothing Then

                        ' The stored file name is fetched by a second query and used as the temp
                        ' file name, so the extension decides how the file is opened.
                        Dim dt_HabKopf_Doc As DataTable = C_Data.Table("SELECT DOKUMENT" &
                                                                       " FROM HAB_KOPF_DOKUMENTE" &
                                                                       " WHERE ID = " & lngIdDoc)

                        Dim strFile As String = strTempPath & "\" & dt_HabKopf_Doc.Rows(0)("DOKUMENT").ToString

                        Try
                            ' An existing file with the same name is deleted first, so each open
                            ' replaces the previous copy.
                            If System.IO.File.Exists(strFile) Then
                                System.IO.File.Delete(strFile)
                            End If

                            Dim strmFile As New System.IO.FileStream(strFile, IO.FileMode.Create, IO.FileAccess.Write)
                            strmFile.Write(arrbyFile, 0, UBound(arrbyFile))
                            strmFile.Close()

                            C_PrintXtra.OpenFile(strFile)
                        Catch ex As Exception
                            C_MssgBox.Meldung("FE-GL-66{" & strFile & "}{" & vbNewLine & ex.ToString & "}")
                        End Try


                    End If
                End If

            Case xtpHabdaten.Name
                'Hab-Dokumente

                If gvHabDoc.FocusedRowHandle < 0 Then
                    C_MssgBox.Meldung("FE-GL-01")
                    Exit Sub
                Else
                    Dim lngIdDoc As Integer = gvHabDoc.GetDataRow(gvHabDoc.FocusedRowHandle)("ID")

                    Dim strTempPath As String = C_SharedData.WindowsTempPath

                    If strTempPath = "" Or Not System.IO.Directory.Exists(strTempPath) Then
                        C_MssgBox.Meldung("FE-GL-47{" & strTempPath & "}")
                        Exit Sub
                    Else
                        If Strings.Right(strTempPath, 1) = "\" Then strTempPath = strTempPath.Substring(0, strTempPath.Length - 1)
                    End If

                    Dim arrbyFile() As Byte = C_Data.VarBinaryValue("SELECT DOKUMENT_FILE" &
                                                                    " FROM HAB_DOKUMENTE" &
                                                                    " WHERE ID = " & lngIdDoc)

                    If Not arrbyFile Is Nothing Then

                        Dim dt_HabKopf_Doc As DataTable = C_Data.Table("SELECT DOKUMENT" &
                                                                       " FROM HAB_DOKUMENTE" &
                                                                       " WHERE ID = " & lngIdDoc)

                        Dim strFile As String = strTempPath & "\" & dt_HabKopf_Doc.Rows(0)("DOKUMENT").ToString

                        Try
                            If System.IO.File.Exists(strFile) Then
                                System.IO.File.Delete(strFile)
                            End If

                            Dim strmFile As New System.IO.FileStream(strFile, IO.FileMode.Create, IO.FileAccess.Write)
                            strmFile.Write(arrbyFile, 0, UBound(arrbyFile))
                            strmFile.Close()

                            C_PrintXtra.OpenFile(strFile)
                        Catch ex As Exception
                            C_MssgBox.Meldung("FE-GL-66{" & strFile & "}{" & vbNewLine & ex.ToString & "}")
                        End Try


                    End If
                End If

            Case xtpLosdaten.Name

                ' Same flow for lot documents, reading from the lot document table.
                If gvLosDoc.FocusedRowHandle < 0 Then
                    C_MssgBox.Meldung("FE-GL-01")
                    Exit Sub
                Else
                    Dim lngIdDoc As Integer = gvLosDoc.GetDataRow(gvLosDoc.FocusedRowHandle)("ID")

                    Dim strTempPath As String = C_SharedData.WindowsTempPath

                    If strTempPath = "" Or Not System.IO.Directory.Exists(strTempPath) Then
                        C_MssgBox.Meldung("FE-GL-47{" & strTempPath & "}")
                        Exit Sub
                    Else
                        If Strings.Right(strTempPath, 1) = "\" Then strTempPath = strTempPath.Substring(0, strTempPath.Length - 1)
                    End If

                    Dim arrbyFile() As Byte = C_Data.VarBinaryValue("SELECT DOKUMENT_FILE" &
                                                                    " FROM HAB_LOS_KOPF_DOKUMENTE" &
                                                                    " WHERE ID = " & lngIdDoc)

                    If Not arrbyFile Is Nothing Then

                        Dim dt_HabKopf_Doc As DataTable = C_Data.Table("SELECT DOKUMENT" &
                                                                       " FROM HAB_LOS_KOPF_DOKUMENTE" &
                                                                       " WHERE ID = " & lngIdDoc)

                        Dim strFile As String = strTempPath & "\" & dt_HabKopf_Doc.Rows(0)("DOKUMENT").ToString

                        Try
                            If System.IO.File.Exists(strFile) Then
                                System.IO.File.Delete(strFile)
                            End If

                            Dim strmFile As New System.IO.FileStream(strFile, IO.FileMode.Create, IO.FileAccess.Write)
                            strmFile.Write(arrbyFile, 0, UBound(arrbyFile))
                            strmFile.Close()

                            C_PrintXtra.OpenFile(strFile)
                        Catch ex As Exception
                            C_MssgBox.Meldung("FE-GL-66{" & strFile & "}{" & vbNewLine & ex.ToString & "}")
                        End Try


                    End If
                End If

            Case xtpPolterdaten.Name
                ' On the pile tab, opening a document is left entirely to the pile control.
                ucTabPolter.OnActionPolterDocOpen()

        End Select

    End Sub


End Class
