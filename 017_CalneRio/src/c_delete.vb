' Deletes several kinds of records after the user confirms, each public shared function taking a
' comma-separated ID string and working through the split IDs one at a time. Each ID runs in its
' own C_Data transaction: commit on success, or show the exception text and roll back, so one
' failing ID does not stop the rest. Some functions first stop early if a matching form is open or
' dependent rows exist. ADR and WPV_KOPF also take C_Lock locks on all IDs before deleting and
' release them afterwards. The GEO_TYP functions run schema commands built by c_geo_typ_object
' before removing the metadata row.
Option Strict Off
Option Explicit On

Imports Microsoft.Data.SqlClient
Imports DevExpress.XtraSplashScreen
Imports LanviVo
Imports DorlaVex
Imports LanviVo.C_SharedData
Imports DorlaVex.C_Data
Imports LanviVo.C_MssgBox
Imports ValvaLia

Partial Public Class C_Delete
    ''' <summary>
    ''' The private constructor keeps the class from being created outside itself, so it is used
    ''' only through its shared functions.
    ''' </summary>
    Private Sub New()
    End Sub

#Region "Adresse"
    ''' <summary>
    ''' Returns True once at least one address delete has committed. It returns False if any check
    ''' stops it, the user declines, or no delete commits. MeForm only owns the wait form.
    ''' </summary>
    Public Shared Function ADR(ByRef MeForm As Object, ByVal IDs As String) As Boolean
        Dim Texte() As String
        Dim SeText As Integer
        Dim Rst1 As DataTable
        ADR = False
        ' Split keeps every piece, so "12,15" gives two entries and UBound 1. Each piece is later
        ' passed through CLng, which throws on text that is not numeric.
        Texte = Split(IDs, ",")

        ' All checks run for every ID before the confirmation. The first ID that fails ends the
        ' function before anything is locked or changed.
        For SeText = 0 To UBound(Texte)
            If c_mdiRun.RunF_Adr_isOpen(Texte(SeText)) Then
                Exit Function
            End If
            If c_mdiRun.RunF_Adr_isOpen(Texte(SeText)) Then
                Exit Function
            End If
            Dim sSQL As String
            sSQL = "cust_wfp_ADR_BEARBEITEN_PRUF"
            ' The procedure reports a blocking reason as text in the first cell of its first row.
            ' An empty or missing result lets the ID through.
            Dim parArr() As SqlParameter = {ParBindInt32("pID_ADR", Texte(SeText)), ParBindInt32("pID_USERS", C_SharedData.ID_User), ParBindInt32("pID_ACL", C_SharedData.ID_ACL), ParBindNVarCh("pAdrTab", 12, "")}
            Dim dt3 As DataTable
            dt3 = C_Data.Table(sSQL, parArr)
            ' The row and column counts are checked before Rows(0)(0) is read, so an empty result
            ' cannot throw here. Non-blank text is shown inside braces after the message key.
            If dt3.Rows.Count > 0 AndAlso dt3.Columns.Count > 0 Then
                If Trim(dt3.Rows(0)(0).ToString) <> "" Then
                    C_MssgBox.Meldung("FE-SP-01{" & Trim(dt3.Rows(0)(0).ToString) & "}", ucMssgBoxTyp.ShowExcl)
                    Exit Function
                End If

            End If
            dt3 = Nothing
            ' Prefixing "0" keeps the SQL numeric: ID 42 becomes "=042", which SQL Server reads as
            ' 42. Existing HAB_RECH_DATA rows for the address block the whole batch. The count is
            ' compared late-bound, which Option Strict Off allows.
            If C_Data.Table("SELECT count(HAB_RECH_DATA.ID) CNT  FROM  HAB_RECH_DATA   WHERE HAB_RECH_DATA.ID_ADR =0" & CLng(Texte(SeText))).Rows(0)(0) > 0 Then
                C_MssgBox.Meldung("FE-AD-27", ucMssgBoxTyp.ShowExcl)
                Exit Function
            End If
            ' Documents that still reference the address block the batch in the same way.
            If C_Data.Table("SELECT count(WFP32_DOKUMENTE.ID_ADR) CNT  FROM  WFP32_DOKUMENTE   WHERE WFP32_DOKUMENTE.ID_ADR =0" & CLng(Texte(SeText))).Rows(0)(0) > 0 Then
                C_MssgBox.Meldung("FE-AD-29", ucMssgBoxTyp.ShowExcl)
                Exit Function
            End If
        Next
        ' Declining here returns False with nothing locked or changed.
        If C_MssgBox.Meldung("SI-GL-02", ucMssgBoxTyp.YesNo) = vbYes Then
            Dim sModulErrorText As String = ""
            Dim GriffBereich As Boolean = True
            ' The wait form stays open through locking, deleting and unlocking, and is closed only
            ' after the unlock loop.
            SplashScreenManager.ShowForm(MeForm, GetType(WaitForm), True, True, False)
            SplashScreenManager.Default.SetWaitFormCaption("Dateninitialisierung...")


            For SeText = 0 To UBound(Texte)
                ' Progress is 1-based. Three IDs show "Lock...1 / 3" up to "3 / 3".
                SplashScreenManager.Default.SetWaitFormDescription("Lock..." & SeText + 1 & " / " & UBound(Texte) + 1)
                ' Locks are taken for all IDs before any change. The first lock that fails stops
                ' further locking and skips every update and delete.
                If C_Lock.LockOn("ID_ADR", Texte(SeText)) = False Then
                    GriffBereich = False
                    Exit For
                End If
            Next
            If GriffBereich = True Then
                For SeText = 0 To UBound(Texte)
                    SplashScreenManager.Default.SetWaitFormDescription("Dateninitialisierung..." & SeText + 1 & " / " & UBound(Texte) + 1)
                    ' Web accounts for every address are set locked and unapproved before any
                    ' delete starts, outside any transaction. These updates therefore stay even if
                    ' a later delete fails.
                    C_Data.ExecuteSQL("UPDATE WEB_USERS SET IS_LOCKED = 1 , IS_APPROVED = 0 WHERE ID_ADR=0" & CLng(Texte(SeText)))
                Next
                For SeText = 0 To UBound(Texte)
                    SplashScreenManager.Default.SetWaitFormDescription("Dateninitialisierung..." & SeText + 1 & " / " & UBound(Texte) + 1)
                    Try
                        ' The loop repeats until both BeginTransaction and Commit return True,
                        ' re-running the delete procedure each time. An exception leaves the loop
                        ' for the Catch block.
                        Do
                            If C_Data.BeginTransaction Then
                                C_Data.ExecuteSQL("wfp_ADR_DEL", ParBindInt32("ID", Texte(SeText)), ParBindInt32("ID_USERS", C_SharedData.ID_User))

                                If C_Data.Commit Then Exit Do
                            End If
                        Loop
                        ' Once any ID commits, the result stays True even if later IDs fail.
                        ADR = True
                    Catch ex As Exception
                        ' The exception is told apart by type name. A SqlException message is
                        ' shown at once. Any other failure only adds the address NUMMER to a list
                        ' shown after the wait form closes.
                        If ex.GetType.Name = "SqlException" Then
                            C_Data.Rollback()
                            C_MssgBox.Meldung("FE-GL-34{" & vbCrLf & ex.Message & "}", ucMssgBoxTyp.ShowExcl)
                        Else
                            C_Data.Rollback()
                            Rst1 = C_Data.Table("SELECT NUMMER FROM ADR WHERE ID = " & CLng(Texte(SeText)))
                            ' IIf puts a separator between entries, so failures on NUMMER 1001 and
                            ' 1005 give "1001, 1005".
                            sModulErrorText = sModulErrorText & IIf(sModulErrorText = "", "", ", ") & Rst1.Rows(0)(0).ToString
                            Rst1 = Nothing
                        End If
                    End Try


                Next
            End If
            ' Unlock runs for every ID, whether locking, updating or deleting happened for it, so
            ' an aborted batch releases what it did lock.
            For SeText = 0 To UBound(Texte)
                SplashScreenManager.Default.SetWaitFormDescription("UnLock..." & SeText + 1 & " / " & UBound(Texte) + 1)
                C_Lock.LockOff("ID_ADR", Texte(SeText))
            Next
            SplashScreenManager.CloseForm(False)
            ' The collected NUMMER list is shown only after the wait form is closed.
            If sModulErrorText <> "" Then
                C_MssgBox.Meldung("FE-GL-34{" & vbCrLf & sModulErrorText & "}", ucMssgBoxTyp.ShowExcl)
            End If
        End If
    End Function
