' Opens, adds and deletes the documents and activity records (Tätigkeitsnachweis) of a funding
' case, and links land parcels (Gemarkung) and Quasator entries to an activity. The new and delete
' actions on these tabs ask runCustProc, which calls a stored procedure whose first result row can
' inform, block or ask for confirmation. A False result from runCustProc aborts the action, except
' for a new document, where the check runs only after the insert. A picked file is stored in
' FORDER_DOKUMENTE as a bound binary parameter. OpenDokumente reads it back, writes it to the
' Windows temp folder and extracts it first when IST_ZIP is set. After each change the matching
' grid is reloaded through RefreshDokumente, RefreshGrid_Tatigkeit, Refresh_Gemarkung or
' Refresh_Quasator, with the id that should be shown.
Imports DevExpress.XtraBars
Imports System.IO
Imports System.IO.Compression
Imports LanviVo
Imports LanviVo.C_SharedData
Imports JalviVia
Imports DorlaVex
Imports CalneRio

Partial Public Class F_Foerder
	Inherits DevExpress.XtraBars.Ribbon.RibbonForm

#Region "Declarations"

#End Region


#Region "Dokumente"
	''' <summary>
	''' Loads the document blob for the given id and hands a file on disk to C_PrintXtra.OpenFile.
	''' The data comes from two queries: the blob first, then the stored file name and the IST_ZIP
	''' flag. If there is no blob or no matching row, the method ends without a message.
	''' </summary>
	Private Sub OpenDokumente(pIdAdrDokumente As Integer)
		'Wenn zip wieder aus files latben
		Dim sFolder As String
		sFolder = C_SharedData.WindowsTempPath
		' An empty or missing temp path stops the method with error FE-GL-47, with the path shown
		' in braces.
		If sFolder = "" Or Directory.Exists(sFolder) = False Then
			Dim sMeldung As String = "{" & sFolder & "}"
			'Das ist nicht mehr das TEMP-Verzeichnis des Betriebs­systems
			C_MssgBox.Meldung("FE-GL-47" & sMeldung, ucMssgBoxTyp.ucMssgBoxTyp_Error)
			Exit Sub
		End If
		'
		If Strings.Right(sFolder, 1) = "\" Then
			' The trailing backslash is removed because the zip branch below joins the parts with
			' its own "\".
			sFolder = sFolder.Substring(0, sFolder.Length - 1)
		End If
		'

		Dim byDok() As Byte = C_Data.VarBinaryValue("SELECT DOKUMENT_FILE FROM FORDER_DOKUMENTE WHERE ID = " & pIdAdrDokumente)
		If byDok IsNot Nothing Then
			Dim sDokumentFile As String = ""
			' The literal 0 before the id keeps the SQL numeric: id 42 becomes "ID=042", which
			' still matches 42.
			Dim dtDokumentFile As DataTable = C_Data.Table($"SELECT DOKUMENT, IST_ZIP FROM  FORDER_DOKUMENTE DOC WHERE ID=0{pIdAdrDokumente}")
			If dtDokumentFile.Rows.Count <> 0 Then
				sDokumentFile = dtDokumentFile.Rows(0)("DOKUMENT").ToString
				Dim bIstZip As Boolean = CBool(dtDokumentFile.Rows(0)("IST_ZIP"))
				dtDokumentFile = Nothing

				If bIstZip = False Then
					' A plain document is written under its stored name straight into the temp
					' folder. Any earlier copy with that name is deleted first, so each open
					' writes a fresh copy.
					Dim sFile As String = Path.Combine(sFolder, sDokumentFile)
					Try
						If IO.File.Exists(sFile) Then
							IO.File.Delete(sFile)
						End If
						Using oStream As IO.FileStream = New IO.FileStream(sFile, FileMode.Create, FileAccess.Write)
							oStream.Write(byDok, 0, UBound(byDok))
						End Using
						C_PrintXtra.OpenFile(sFile)
					Catch ex As Exception
						' The message carries the full target path and the exception text, each in
						' its own braces.
						C_MssgBox.Meldung("FE-GL-66{" & sFile & "}{" & vbCrLf & ex.ToString & "}", ucMssgBoxTyp.ucMssgBoxTyp_Error)
					End Try
				Else
					'ZIP-Datei
					Dim sZipFile As String
					Dim tempFolder As String
					' The folder and zip names are the document name up to its last dot. For
					' example, "Bericht.v2.pdf" gives Temp\Bericht.v2.zip and the folder
					' Temp\Bericht.v2, and the file opened is Temp\Bericht.v2\Bericht.v2.pdf. A
					' name without a dot is used whole.
					If sDokumentFile.Contains("."c) Then
						sZipFile = String.Concat(sFolder, "\", sDokumentFile.AsSpan(0, sDokumentFile.LastIndexOf(".")), ".zip")
						tempFolder = String.Concat(sFolder, "\", sDokumentFile.AsSpan(0, sDokumentFile.LastIndexOf(".")))
					Else
						sZipFile = sFolder & "\" & sDokumentFile & ".zip"
						tempFolder = sFolder & "\" & sDokumentFile
					End If
					Try
						' The old folder and zip are removed first, because ExtractToDirectory
						' throws when a file it would write already exists.
						If Directory.Exists(tempFolder) Then
							Directory.Delete(tempFolder, True)
						End If
						If IO.File.Exists(sZipFile) Then
							IO.File.Delete(sZipFile)
						End If
						Dim archivFile As IO.FileStream
						archivFile = New IO.FileStream(sZipFile, FileMode.Create, FileAccess.Write)
						archivFile.Write(byDok, 0, UBound(byDok))
						archivFile.Close()
						ZipFile.ExtractToDirectory(sZipFile, tempFolder)
						' The archive must hold a file with the document's full name at its root;
						' otherwise opening fails and lands in the Catch below.
						C_PrintXtra.OpenFile(tempFolder & "\" & sDokumentFile)
					Catch ex As Exception
						C_MssgBox.Meldung("FE-GL-66{" & tempFolder & "\" & sDokumentFile & "}{" & vbCrLf & ex.ToString & "}", ucMssgBoxTyp.ucMssgBoxTyp_Error)
					End Try
				End If
			End If
		End If
	End Sub

	''' <summary>
	''' Handles the New button for the current tab and marks the button's Tag as "NEW". The
	''' Leistungskalkulation tab only skips to the shared steps below. The document tab inserts and
	''' finishes inside the first Select. The activity tab adds an empty grid row that is edited in
	''' place.
	''' </summary>
	Private Sub bbiNeu_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiNeu.ItemClick
		Dim intRowHandle As Integer
		Dim drNew As DataRow


		bolSpeichernErr = False
		Me.bbiNeu.Tag = "NEW"

		Select Case xtc.SelectedTabPage.Name
			Case xtpLeistungskalkulation.Name


			Case xtpTatigkeitsnachweis.Name
				' The stored-procedure check runs before any row is added, so a FEHLER result or a
				' No answer leaves the grid unchanged.
				If runCustProc("TATIGKEITSNACHWEIS", "NEU", 0) = False Then Exit Sub

				' The active filter is kept in ActiveFilterString and then cleared, so the filter
				' cannot hide the new row with ID 0.
				ActiveFilterString = Me.gvTatigkeit.ActiveFilterString
				Me.gvTatigkeit.ActiveFilterString = ""

				drNew = dtTatigkeitData.NewRow
				drNew("ID") = 0
				dtTatigkeitData.Rows.Add(drNew)
				gcTatigkeit.RefreshDataSource()

				' The search starts at row handle 0 (intRowHandle is still 0) and looks for the
				' display text 0 in the ID column. Integer.MinValue is DevExpress's invalid row
				' handle, returned when nothing matches.
				intRowHandle = Me.gvTatigkeit.LocateByDisplayText(intRowHandle, Me.gvTatigkeit.Columns("ID"),
																  0)
				If intRowHandle <> Integer.MinValue Then
					Me.gvTatigkeit.FocusedRowHandle = intRowHandle
					Me.gvTatigkeit.MakeRowVisible(intRowHandle)
				End If
			Case xtpDokumente.Name
				'Neues Dokument zu Fördervorgang durch Öffnen einer Datei
				If Me.ofdDatei.ShowDialog() <> DialogResult.OK Then Exit Sub
				Dim sDatei = Me.ofdDatei.FileName
				Dim tInfo As FileInfo = New FileInfo(sDatei)

				Dim bytDatei() As Byte
				' The whole file is read into memory before the insert. CInt limits it to files
				' that fit in an Integer length.
				Using reader As New IO.FileStream(sDatei, IO.FileMode.Open, IO.FileAccess.Read)
					ReDim bytDatei(CInt(reader.Length))
					reader.ReadExactly(bytDatei, 0, CInt(reader.Length))
				End Using
				' The file name goes into the SQL text with single quotes doubled. The content is
				' bound as the @DOKUMENT_FILE parameter.
				C_Data.ExecuteSQL("INSERT INTO FORDER_DOKUMENTE " &
								  "(ID_FORDER_KOPF, DOKUMENT, ID_USERS,DOKUMENT_FILE) " &
								  "VALUES(" &
								  IdFoerderKopf & ", '" &
								  tInfo.Name.ToString.Replace("'", "''") & "'," &
								  ID_User &
								  ", @DOKUMENT_FILE)",
								  {
										C_Data.ParBindVarBinary("DOKUMENT_FILE", bytDatei)
								  }
								 )

				' The highest document id for this case and user is taken as the id of the row just
				' inserted.
				Dim iDokId As Integer = C_Data.Table("SELECT MAX(ID) FROM FORDER_DOKUMENTE WHERE ID_FORDER_KOPF = " & IdFoerderKopf & " AND ID_USERS = " & ID_User).Rows(0)(0).ToString
				' The check runs after the row already exists, so its result stops nothing here.
				runCustProc("DOKUMENTE", "SPEICHERN", iDokId)
				RefreshDokumente(iDokId)
				C_MssgBox.Meldung("IN-AD-03", ucMssgBoxTyp.ucMssgBoxTyp_Information)
				' The document path ends here, so the document tab never reaches EnableButtons or
				' the dtFTN query below.
				Exit Sub


		End Select

		Me.EnableButtons(False)

		' dtFTN is reloaded before editing starts. For each Leistungsbereich of this case it sums
		' the quantity and the non-fundable part of all activity records, joining each activity
		' through its Massnahme to its Leistung.
		dtFTN = C_Data.Table("SELECT T_FOERDER_LEISTUNGEN.ID_T_FOERDER_LEISTUNGSBEREICH,SUM(FORDER_TATIGKEITSNACHWEIS.MENGE) MENGE1,SUM(FORDER_TATIGKEITSNACHWEIS.MENGE_DAVON_NICHT_FORDERFAHIG) MENGE2 FROM FORDER_TATIGKEITSNACHWEIS INNER JOIN T_FOERDER_MASSNAHME on T_FOERDER_MASSNAHME.ID = FORDER_TATIGKEITSNACHWEIS.ID_T_FORDER_MASSNAHME INNER JOIN T_FOERDER_LEISTUNGEN on T_FOERDER_LEISTUNGEN.ID = T_FOERDER_MASSNAHME.ID_T_FOERDER_LEISTUNGEN WHERE FORDER_TATIGKEITSNACHWEIS.ID_FORDER_KOPF = " & IdFoerderKopf & " GROUP BY T_FOERDER_LEISTUNGEN.ID_T_FOERDER_LEISTUNGSBEREICH")

		Select Case xtc.SelectedTabPage.Name
			Case xtpLeistungskalkulation.Name
				'LK
				Me.uctNummer.Focus()
			Case xtpTatigkeitsnachweis.Name
				Me.gvTatigkeit.FocusedColumn = gvTatigkeit.Columns("ID_T_FORDER_MASSNAHME")
				gvTatigkeit.ShowEditor()
			Case xtpDokumente.Name
		End Select
	End Sub

	''' <summary>
	''' Handles the Delete button. Each tab requires a focused row and a Yes on SI-GL-01, and each
	''' runs the stored-procedure check, in a different order per tab. After deleting, the grid is
	''' reloaded focused on whichever row took the deleted row's place, or on id 0 when none
	''' remains.
	''' </summary>
	Private Sub bbiLoschen_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiLoschen.ItemClick
		Dim drDoc As DataRow

		Select Case xtc.SelectedTabPage.Name
			Case xtpTatigkeitsnachweis.Name
				If Me.gvTatigkeit.FocusedRowHandle < 0 Then
					C_MssgBox.Meldung("FE-GL-01", ucMssgBoxTyp.ucMssgBoxTyp_Error)
					Exit Sub
				End If
				If C_MssgBox.Meldung("SI-GL-01", ucMssgBoxTyp.ucMssgBoxTyp_YesNo) <> MsgBoxResult.Yes Then
					'"Wollen Sie wirklich die Daten löschen?"
					Exit Sub
				End If
				If runCustProc("TATIGKEITSNACHWEIS", "LOSCHEN", Me.gvTatigkeit.GetFocusedRowCellValue("ID")) = False Then
					Exit Sub
				End If

				Dim iId As Integer = Me.gvTatigkeit.GetFocusedRowCellValue("ID").ToString
				Dim dt As DataTable
				' An activity that any invoice row in RECH_WAREN_FORDER_TATIGKEITSNACHWEIS refers
				' to cannot be deleted, so the method stops with FE-FD-01.
				dt = C_Data.Table($"  select RECH_WAREN_FORDER_TATIGKEITSNACHWEIS.ID 
                        FROM RECH_WAREN_FORDER_TATIGKEITSNACHWEIS
                            INNER JOIN FORDER_TATIGKEITSNACHWEIS ON FORDER_TATIGKEITSNACHWEIS.ID = RECH_WAREN_FORDER_TATIGKEITSNACHWEIS.ID_FORDER_TATIGKEITSNACHWEIS
                            WHERE FORDER_TATIGKEITSNACHWEIS.ID =  {iId}")
				If dt.Rows.Count > 0 Then
					'Str010 - Diese Daten sind bereits verwendet.{\r\n}
					C_MssgBox.Meldung("FE-FD-01", ucMssgBoxTyp.ucMssgBoxTyp_Error)
					Exit Sub
				End If
				C_Data.BeginTransaction()
				Try
					' The Gemarkung and Quasator link rows go first, so no links remain pointing
					' at the activity row deleted after them. All three deletes share one
					' transaction.
					C_Data.Table("DELETE FROM FORDER_TATIGKEITSNACHWEIS_T_GEMARKUNG WHERE ID_FORDER_TATIGKEITSNACHWEIS = " & iId)
					C_Data.Table("DELETE FROM FORDER_TATIGKEITSNACHWEIS_T_QUASATOR   WHERE ID_FORDER_TATIGKEITSNACHWEIS = " & iId)
					'Daten löschen
					C_Data.ExecuteSQL("DELETE FROM FORDER_TATIGKEITSNACHWEIS WHERE ID = " & iId)
					C_Data.Commit()
					'Grid-Zeile löschen
					Me.gvTatigkeit.GetFocusedDataRow.Delete()
					' DoEvents lets the grid move the focus after the row is removed, before the
					' new focused row is read.
					Application.DoEvents()
					drDoc = Me.gvTatigkeit.GetDataRow(Me.gvTatigkeit.FocusedRowHandle)
					'
					If Me.gvTatigkeit.FocusedRowHandle < 0 Then
						iId = 0
					Else

						iId = drDoc("ID").ToString
					End If
					drDoc = Nothing
					RefreshGrid_Tatigkeit(iId)
				Catch ex As Exception
					C_Data.Rollback()
					C_MssgBox.Meldung("FE-GL-34{" & vbCrLf & ex.Message & "}", ucMssgBoxTyp.ucMssgBoxTyp_Error)
				End Try
			' On the document tab the confirmation comes before the stored-procedure check, and
			' the delete runs without a transaction. bolChange is set only when the delete
			' succeeds.
			Case xtpDokumente.Name
				If Me.gvDokumente.FocusedRowHandle < 0 Then
					'"Keine gültige Zeile in der Tabelle"
					C_MssgBox.Meldung("FE-GL-01", ucMssgBoxTyp.ucMssgBoxTyp_Error)
					Exit Sub
				End If
				If C_MssgBox.Meldung("SI-GL-01", ucMssgBoxTyp.ucMssgBoxTyp_YesNo) = MsgBoxResult.Yes Then
					Dim iId As Integer = Me.gvDokumente.GetFocusedRowCellValue("ID").ToString

					If runCustProc("DOKUMENTE", "LOSCHEN", iId) = False Then
						Exit Sub
					End If
					Try
						C_Data.ExecuteSQL("DELETE FROM FORDER_DOKUMENTE WHERE ID = " & iId)
						Me.bolChange = True
					Catch ex As Exception
						'"Das Löschen der Daten ist nicht gelungen"
						C_MssgBox.Meldung("FE-GL-34{" & vbCrLf & ex.Message & "}", ucMssgBoxTyp.ucMssgBoxTyp_Error)
						Exit Sub
					End Try
					'Grid-Zeile löschen
					Me.gvDokumente.GetFocusedDataRow.Delete()
					Application.DoEvents()

					drDoc = Me.gvDokumente.GetDataRow(Me.gvDokumente.FocusedRowHandle)
					'
					If Me.gvDokumente.FocusedRowHandle < 0 Then
						iId = 0
					Else
						iId = drDoc("ID").ToString
					End If
					drDoc = Nothing
					RefreshDokumente(iId)
					EnableButtons(True)
				End If
		End Select
	End Sub


	Private Sub gvDokumente_DoubleClick(sender As Object, e As EventArgs) Handles gvDokumente.DoubleClick

		' A double-click acts as a click on the Bearbeiten button and raises that button's
		' ItemClick.
		Me.bbiBearbeiten.PerformClick()
	End Sub

	''' <summary>
	''' Asks cust_wfp_FOERDER_LEISTUNG_TATIGKEIT_BUTTON_PRUEF whether an action may run. Only the
	''' first result row counts. INFO shows a message and returns True. FEHLER shows the text and
	''' returns False. SICHER returns True only if the user answers Yes. No rows, or any other
	''' MSG_TYPE, returns True.
	''' </summary>
	Private Function runCustProc(pTab As String, pButton As String, Optional pIdItem As Integer = 0) As Boolean
		runCustProc = True

		Dim strProcedureName As String

		Dim intIdLeistungskalkulation As Integer = 0
		Dim intIdTatigkeitsnachweis As Integer = 0
		Dim intIdFOerderDokumente As Integer = 0


		' For FREIGABE no item id is passed. Otherwise only the id parameter of the named tab gets
		' pIdItem. For example, ("DOKUMENTE", "LOSCHEN", 17) fills only pIdFORDER_DOKUMENTE.
		Select Case pButton
			Case "FREIGABE"
				'do nothing
			Case Else
				Select Case pTab
					Case "LEISTUNGSKALKULATION"
						If pIdItem = 0 Then Exit Select
						intIdLeistungskalkulation = pIdItem
					Case "TATIGKEITSNACHWEIS"
						intIdTatigkeitsnachweis = pIdItem
					Case "DOKUMENTE"
						intIdFOerderDokumente = pIdItem
				End Select
		End Select

		Dim strSQL As String
		strProcedureName = "cust_wfp_FOERDER_LEISTUNG_TATIGKEIT_BUTTON_PRUEF"

		strSQL = $"{strProcedureName}"
		' An id of 0 is bound as Nothing instead of 0. pTab allows up to 50 characters and pButton
		' up to 12.
		Dim dt As DataTable = C_Data.Table(strSQL, {
											 C_Data.ParBindInt32("pIdFORDER_KOPF", IdFoerderKopf),
											 C_Data.ParBindInt32("pIdFORDER_LEISTUNGSKALKULATION", IIf(intIdLeistungskalkulation = 0, Nothing, intIdLeistungskalkulation)),
											 C_Data.ParBindInt32("pIdFORDER_TATIGKEITSNACHWEIS", IIf(intIdTatigkeitsnachweis = 0, Nothing, intIdTatigkeitsnachweis)),
											 C_Data.ParBindInt32("pIdFORDER_DOKUMENTE", IIf(intIdFOerderDokumente = 0, Nothing, intIdFOerderDokumente)),
											 C_Data.ParBindInt32("pIdUsers", C_SharedData.ID_User),
											 C_Data.ParBindNVarCh("pTab", 50, pTab),
											 C_Data.ParBindNVarCh("pButton", 12, pButton)})
		If dt.Rows.Count > 0 Then
			Dim sMsgTyp = dt.Rows(0)("MSG_TYPE").ToString
			Select Case sMsgTyp
				Case "INFO"
					C_MssgBox.ucMssgBox(dt.Rows(0)("MSG_TEXT").ToString, ucMssgBoxTyp.ucMssgBoxTyp_Information)
				Case "FEHLER"
					C_MssgBox.ucMssgBox(dt.Rows(0)("MSG_TEXT").ToString, ucMssgBoxTyp.ucMssgBoxTyp_Error)
					runCustProc = False
				Case "SICHER"
					runCustProc = (C_MssgBox.ucMssgBox(dt.Rows(0)("MSG_TEXT").ToString, ucMssgBoxTyp.ucMssgBoxTyp_YesNo) = MsgBoxResult.Yes)
			End Select
		End If
		dt = Nothing
	End Function

	Private Sub bciFreigaben_CheckedChanged(sender As Object, e As ItemClickEventArgs) Handles bciFreigaben.CheckedChanged
	End Sub

	''' <summary>
	''' Adds a Gemarkung or Quasator link to the focused activity, depending on the lower tab. The
	''' chosen entry is refused with FE-AD-12 or FE-AD-11 if that activity is already linked to it.
	''' The lookup form is disposed whether or not a link is added.
	''' </summary>
	Private Sub bbiAddData_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiAddData.ItemClick
		If Me.gvTatigkeit.FocusedRowHandle < 0 Then
			C_MssgBox.Meldung("FE-GL-01", ucMssgBoxTyp.ucMssgBoxTyp_Error)
			Exit Sub
		End If
		Dim iIdTatigkeit As Integer = Me.gvTatigkeit.GetFocusedRowCellValue("ID").ToString
		Select Case Me.xtc2.SelectedTabPage.Name
			Case xtpGemarkungen.Name
				Dim fNew As New F_A_T_GEMARKUNG
				Dim sId As String = ""
				If fNew.RunHelp(sId, Me.uchADR_WB.ValueID, "FORDER") = True Then
					If sId <> "" Then
						If C_Data.Table("SELECT ID FROM FORDER_TATIGKEITSNACHWEIS_T_GEMARKUNG WHERE ID_FORDER_TATIGKEITSNACHWEIS = " & iIdTatigkeit & " AND ID_T_GEMARKUNG = " & CInt(sId)).Rows.Count = 0 Then
							Dim iNewId As Integer = 0

							' The insert names its columns through ExecuteFormatSQL. iNewId is
							' passed in with ID as the key column and is then given to
							' Refresh_Gemarkung.
							LanviVo.C_Layout.ExecuteFormatSQL("FORDER_TATIGKEITSNACHWEIS_T_GEMARKUNG",
										 "ID", iNewId,
										 {
										{"ID_USERS", ID_User},
										 {"ID_FORDER_TATIGKEITSNACHWEIS", iIdTatigkeit},
										 {"ID_T_GEMARKUNG", CInt(sId)}
										 }
										)

							Refresh_Gemarkung(iIdTatigkeit, iNewId)
							Me.bolChange = True
						Else
							'"Dieser Eintrag ist bereits vorhanden!"
							C_MssgBox.Meldung("FE-AD-12", ucMssgBoxTyp.ucMssgBoxTyp_Error)
						End If
					End If
				End If
				fNew.Dispose()

			Case xtpQuasator.Name
				Dim sId As String = ""
				Dim fNew As New F_A_T_QUASATOR
				' When no ACL organisation is chosen in uchACLOrg, the lookup gets the shared
				' C_SharedData.ID_ACL instead.
				If fNew.RunHelp(sId, Me.uchADR_WB.ValueID, IIf(Me.uchACLOrg.ValueID = "", C_SharedData.ID_ACL, Me.uchACLOrg.ValueID)) = True Then
					If sId <> "" Then
						If C_Data.Table("SELECT ID FROM FORDER_TATIGKEITSNACHWEIS_T_QUASATOR WHERE ID_FORDER_TATIGKEITSNACHWEIS = " & iIdTatigkeit & " AND ID_T_QUASATOR = " & CInt(sId)).Rows.Count = 0 Then
							Dim iNewId As Integer = 0
							LanviVo.C_Layout.ExecuteFormatSQL("FORDER_TATIGKEITSNACHWEIS_T_QUASATOR",
										"ID", iNewId,
										{
										{"ID_USERS", ID_User},
										 {"ID_FORDER_TATIGKEITSNACHWEIS", iIdTatigkeit},
										 {"ID_T_QUASATOR", CInt(sId)}
										 }
										)
							Refresh_Quasator(iIdTatigkeit, iNewId)
							Me.bolChange = True
						Else
							'"Dieser Eintrag ist bereits vorhanden!"
							C_MssgBox.Meldung("FE-AD-11", ucMssgBoxTyp.ucMssgBoxTyp_Error)
						End If
					End If
				End If
				fNew.Dispose()
		End Select
	End Sub

	Private Sub bbiEditData_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiEditData.ItemClick
		If Me.gvTatigkeit.FocusedRowHandle < 0 Then
			'"Kein gültige Zeile das gewählt"
			C_MssgBox.Meldung("FE-GL-01", ucMssgBoxTyp.ucMssgBoxTyp_Error)
		End If

	End Sub
#End Region

End Class
