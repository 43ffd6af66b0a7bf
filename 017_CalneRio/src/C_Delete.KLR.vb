' Holds delete routines that ask the user to confirm through C_MssgBox and then remove records
' through C_Data, mostly by calling a stored procedure once per ID. Each list method splits a
' comma-separated ID string, opens a transaction on C_Data for each piece, runs its procedure, and
' then either commits or, on an exception, shows the error, rolls back and moves on to the next
' piece. Within one iteration each BeginTransaction is followed by exactly one Commit or Rollback
' before the next one opens. SollStunden instead takes one Integer and runs two SQL statements in
' a single transaction. Each method returns True only when the user answered Yes and no call
' threw.
Imports Microsoft.Data.SqlClient
Imports LanviVo
Imports DorlaVex

Partial Public Class C_Delete

#Region "STEH"

	''' <summary>
	''' Asks for confirmation, then deletes each ID in IDs through
	''' midetor_TSP_STEH_WR_HA_TARIFNR_DEL. The other list methods in this class follow the same
	''' flow, each with its own _DEL procedure.
	''' </summary>
	Public Shared Function TSP_STEH_WR_HA_TARIFNR(IDs As String) As Boolean
		' Despite its name, bolCancel True means "go on" and also serves as the result. It turns
		' False on a declined prompt or on the first failed delete, and it is never set back to
		' True.
		Dim bolCancel As Boolean = True
		If bolCancel Then
			' Any answer other than Yes skips every deletion and makes the method return False.
			If C_MssgBox.Meldung("SI-GL-01", ucMssgBoxTyp.JaNein, "", "") <> MsgBoxResult.Yes Then bolCancel = False
		End If
		' Every comma-separated element becomes one delete call, so "3,7" gives two calls with "3"
		' and "7". Split on an empty string or Nothing still returns one empty element, so at
		' least one call is made after confirmation.
		Dim colID() As String = Split(IDs, ",")
		If bolCancel Then
			For i As Integer = 0 To UBound(colID)
			Next
		End If
		' The condition is checked once, before the loop starts, so a failure that sets bolCancel
		' to False partway through does not stop the remaining IDs from being tried.
		If bolCancel Then
			For i As Integer = 0 To UBound(colID)
				' Each ID gets its own transaction, so a failing ID rolls back only itself.
				' Earlier IDs stay deleted, later ones are still tried, and every failure shows
				' its own message.
				C_Data.BeginTransaction()
				Try
					' Each element goes in exactly as Split produced it, without trimming, so for
					' IDs "3, 7" the second call receives " 7" with the space.
					C_Data.ExecuteSQL("midetor_TSP_STEH_WR_HA_TARIFNR_DEL", C_Data.ParBindInt32("ID", colID(i)))
					' Commit sits inside the Try, so an exception from the commit itself also
					' leads to the message and the Rollback.
					C_Data.Commit()
				Catch ex As Exception
					' The message is shown while the transaction is still open, and Rollback runs
					' only after the user dismisses it.
					C_MssgBox.Meldung("FE-GL-34{" & vbNewLine & ex.Message & "}", ucMssgBoxTyp.OK, "", "")
					C_Data.Rollback()
					' With "3,9,7" where only 9 fails, 3 and 7 end up deleted and the method still
					' returns False, so the result alone does not tell a declined prompt from a
					' partial failure.
					bolCancel = False
				End Try
			Next
		End If
		' True here means the user confirmed and every delete call and commit finished without an
		' exception.
		Return bolCancel
	End Function
	''' <summary>
	''' Same confirm-then-delete flow as TSP_STEH_WR_HA_TARIFNR, one transaction per ID, through
	''' midetor_TSP_STEH_TARIFTABELLE_DEL.
	''' </summary>
	Public Shared Function TSP_STEH_TARIFTABELLE(IDs As String) As Boolean
		' The structure matches TSP_STEH_WR_HA_TARIFNR and only the procedure name differs, so any
		' change to the flow has to be repeated in each of these methods.
		Dim bolCancel As Boolean = True
		If bolCancel Then
			If C_MssgBox.Meldung("SI-GL-01", ucMssgBoxTyp.JaNein, "", "") <> MsgBoxResult.Yes Then bolCancel = False
		End If
		Dim colID() As String = Split(IDs, ",")
		If bolCancel Then
			For i As Integer = 0 To UBound(colID)
			Next
		End If
		If bolCancel Then
			For i As Integer = 0 To UBound(colID)
				C_Data.BeginTransaction()
				Try
					C_Data.ExecuteSQL("midetor_TSP_STEH_TARIFTABELLE_DEL", C_Data.ParBindInt32("ID", colID(i)))
					C_Data.Commit()
				Catch ex As Exception
					' The text passed is the code FE-GL-34, an opening brace, a line break, the
					' exception message and a closing brace, so a message "Timeout" yields
					' "FE-GL-34{", a new line, then "Timeout}".
					C_MssgBox.Meldung("FE-GL-34{" & vbNewLine & ex.Message & "}", ucMssgBoxTyp.OK, "", "")
					C_Data.Rollback()
					bolCancel = False
				End Try
			Next
		End If
		Return bolCancel
	End Function
	''' <summary>
	''' Same per-ID flow, through midetor_TSP_HS_STKL_DEL.
	''' </summary>
	Public Shared Function TSP_HS_STKL(IDs As String) As Boolean
		Dim bolCancel As Boolean = True
		If bolCancel Then
			If C_MssgBox.Meldung("SI-GL-01", ucMssgBoxTyp.JaNein, "", "") <> MsgBoxResult.Yes Then bolCancel = False
		End If
		Dim colID() As String = Split(IDs, ",")
		If bolCancel Then
			For i As Integer = 0 To UBound(colID)
			Next
		End If
		If bolCancel Then
			For i As Integer = 0 To UBound(colID)
				C_Data.BeginTransaction()
				Try
					' As in every list method here, the bound parameter is named ID, so the
					' procedure has to declare a parameter under that name.
					C_Data.ExecuteSQL("midetor_TSP_HS_STKL_DEL", C_Data.ParBindInt32("ID", colID(i)))
					C_Data.Commit()
				Catch ex As Exception
					C_MssgBox.Meldung("FE-GL-34{" & vbNewLine & ex.Message & "}", ucMssgBoxTyp.OK, "", "")
					C_Data.Rollback()
					bolCancel = False
				End Try
			Next
		End If
		Return bolCancel
	End Function

	''' <summary>
	''' Same per-ID flow, through midetor_TSP_STEH_HS_VERT_GR_DEL.
	''' </summary>
	Public Shared Function TSP_STEH_HS_VERT_GR(IDs As String) As Boolean
		Dim bolCancel As Boolean = True
		If bolCancel Then
			If C_MssgBox.Meldung("SI-GL-01", ucMssgBoxTyp.JaNein, "", "") <> MsgBoxResult.Yes Then bolCancel = False
		End If
		Dim colID() As String = Split(IDs, ",")
		If bolCancel Then
			For i As Integer = 0 To UBound(colID)
			Next
		End If
		If bolCancel Then
			For i As Integer = 0 To UBound(colID)
				C_Data.BeginTransaction()
				Try
					' An input with a trailing comma, such as "5,", splits into "5" and an empty
					' element, and the second call passes the empty string to ParBindInt32.
					C_Data.ExecuteSQL("midetor_TSP_STEH_HS_VERT_GR_DEL", C_Data.ParBindInt32("ID", colID(i)))
					C_Data.Commit()
				Catch ex As Exception
					C_MssgBox.Meldung("FE-GL-34{" & vbNewLine & ex.Message & "}", ucMssgBoxTyp.OK, "", "")
					C_Data.Rollback()
					bolCancel = False
				End Try
			Next
		End If
		Return bolCancel
	End Function
#End Region
#Region "Schale"

	''' <summary>
	''' Same per-ID flow, through midetor_TSP_T_KAT_ADRESS_JALVEVIA_ADRESS_DEL.
	''' </summary>
	Public Shared Function TSP_T_KAT_ADRESS_JALVEVIA_ADRESS(IDs As String) As Boolean
		Dim bolCancel As Boolean = True
		If bolCancel Then
			If C_MssgBox.Meldung("SI-GL-01", ucMssgBoxTyp.JaNein, "", "") <> MsgBoxResult.Yes Then bolCancel = False
		End If
		Dim colID() As String = Split(IDs, ",")
		If bolCancel Then
			For i As Integer = 0 To UBound(colID)
			Next
		End If
		' A declined prompt has already set bolCancel to False at this point, so no transaction is
		' opened and nothing reaches the database.
		If bolCancel Then
			For i As Integer = 0 To UBound(colID)
				C_Data.BeginTransaction()
				Try
					' The procedure name is used verbatim as command text. A misspelt name only
					' surfaces at run time as an exception, which this Catch turns into the
					' FE-GL-34 message and a False result.
					C_Data.ExecuteSQL("midetor_TSP_T_KAT_ADRESS_JALVEVIA_ADRESS_DEL", C_Data.ParBindInt32("ID", colID(i)))
					C_Data.Commit()
				Catch ex As Exception
					C_MssgBox.Meldung("FE-GL-34{" & vbNewLine & ex.Message & "}", ucMssgBoxTyp.OK, "", "")
					C_Data.Rollback()
					bolCancel = False
				End Try
			Next
		End If
		Return bolCancel
	End Function