#End Region
#Region "WPV_KOPF"
    ''' <summary>
    ''' Follows the ADR pattern without dependency checks or a wait form: stop if any entry form is
    ''' open, confirm, lock all, then delete each ID in its own transaction. Returns True once any
    ''' delete commits. The return value of BeginTransaction is not checked here.
    ''' </summary>
    Public Shared Function WPV_KOPF(ByVal IDs As String) As Boolean
        Dim Texte() As String
        Dim SeText As Integer
        WPV_KOPF = False
        Texte = Split(IDs, ",")

        For SeText = 0 To UBound(Texte)
            If c_mdiRun.RunF_WPF_isOpen(Texte(SeText)) Then
                Exit Function
            End If
        Next
        ' Declining returns False without locking anything.
        If C_MssgBox.Meldung("SI-GL-02", ucMssgBoxTyp.YesNo) = vbYes Then
            Dim bGriffBereich As Boolean = True
            For i As Integer = 0 To UBound(Texte)
                ' One failed lock skips deletion for the whole batch.
                If C_Lock.LockOn("ID_WPV", Texte(i)) = False Then
                    bGriffBereich = False
                    Exit For
                End If
            Next

            If bGriffBereich Then
                For i As Integer = 0 To UBound(Texte)
                    C_Data.BeginTransaction()

                    Try
                        C_Data.ExecuteSQL("wfp_WPV_KOPF_DEL", ParBindInt32("ID", Texte(i)), ParBindInt32("ID_USERS", C_SharedData.ID_User))
                        C_Data.Commit()
                        WPV_KOPF = True
                    Catch ex As Exception
                        C_MssgBox.Meldung("FE-GL-34{" & vbCrLf & ex.Message & "}", ucMssgBoxTyp.ShowExcl)
                        C_Data.Rollback()
                    End Try
                Next
            End If

            ' Every ID is unlocked after confirmation, including when locking stopped partway.
            For i As Integer = 0 To UBound(Texte)
                C_Lock.LockOff("ID_WPV", Texte(i))
            Next
        End If
    End Function
#End Region

#Region "WPV_PLAN_SORTIMENT"
    ''' <summary>
    ''' Runs without an open-form check or locks. The flag starts True and becomes False only when
    ''' the user declines. The result therefore tells whether the user confirmed, not whether the
    ''' deletes succeeded.
    ''' </summary>
    Public Shared Function WPV_PLAN_SORTIMENT(ByVal IDs As String) As Boolean

        Dim bGriffBereich As Boolean = True
        If bGriffBereich = True Then

            If C_MssgBox.Meldung("SI-GL-01", ucMssgBoxTyp.YesNo) = vbYes Then
                Dim Texte() As String
                Texte = Split(IDs, ",")

                If bGriffBereich Then
                    For i As Integer = 0 To UBound(Texte)

                        ' Each ID gets its own transaction. A failure is reported and rolled back,
                        ' and the loop moves on to the next ID.
                        C_Data.BeginTransaction()
                        Try
                            C_Data.ExecuteSQL("wfp_WPV_PLAN_SORTIMENT_DEL", ParBindInt32("ID", Texte(i)), ParBindInt32("ID_USERS", C_SharedData.ID_User))
                            bGriffBereich = True
                            C_Data.Commit()
                        Catch ex As Exception
                            C_MssgBox.Meldung("FE-GL-34{" & vbCrLf & ex.Message & "}", ucMssgBoxTyp.ShowExcl)
                            C_Data.Rollback()

                        End Try

                    Next
                End If

            Else
                bGriffBereich = False
            End If


        End If
        WPV_PLAN_SORTIMENT = bGriffBereich

    End Function
