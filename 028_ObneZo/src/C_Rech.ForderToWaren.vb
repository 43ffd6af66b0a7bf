' Turns selected activity records (FORDER_TATIGKEITSNACHWEIS) into item rows in RECH_WAREN for one
' invoice header, then links each new item back to its source records. Each entry of al gives a
' comma list of activity IDs at index 0 and a catalog ID at index 1. A per-user flag chooses
' between one item per activity record and one summed item per entry. After each item is linked, a
' stored procedure runs for it.
Imports DorlaVex

Partial Public Class C_Rech

	Public Shared Function ForderToWaren(al As ArrayList, pIdRechKopf As Integer) As Boolean

		Dim retb As Boolean = False
		Dim sql As String = ""
		Dim i, k As Integer
		Dim G_A_T As Boolean

		Dim ordnung As Integer = 0

		Dim dt As DataTable

		' New items continue after the highest existing ORDNUNG. An invoice with no items returns
		' NULL, so ordnung stays 0 and the first new item gets 1.
		dt = C_Data.Table("Select MAX(ORDNUNG) FROM RECH_WAREN WHERE ID_RECH_KOPF = " & pIdRechKopf)
		If dt.Rows.Count > 0 Then
			If IsDBNull(dt.Rows(0).Item(0)) = False Then
				ordnung = dt.Rows(0).Item(0)
			End If
		End If
		dt = Nothing

		' FOERDER_UBERNAHME of the current user selects the mode. Rows(0) requires that user's row
		' to exist.
		G_A_T = CBool(C_Data.Table("Select FOERDER_UBERNAHME FROM USERS WHERE ID = " & LanviVo.C_SharedData.ID_User).Rows(0).Item(0))

		For i = 0 To al.Count - 1

			' This is raised once per al entry, so all rows inserted for one entry share its
			' value. For example, a max of 4 gives 5 for the first entry and 6 for the second.
			ordnung = ordnung + 1

			If G_A_T Then

				' Detailed mode inserts one item per activity record. Quantity and service date
				' come from the record, and the unit price comes from the provider's
				' DIENSTLEISTER_SATZ.
				sql = "INSERT INTO RECH_WAREN (ID_RECH_KOPF,ordnung,NUMMER,KURZ,LANG,BEZEICHNUNG,BEMERKUNG,PREIS_EINH,MENGE,DATUM_LEISTBRING,ID_T_ME,ID_T_WAREN_GR,ID_WARENKATALOG_NUR_INFO,ID_ADR_LIEF,ID_T_MWST) " & _
							" OUTPUT INSERTED.ID " & _
							" Select " & pIdRechKopf & "," & ordnung & ",WARENKATALOG.NUMMER,WARENKATALOG.KURZ,WARENKATALOG.LANG,WARENKATALOG.BEZEICHNUNG,WARENKATALOG.BEMERKUNG,ADR_FOERDER.DIENSTLEISTER_SATZ,FORDER_TATIGKEITSNACHWEIS.MENGE,FORDER_TATIGKEITSNACHWEIS.LEISTUNGSDATUM,WARENKATALOG.ID_T_ME,WARENKATALOG.ID_T_WAREN_GR,WARENKATALOG.ID,WARENKATALOG.ID_ADR_LIEF,WARENKATALOG.ID_T_MWST FROM FORDER_TATIGKEITSNACHWEIS" & _
							" INNER Join FOERDER_KOPF On FORDER_TATIGKEITSNACHWEIS.ID_FORDER_KOPF = FOERDER_KOPF.ID" & _
							" INNER Join ADR_FOERDER On ADR_FOERDER.ID = FOERDER_KOPF.ID_ADR_FOERDER" & _
							" LEFT Join WARENKATALOG On WARENKATALOG.ID = " & al(i)(1) & _
							" WHERE FORDER_TATIGKEITSNACHWEIS.ID In (" & al(i)(0) & ")" & _
							" ORDER BY FORDER_TATIGKEITSNACHWEIS.ID"

			Else

				' Summary mode groups by the single catalog ID, so the entry collapses into one
				' item. MENGE is summed and the other columns are taken with MAX.
				sql = "INSERT INTO RECH_WAREN (ID_RECH_KOPF,ordnung,NUMMER,KURZ,LANG,BEZEICHNUNG,BEMERKUNG,PREIS_EINH,MENGE,DATUM_LEISTBRING,ID_T_ME,ID_T_WAREN_GR,ID_WARENKATALOG_NUR_INFO,ID_ADR_LIEF,ID_T_MWST) " & _
							" OUTPUT INSERTED.ID " & _
							"Select " & pIdRechKopf & "," & ordnung & ",MAX(WARENKATALOG.NUMMER),MAX(WARENKATALOG.KURZ),MAX(WARENKATALOG.LANG),MAX(WARENKATALOG.BEZEICHNUNG),MAX(WARENKATALOG.BEMERKUNG),MAX(ADR_FOERDER.DIENSTLEISTER_SATZ),SUM(FORDER_TATIGKEITSNACHWEIS.MENGE),MAX(FORDER_TATIGKEITSNACHWEIS.LEISTUNGSDATUM),MAX(WARENKATALOG.ID_T_ME),MAX(WARENKATALOG.ID_T_WAREN_GR),WARENKATALOG.ID,MAX(WARENKATALOG.ID_ADR_LIEF),MAX(WARENKATALOG.ID_T_MWST) " & _
							"FROM FORDER_TATIGKEITSNACHWEIS " & _
							"INNER Join FOERDER_KOPF On FORDER_TATIGKEITSNACHWEIS.ID_FORDER_KOPF = FOERDER_KOPF.ID " & _
							"INNER Join ADR_FOERDER On ADR_FOERDER.ID = FOERDER_KOPF.ID_ADR_FOERDER " & _
							"LEFT JOIN WARENKATALOG On WARENKATALOG.ID = " & al(i)(1) & _
							" WHERE FORDER_TATIGKEITSNACHWEIS.ID In (" & al(i)(0) & ")" & _
							" GROUP BY WARENKATALOG.ID"

			End If

			' Because of OUTPUT INSERTED.ID, the insert returns the new item IDs as rows.
			dt = C_Data.Table(sql)

			' Zuordnung RECH_WAREN zu FORDER_TATIGKEITSNACHWEIS
			Dim dtLUP As DataTable = Nothing
			If G_A_T Then
				' Both the returned IDs and the re-read activity IDs are sorted, so they pair by
				' position: the k-th new item links to the k-th activity record.
				dt.DefaultView.Sort = "ID"
				dt = dt.DefaultView.ToTable()
				dtLUP = C_Data.Table("Select FORDER_TATIGKEITSNACHWEIS.ID FROM FORDER_TATIGKEITSNACHWEIS INNER JOIN FOERDER_KOPF On FORDER_TATIGKEITSNACHWEIS.ID_FORDER_KOPF = FOERDER_KOPF.ID INNER JOIN ADR_FOERDER On ADR_FOERDER.ID = FOERDER_KOPF.ID_ADR_FOERDER WHERE FORDER_TATIGKEITSNACHWEIS.ID In (" & al(i)(0) & ") ORDER BY FORDER_TATIGKEITSNACHWEIS.ID")
			End If

			For k = 0 To dt.Rows.Count - 1
				If G_A_T Then
					sql = "INSERT INTO RECH_WAREN_FORDER_TATIGKEITSNACHWEIS (ID_RECH_WAREN,ID_FORDER_TATIGKEITSNACHWEIS) VALUES (" & dt.Rows(k).Item(0) & "," & dtLUP.Rows(k).Item("ID") & ")"
				Else
					' The one summary item is linked to every activity record of the entry.
					sql = "INSERT INTO RECH_WAREN_FORDER_TATIGKEITSNACHWEIS (ID_RECH_WAREN,ID_FORDER_TATIGKEITSNACHWEIS) Select " & dt.Rows(k).Item(0) & ",ID FROM FORDER_TATIGKEITSNACHWEIS WHERE ID In (" & al(i)(0) & ")"
				End If
				C_Data.ExecuteSQL(sql)
				' The result is True once any link has been written. If no entry produced rows, it
				' stays False.
				retb = True

				' The custom after-update procedure runs for each new item, with the current user
				' and ACL.
				C_Data.ExecuteSQL("cust_midetor_RECH_WAREN_AFTER_UPDATE", C_Data.ParBindInt32("pID_RECH_WAREN", dt.Rows(k).Item(0)), C_Data.ParBindInt32("pID_USERS", LanviVo.C_SharedData.ID_User), C_Data.ParBindInt32("pID_ACL", LanviVo.C_SharedData.ID_ACL))

			Next
			dt = Nothing

		Next

		Return retb

	End Function

End Class