#End Region
#Region "Tätigkeiten"
	''' <summary>
	''' Asks for confirmation, then deletes one target-hour plan by its header ID. Unlike the list
	''' methods, it takes a single Integer rather than a comma-separated string.
	''' </summary>
	Public Shared Function SollStunden(IdItem As Integer) As Boolean
		' The flag works as in the list methods: True to proceed, False after a declined prompt or
		' a failed delete.
		Dim bolCancel As Boolean = True
		If bolCancel Then
			If C_MssgBox.Meldung("SI-GL-01", ucMssgBoxTyp.JaNein, "", "") <> MsgBoxResult.Yes Then bolCancel = False
		End If
		If bolCancel Then
			' One transaction covers both statements, and it is opened only after the user has
			' answered Yes.
			C_Data.BeginTransaction()
			Try
				' Detail rows go first because they point to the header through
				' ID_SOLLSTUNDEN_KOPF. Both deletes share one transaction, so if either fails, the
				' header and its details all stay in place.
				C_Data.ExecuteSQL("DELETE FROM SOLLSTUNDEN WHERE ID_SOLLSTUNDEN_KOPF =" & IdItem)
				' IdItem is an Integer, so the concatenation yields plain digits. For IdItem 42
				' the text is "DELETE FROM SOLLSTUNDEN_KOPF WHERE ID =42".
				C_Data.ExecuteSQL("DELETE FROM SOLLSTUNDEN_KOPF WHERE ID =" & IdItem)
				' If the header has no detail rows, the first statement deletes nothing and the
				' header delete still runs before this commit.
				C_Data.Commit()
			Catch ex As Exception
				C_MssgBox.Meldung("FE-GL-34{" & vbNewLine & ex.Message & "}", ucMssgBoxTyp.OK, "", "")
				' After a failure the rollback leaves both tables as they were before the method
				' ran, and the method returns False.
				C_Data.Rollback()
				bolCancel = False
			End Try
		End If
		' No row count is checked, so an IdItem with no matching header still returns True as long
		' as neither statement throws.
		Return bolCancel
	End Function