#End Region

#Region "WPV_PLAN_MATERIAL"
    ''' <summary>
    ''' Works like WPV_PLAN_SORTIMENT with its own procedure. The result likewise reflects only the
    ''' user's confirmation.
    ''' </summary>
    Public Shared Function WPV_PLAN_MATERIAL(ByVal IDs As String) As Boolean

        Dim bGriffBereich As Boolean = True
        If bGriffBereich = True Then

            If C_MssgBox.Meldung("SI-GL-01", ucMssgBoxTyp.YesNo) = vbYes Then
                Dim Texte() As String
                Texte = Split(IDs, ",")

                If bGriffBereich Then
                    For i As Integer = 0 To UBound(Texte)
                        C_Data.BeginTransaction()
                        Try

                            C_Data.ExecuteSQL("wfp_WPV_PLAN_MATERIAL_DEL", ParBindInt32("ID", Texte(i)), ParBindInt32("ID_USERS", C_SharedData.ID_User))
                            bGriffBereich = True
                            C_Data.Commit()
                        Catch ex As Exception
                            C_MssgBox.Meldung("FE-GL-34{" & vbCrLf & ex.Message & "}", ucMssgBoxTyp.ShowExcl)
                            C_Data.Rollback()
                        End Try

                    Next

                End If

            Else
                bGriffBereich = False
            End If


        End If
        WPV_PLAN_MATERIAL = bGriffBereich

    End Function