#End Region

#Region "T_KLR"
	''' <summary>
	''' Same per-ID flow, through midetor_T_KLR_BEREICH_DEL.
	''' </summary>
	Public Shared Function T_KLR_BEREICH(IDs As String) As Boolean
		Dim bolCancel As Boolean = True
		If bolCancel Then
			' The result is compared only with MsgBoxResult.Yes, so any other value counts as a
			' refusal.
			If C_MssgBox.Meldung("SI-GL-01", ucMssgBoxTyp.JaNein, "", "") <> MsgBoxResult.Yes Then bolCancel = False
		End If
		Dim colID() As String = Split(IDs, ",")
		If bolCancel Then
			For i As Integer = 0 To UBound(colID)
			Next
		End If
		If bolCancel Then
			For i As Integer = 0 To UBound(colID)
				C_Data.BeginTransaction()
				Try
					' IDs "12" gives one call with "12", while "12,13,14" gives three calls in
					' three separate transactions.
					C_Data.ExecuteSQL("midetor_T_KLR_BEREICH_DEL", C_Data.ParBindInt32("ID", colID(i)))
					C_Data.Commit()
				Catch ex As Exception
					C_MssgBox.Meldung("FE-GL-34{" & vbNewLine & ex.Message & "}", ucMssgBoxTyp.OK, "", "")
					C_Data.Rollback()
					bolCancel = False
				End Try
			Next
		End If
		Return bolCancel
	End Function
	''' <summary>
	''' Same per-ID flow, through midetor_T_KLR_GRUPPE_DEL.
	''' </summary>
	Public Shared Function T_KLR_GRUPPE(IDs As String) As Boolean
		Dim bolCancel As Boolean = True
		If bolCancel Then
			If C_MssgBox.Meldung("SI-GL-01", ucMssgBoxTyp.JaNein, "", "") <> MsgBoxResult.Yes Then bolCancel = False
		End If
		Dim colID() As String = Split(IDs, ",")
		If bolCancel Then
			For i As Integer = 0 To UBound(colID)
			Next
		End If
		If bolCancel Then
			For i As Integer = 0 To UBound(colID)
				C_Data.BeginTransaction()
				Try
					' Nothing between the delete and the commit checks whether a row was actually
					' removed. Only an exception marks the ID as failed.
					C_Data.ExecuteSQL("midetor_T_KLR_GRUPPE_DEL", C_Data.ParBindInt32("ID", colID(i)))
					C_Data.Commit()
				Catch ex As Exception
					C_MssgBox.Meldung("FE-GL-34{" & vbNewLine & ex.Message & "}", ucMssgBoxTyp.OK, "", "")
					C_Data.Rollback()
					bolCancel = False
				End Try
			Next
		End If
		Return bolCancel
	End Function
	''' <summary>
	''' Same per-ID flow, through midetor_T_KLR_TAETIGKEIT_DEL.
	''' </summary>
	Public Shared Function T_KLR_TAETIGKEIT(IDs As String) As Boolean
		Dim bolCancel As Boolean = True
		If bolCancel Then
			If C_MssgBox.Meldung("SI-GL-01", ucMssgBoxTyp.JaNein, "", "") <> MsgBoxResult.Yes Then bolCancel = False
		End If
		Dim colID() As String = Split(IDs, ",")
		If bolCancel Then
			For i As Integer = 0 To UBound(colID)
			Next
		End If
		If bolCancel Then
			For i As Integer = 0 To UBound(colID)
				C_Data.BeginTransaction()
				Try
					C_Data.ExecuteSQL("midetor_T_KLR_TAETIGKEIT_DEL", C_Data.ParBindInt32("ID", colID(i)))
					C_Data.Commit()
				Catch ex As Exception
					C_MssgBox.Meldung("FE-GL-34{" & vbNewLine & ex.Message & "}", ucMssgBoxTyp.OK, "", "")
					C_Data.Rollback()
					bolCancel = False
				End Try
			Next
		End If
		Return bolCancel
	End Function
	''' <summary>
	''' Same per-ID flow, through midetor_T_KLR_KOSTENART_DEL.
	''' </summary>
	Public Shared Function T_KLR_KOSTENART(IDs As String) As Boolean
		Dim bolCancel As Boolean = True
		If bolCancel Then
			If C_MssgBox.Meldung("SI-GL-01", ucMssgBoxTyp.JaNein, "", "") <> MsgBoxResult.Yes Then bolCancel = False
		End If
		Dim colID() As String = Split(IDs, ",")
		If bolCancel Then
			For i As Integer = 0 To UBound(colID)
			Next
		End If
		If bolCancel Then
			For i As Integer = 0 To UBound(colID)
				C_Data.BeginTransaction()
				Try
					C_Data.ExecuteSQL("midetor_T_KLR_KOSTENART_DEL", C_Data.ParBindInt32("ID", colID(i)))
					C_Data.Commit()
				Catch ex As Exception
					C_MssgBox.Meldung("FE-GL-34{" & vbNewLine & ex.Message & "}", ucMssgBoxTyp.OK, "", "")
					' Rollback discards the transaction opened for this ID, and the next
					' iteration's BeginTransaction then starts a new one.
					C_Data.Rollback()
					bolCancel = False
				End Try
			Next
		End If
		Return bolCancel
	End Function

	''' <summary>
	''' Same per-ID flow, through midetor_T_KLR_ERLOSART_DEL.
	''' </summary>
	Public Shared Function T_KLR_ERLOSART(IDs As String) As Boolean
		Dim bolCancel As Boolean = True
		If bolCancel Then
			If C_MssgBox.Meldung("SI-GL-01", ucMssgBoxTyp.JaNein, "", "") <> MsgBoxResult.Yes Then bolCancel = False
		End If
		Dim colID() As String = Split(IDs, ",")
		If bolCancel Then
			For i As Integer = 0 To UBound(colID)
			Next
		End If
		If bolCancel Then
			For i As Integer = 0 To UBound(colID)
				C_Data.BeginTransaction()
				Try
					C_Data.ExecuteSQL("midetor_T_KLR_ERLOSART_DEL", C_Data.ParBindInt32("ID", colID(i)))
					C_Data.Commit()
				Catch ex As Exception
					C_MssgBox.Meldung("FE-GL-34{" & vbNewLine & ex.Message & "}", ucMssgBoxTyp.OK, "", "")
					C_Data.Rollback()
					bolCancel = False
				End Try
			Next
		End If
		Return bolCancel
	End Function
	''' <summary>
	''' Same per-ID flow, through midetor_T_KLR_ZAHLART_DEL.
	''' </summary>
	Public Shared Function T_KLR_ZAHLART(IDs As String) As Boolean
		Dim bolCancel As Boolean = True
		If bolCancel Then
			If C_MssgBox.Meldung("SI-GL-01", ucMssgBoxTyp.JaNein, "", "") <> MsgBoxResult.Yes Then bolCancel = False
		End If
		Dim colID() As String = Split(IDs, ",")
		If bolCancel Then
			For i As Integer = 0 To UBound(colID)
			Next
		End If
		If bolCancel Then
			For i As Integer = 0 To UBound(colID)
				C_Data.BeginTransaction()
				Try
					' The procedure always receives a single ID per call. The list itself is never
					' sent to the database.
					C_Data.ExecuteSQL("midetor_T_KLR_ZAHLART_DEL", C_Data.ParBindInt32("ID", colID(i)))
					C_Data.Commit()
				Catch ex As Exception
					C_MssgBox.Meldung("FE-GL-34{" & vbNewLine & ex.Message & "}", ucMssgBoxTyp.OK, "", "")
					C_Data.Rollback()
					bolCancel = False
				End Try
			Next
		End If
		Return bolCancel
	End Function
	''' <summary>
	''' Same per-ID flow, through midetor_T_KLR_KOSTENTRAEGER_DEL.
	''' </summary>
	Public Shared Function T_KLR_KOSTENTRAEGER(IDs As String) As Boolean
		Dim bolCancel As Boolean = True
		If bolCancel Then
			If C_MssgBox.Meldung("SI-GL-01", ucMssgBoxTyp.JaNein, "", "") <> MsgBoxResult.Yes Then bolCancel = False
		End If
		Dim colID() As String = Split(IDs, ",")
		If bolCancel Then
			For i As Integer = 0 To UBound(colID)
			Next
		End If
		If bolCancel Then
			For i As Integer = 0 To UBound(colID)
				C_Data.BeginTransaction()
				Try
					C_Data.ExecuteSQL("midetor_T_KLR_KOSTENTRAEGER_DEL", C_Data.ParBindInt32("ID", colID(i)))
					C_Data.Commit()
				Catch ex As Exception
					C_MssgBox.Meldung("FE-GL-34{" & vbNewLine & ex.Message & "}", ucMssgBoxTyp.OK, "", "")
					C_Data.Rollback()
					' A failed ID is not retried, and each failing ID shows its own message, so
					' "1,2,3" with all three failing shows three messages in a row.
					bolCancel = False
				End Try
			Next
		End If
		Return bolCancel
	End Function

	''' <summary>
	''' Same per-ID flow, through midetor_T_KLR_LOHNARTEN_DEL.
	''' </summary>
	Public Shared Function T_KLR_LOHNARTEN(IDs As String) As Boolean
		Dim bolCancel As Boolean = True
		If bolCancel Then
			If C_MssgBox.Meldung("SI-GL-01", ucMssgBoxTyp.JaNein, "", "") <> MsgBoxResult.Yes Then bolCancel = False
		End If
		Dim colID() As String = Split(IDs, ",")
		If bolCancel Then
			For i As Integer = 0 To UBound(colID)
			Next
		End If
		If bolCancel Then
			For i As Integer = 0 To UBound(colID)
				C_Data.BeginTransaction()
				Try
					C_Data.ExecuteSQL("midetor_T_KLR_LOHNARTEN_DEL", C_Data.ParBindInt32("ID", colID(i)))
					C_Data.Commit()
				Catch ex As Exception
					C_MssgBox.Meldung("FE-GL-34{" & vbNewLine & ex.Message & "}", ucMssgBoxTyp.OK, "", "")
					C_Data.Rollback()
					bolCancel = False
				End Try
			Next
		End If
		Return bolCancel
	End Function

	''' <summary>
	''' Same per-ID flow, through midetor_T_KLR_KOSTENFAKTOR_DEL.
	''' </summary>
	Public Shared Function T_KLR_KOSTENFAKTOR(IDs As String) As Boolean
		Dim bolCancel As Boolean = True
		If bolCancel Then
			If C_MssgBox.Meldung("SI-GL-01", ucMssgBoxTyp.JaNein, "", "") <> MsgBoxResult.Yes Then bolCancel = False
		End If
		Dim colID() As String = Split(IDs, ",")
		If bolCancel Then
			For i As Integer = 0 To UBound(colID)
			Next
		End If
		If bolCancel Then
			For i As Integer = 0 To UBound(colID)
				C_Data.BeginTransaction()
				Try
					' Each call deletes by the ID alone; no user or context parameter is bound
					' alongside it.
					C_Data.ExecuteSQL("midetor_T_KLR_KOSTENFAKTOR_DEL", C_Data.ParBindInt32("ID", colID(i)))
					C_Data.Commit()
				Catch ex As Exception
					C_MssgBox.Meldung("FE-GL-34{" & vbNewLine & ex.Message & "}", ucMssgBoxTyp.OK, "", "")
					C_Data.Rollback()
					bolCancel = False
				End Try
			Next
		End If
		Return bolCancel
	End Function

	''' <summary>
	''' Same per-ID flow, through midetor_T_KLR_STUNDENFAKTOR_DEL.
	''' </summary>
	Public Shared Function T_KLR_STUNDENFAKTOR(IDs As String) As Boolean
		Dim bolCancel As Boolean = True
		If bolCancel Then
			If C_MssgBox.Meldung("SI-GL-01", ucMssgBoxTyp.JaNein, "", "") <> MsgBoxResult.Yes Then bolCancel = False
		End If
		Dim colID() As String = Split(IDs, ",")
		If bolCancel Then
			For i As Integer = 0 To UBound(colID)
			Next
		End If
		If bolCancel Then
			For i As Integer = 0 To UBound(colID)
				C_Data.BeginTransaction()
				Try
					C_Data.ExecuteSQL("midetor_T_KLR_STUNDENFAKTOR_DEL", C_Data.ParBindInt32("ID", colID(i)))
					C_Data.Commit()
				Catch ex As Exception
					C_MssgBox.Meldung("FE-GL-34{" & vbNewLine & ex.Message & "}", ucMssgBoxTyp.OK, "", "")
					C_Data.Rollback()
					bolCancel = False
				End Try
			Next
		End If
		Return bolCancel
	End Function

	''' <summary>
	''' Same per-ID flow, through midetor_T_KLR_PROJEKT_DEL.
	''' </summary>
	Public Shared Function T_KLR_PROJEKT(IDs As String) As Boolean
		Dim bolCancel As Boolean = True
		If bolCancel Then
			If C_MssgBox.Meldung("SI-GL-01", ucMssgBoxTyp.JaNein, "", "") <> MsgBoxResult.Yes Then bolCancel = False
		End If
		Dim colID() As String = Split(IDs, ",")
		If bolCancel Then
			For i As Integer = 0 To UBound(colID)
			Next
		End If
		If bolCancel Then
			For i As Integer = 0 To UBound(colID)
				C_Data.BeginTransaction()
				Try
					' UBound returns the last index, so a split into four elements runs i from 0
					' to 3 and makes four calls.
					C_Data.ExecuteSQL("midetor_T_KLR_PROJEKT_DEL", C_Data.ParBindInt32("ID", colID(i)))
					C_Data.Commit()
				Catch ex As Exception
					C_MssgBox.Meldung("FE-GL-34{" & vbNewLine & ex.Message & "}", ucMssgBoxTyp.OK, "", "")
					C_Data.Rollback()
					bolCancel = False
				End Try
			Next
		End If
		Return bolCancel
	End Function

	''' <summary>
	''' Same per-ID flow, through midetor_T_KLR_MITARBEIT_FUNKT_DEL.
	''' </summary>
	Public Shared Function T_KLR_MITARBEIT_FUNKT(IDs As String) As Boolean
		Dim bolCancel As Boolean = True
		If bolCancel Then
			If C_MssgBox.Meldung("SI-GL-01", ucMssgBoxTyp.JaNein, "", "") <> MsgBoxResult.Yes Then bolCancel = False
		End If
		Dim colID() As String = Split(IDs, ",")
		If bolCancel Then
			For i As Integer = 0 To UBound(colID)
			Next
		End If
		If bolCancel Then
			For i As Integer = 0 To UBound(colID)
				C_Data.BeginTransaction()
				Try
					C_Data.ExecuteSQL("midetor_T_KLR_MITARBEIT_FUNKT_DEL", C_Data.ParBindInt32("ID", colID(i)))
					C_Data.Commit()
				Catch ex As Exception
					C_MssgBox.Meldung("FE-GL-34{" & vbNewLine & ex.Message & "}", ucMssgBoxTyp.OK, "", "")
					C_Data.Rollback()
					bolCancel = False
				End Try
			Next
		End If
		' bolCancel is local, so the result reflects only this call's prompt and deletes, and
		' nothing carries over to the next call.
		Return bolCancel
	End Function
#End Region

End Class