#End Region

#Region "WARENKATALOG"
    ''' <summary>
    ''' Stops if RunF_Warenkat_isOpen reports any ID open, then deletes each confirmed ID in its own
    ''' transaction. No user ID is passed to this procedure. The result becomes True during the
    ''' first delete that does not throw.
    ''' </summary>
    Public Shared Function WARENKATALOG(ByVal IDs As String) As Boolean
        Dim SeText As Integer
        WARENKATALOG = False
        Dim Texte() As String
        Texte = Split(IDs, ",")
        For SeText = 0 To UBound(Texte)
            If c_mdiRun.RunF_Warenkat_isOpen(Texte(SeText)) Then
                Exit Function
            End If
        Next

        If C_MssgBox.Meldung("SI-GL-01", ucMssgBoxTyp.YesNo) = vbYes Then
            For i As Integer = 0 To UBound(Texte)
                C_Data.BeginTransaction()
                Try

                    C_Data.ExecuteSQL("wfp_WARENKATALOG_DEL", ParBindInt32("ID", Texte(i)))
                    WARENKATALOG = True
                    C_Data.Commit()
                Catch ex As Exception
                    C_MssgBox.Meldung("FE-GL-34{" & vbCrLf & ex.Message & "}", ucMssgBoxTyp.ShowExcl)
                    C_Data.Rollback()
                End Try
            Next
        End If
    End Function
#End Region

#Region "MASCHINENBUCH"
    ''' <summary>
    ''' Uses the same RunF_Warenkat_isOpen check and per-ID transaction pattern as WARENKATALOG,
    ''' with the MASCHINENBUCH procedure.
    ''' </summary>
    Public Shared Function MASCHINENBUCH(ByVal IDs As String) As Boolean
        Dim SeText As Integer
        MASCHINENBUCH = False
        Dim Texte() As String
        Texte = Split(IDs, ",")
        For SeText = 0 To UBound(Texte)
            If c_mdiRun.RunF_Warenkat_isOpen(Texte(SeText)) Then
                Exit Function
            End If
        Next

        If C_MssgBox.Meldung("SI-GL-01", ucMssgBoxTyp.YesNo) = vbYes Then
            For i As Integer = 0 To UBound(Texte)
                C_Data.BeginTransaction()
                Try

                    C_Data.ExecuteSQL("wfp_MASCHINENBUCH_DEL", ParBindInt32("ID", Texte(i)))
                    MASCHINENBUCH = True
                    C_Data.Commit()
                Catch ex As Exception
                    C_MssgBox.Meldung("FE-GL-34{" & vbCrLf & ex.Message & "}", ucMssgBoxTyp.ShowExcl)
                    C_Data.Rollback()
                End Try
            Next

        End If
    End Function
#End Region

#Region "GEO_TYP_OBJECT_TABLE"
    ''' <summary>
    ''' Removes a generated object table together with its metadata row. The result is True after
    ''' confirmation, whatever happened to the individual IDs.
    ''' </summary>
    Public Shared Function GEO_TYP_OBJECT_TABLE(ByVal IDs As String) As Boolean
        Dim SeText As Integer
        GEO_TYP_OBJECT_TABLE = False
        Dim Texte() As String
        Texte = Split(IDs, ",")
        If C_MssgBox.Meldung("SI-GL-01", ucMssgBoxTyp.YesNo) = vbYes Then
            For SeText = 0 To UBound(Texte)
                Dim sSQl As String
                ' The physical name is read outside the Try. An ID with no row makes Rows(0)
                ' throw, which ends the function with that exception.
                sSQl = " SELECT GEO_TYP_OBJECT_TABLE.TABLE_NAME_PHYSICAL FROM GEO_TYP_OBJECT_TABLE " &
                       "WHERE GEO_TYP_OBJECT_TABLE.ID = " & CLng(Texte(SeText))
                ' The query text is replaced by the command c_geo_typ_object builds for that table
                ' name.
                sSQl = c_geo_typ_object.CreateSQLcommandDeleteTable(C_Data.Table(sSQl).Rows(0)("TABLE_NAME_PHYSICAL"))
                C_Data.BeginTransaction()
                Try

                    ' The generated command runs before the metadata procedure and inside the same
                    ' transaction, so a failure in either one is reported and rolled back for that
                    ' ID.
                    C_Data.ExecuteSQL(sSQl)
                    C_Data.ExecuteSQL("wfp_GEO_TYP_OBJECT_TABLE_DEL", ParBindInt32("ID", Texte(SeText)))
                    C_Data.Commit()

                Catch ex As Exception
                    C_MssgBox.Meldung("FE-GL-34{" & vbCrLf & ex.Message & "}", ucMssgBoxTyp.ShowExcl)
                    C_Data.Rollback()
                End Try
            Next
            GEO_TYP_OBJECT_TABLE = True
        End If
    End Function
#End Region

#Region "GEO_TYP_OBJECT_FIELD"
    ''' <summary>
    ''' Removes a generated field from its object table and then its metadata row. The result is
    ''' True after confirmation, whatever the per-ID outcome.
    ''' </summary>
    Public Shared Function GEO_TYP_OBJECT_FIELD(ByVal IDs As String) As Boolean
        Dim SeText As Integer
        GEO_TYP_OBJECT_FIELD = False
        Dim Texte() As String
        Texte = Split(IDs, ",")
        If C_MssgBox.Meldung("SI-GL-01", ucMssgBoxTyp.YesNo) = vbYes Then
            For SeText = 0 To UBound(Texte)
                Dim sSQl As String
                ' LEFT JOINs keep the field row even when its table or lookup entry is missing.
                ' The lookup values then come back as DBNull.
                sSQl = " SELECT GEO_TYP_OBJECT_FIELD.FIELD_NAME_PHYSICAL,GEO_TYP_OBJECT_TABLE.TABLE_NAME_PHYSICAL,GEO_TYP_OBJECT_FIELD.FK_NAME_T_GEO_TYP_RELTABLE, GEO_TYP_OBJECT_FIELD.ID_T_GEO_TABELLE, GEO_TYP_OBJECT_FIELD.FK_NAME_T_GEO_TABELLE, T_GEO_TABELLE.NAME FROM GEO_TYP_OBJECT_FIELD LEFT JOIN GEO_TYP_OBJECT_TABLE On GEO_TYP_OBJECT_TABLE.ID = GEO_TYP_OBJECT_FIELD.ID_GEO_TYP_OBJECT_TABLE  LEFT JOIN T_GEO_TABELLE ON T_GEO_TABELLE.ID = GEO_TYP_OBJECT_FIELD.ID_T_GEO_TABELLE WHERE GEO_TYP_OBJECT_FIELD.ID = " & CLng(Texte(SeText))

                Dim dt As DataTable
                dt = C_Data.Table(sSQl)
                sSQl = ""
                ' At most one foreign key is dropped first. The reltable key takes priority, and
                ' the T_GEO_TABELLE key is used only when no reltable key name is set. The
                ' comparisons with "" are late-bound under Option Strict Off.
                If Not IsDBNull(dt.Rows(0)("FK_NAME_T_GEO_TYP_RELTABLE")) AndAlso dt.Rows(0)("FK_NAME_T_GEO_TYP_RELTABLE") <> "" Then

                    sSQl = c_geo_typ_object.CreateSQLcommandDeleteFK(dt.Rows(0)("TABLE_NAME_PHYSICAL"), dt.Rows(0)("FIELD_NAME_PHYSICAL")) + vbCrLf
                ElseIf Not IsDBNull((dt.Rows(0)("ID_T_GEO_TABELLE"))) AndAlso dt.Rows(0)("FK_NAME_T_GEO_TABELLE") <> "" Then
                    sSQl = c_geo_typ_object.CreateSQLcommandDeleteTabelleFK(dt.Rows(0)("TABLE_NAME_PHYSICAL"), dt.Rows(0)("FIELD_NAME_PHYSICAL")) + vbCrLf
                End If
                ' Any FK drop and the field drop are joined with a line break and sent as one
                ' batch. This way the key is removed before its column.
                sSQl = sSQl + c_geo_typ_object.CreateSQLcommandDeleteField(dt.Rows(0)("TABLE_NAME_PHYSICAL"), dt.Rows(0)("FIELD_NAME_PHYSICAL"))
                dt = Nothing

                C_Data.BeginTransaction()
                Try

                    C_Data.ExecuteSQL(sSQl)
                    C_Data.ExecuteSQL("wfp_GEO_TYP_OBJECT_FIELD_DEL", ParBindInt32("ID", Texte(SeText)))
                    C_Data.Commit()

                Catch ex As Exception
                    C_MssgBox.Meldung("FE-GL-34{" & vbCrLf & ex.Message & "}", ucMssgBoxTyp.ShowExcl)
                    C_Data.Rollback()
                End Try
            Next
            GEO_TYP_OBJECT_FIELD = True
        End If
    End Function
#End Region

#Region "FREIOBJEKTE"
    ''' <summary>
    ''' Deletes one row per ID from the table the caller names, along with the appointments,
    ''' documents, journal entries and map positions linked to it. These links are matched on
    ''' GTO_TABLE_NAME and GTO_ID. The result is True after confirmation, whatever the per-ID
    ''' outcome.
    ''' </summary>
    Public Shared Function FREIOBJEKTE(ByVal IDs As String, ByVal Table As String) As Boolean
        Dim SeText As Integer
        FREIOBJEKTE = False
        Dim Texte() As String
        Texte = Split(IDs, ",")
        ' The name is escaped in two ways: quotes are doubled for use in string literals ("O'X"
        ' becomes 'O''X'), and closing brackets are doubled for use as an identifier ("A]B"
        ' becomes [A]]B]).
        Dim sTableText As String = Replace(Table, "'", "''")
        Dim sTableName As String = "[" & Replace(Table, "]", "]]") & "]"

        If C_MssgBox.Meldung("SI-GL-01", ucMssgBoxTyp.YesNo) = vbYes Then
            For SeText = 0 To UBound(Texte)
                C_Data.BeginTransaction()
                Try
                    ' Appointment users and ACL rows go first, then the appointments themselves.
                    ' All three statements find their rows through GEO_GTO_JOURNAL, so they must
                    ' run before the journal rows are deleted.
                    C_Data.ExecuteSQL(" DELETE FROM SCH_APPOINTMENTS_USERS WHERE SCH_APPOINTMENTS_USERS.ID_SCH_APPOINTMENTS In (Select SCH_APPOINTMENTS.ID " &
                                      "FROM SCH_APPOINTMENTS " &
                                      " " & vbTab & "LEFT JOIN GEO_GTO_JOURNAL On GEO_GTO_JOURNAL.ID =  SCH_APPOINTMENTS.ID_GEO_GTO_JOURNAL " & vbTab &
                                      " WHERE GEO_GTO_JOURNAL.GTO_TABLE_NAME =  '" & sTableText & "' " &
                                      " AND GTO_ID = " & CLng(Texte(SeText)) &
                                      ")"
                                      )
                    C_Data.ExecuteSQL(" DELETE FROM SCH_APPOINTMENTS_ACL WHERE SCH_APPOINTMENTS_ACL.ID_SCH_APPOINTMENTS IN (" &
                                      "SELECT SCH_APPOINTMENTS.ID " &
                                      "FROM SCH_APPOINTMENTS " &
                                      " " & vbTab & "LEFT JOIN GEO_GTO_JOURNAL ON GEO_GTO_JOURNAL.ID =  SCH_APPOINTMENTS.ID_GEO_GTO_JOURNAL " & vbTab &
                                      " WHERE GEO_GTO_JOURNAL.GTO_TABLE_NAME =  '" & sTableText & "'" &
                                      " AND GTO_ID = " & CLng(Texte(SeText)) &
                                      ")"
                                      )

                    C_Data.ExecuteSQL(" DELETE FROM SCH_APPOINTMENTS WHERE SCH_APPOINTMENTS.ID_GEO_GTO_JOURNAL  IN  " &
                                      "( SELECT GEO_GTO_JOURNAL.ID" &
                                      " FROM GEO_GTO_JOURNAL" &
                                      " WHERE GEO_GTO_JOURNAL.GTO_TABLE_NAME =  '" & sTableText & "'" &
                                      " AND GTO_ID = " & CLng(Texte(SeText)) &
                                      ")"
                                      )

                    '-----------------------------------------------------------------------
                    'GEO_GTO_DOKUMENTE
                    C_Data.ExecuteSQL("DELETE FROM GEO_GTO_DOKUMENTE WHERE GTO_TABLE_NAME = '" & sTableText & "' AND GTO_ID = " & CLng(Texte(SeText)))

                    '-----------------------------------------------------------------------
                    'GEO_GTO_JOURNAL_DOKUMENTE
                    C_Data.ExecuteSQL("DELETE FROM GEO_GTO_JOURNAL_DOKUMENTE WHERE ID_GEO_GTO_JOURNAL IN " &
                                      "(SELECT ID FROM GEO_GTO_JOURNAL WHERE GTO_TABLE_NAME = '" & sTableText & "' AND GTO_ID = " & CLng(Texte(SeText)) & ")"
                                      )

                    '-----------------------------------------------------------------------
                    'GEO_GTO_JOURNAL
                    C_Data.ExecuteSQL("DELETE FROM GEO_GTO_JOURNAL WHERE GTO_TABLE_NAME = '" & sTableText & "' AND GTO_ID = " & CLng(Texte(SeText)))

                    Dim Rst5 As DataTable
                    '-----------------------------------------------------------------------
                    'GEO_GTO_KARTE
                    Rst5 = C_Data.Table("SELECT ID_GEO_POSITION FROM GEO_GTO_KARTE WHERE GTO_TABLE_NAME =  '" & sTableText & "' AND GTO_ID = " & CLng(Texte(SeText)))
                    C_Data.ExecuteSQL(" DELETE FROM GEO_GTO_KARTE " &
                                      "WHERE GTO_TABLE_NAME =  '" & sTableText & "'" &
                                      " AND GTO_ID = " & CLng(Texte(SeText))
                                      )
                    '-----------------------------------------------------------------------
                    'GEO_POSITION
                    For i As Integer = 0 To Rst5.Rows.Count - 1
                        C_Data.ExecuteSQL("DELETE FROM GEO_POSITION WHERE ID =0" & Rst5.Rows(i)(0))
                    Next
                    ' The object row is deleted last, through the bracketed table name. All of
                    ' these deletes for the ID commit or roll back together.
                    C_Data.ExecuteSQL("DELETE FROM " & sTableName & " WHERE ID = " & CLng(Texte(SeText)))
                    C_Data.Commit()
                Catch ex As Exception
                    C_MssgBox.Meldung("FE-GL-34{" & vbCrLf & ex.Message & "}", ucMssgBoxTyp.ShowExcl)
                    C_Data.Rollback()
                End Try
            Next
            FREIOBJEKTE = True
        End If
    End Function
#End Region


End Class
