' Stores and reads named "last values" in the LETZTE_WERTE user/ACL table. Each value is keyed by
' a value name plus a user id, an ACL id, both or neither, and all access goes through the stored
' procedures wfp_LETZTE_WERTE_USERS_ACL_SEL, _UPD and _INS. Every getter runs the select
' procedure, reads one typed column (VALUE_BIT, VALUE_NUMBER, VALUE_DOUBLE, VALUE_TEXT or
' VALUE_BINARY) from the first returned row only, and falls back to a default when there is no row
' or the column is empty. Every setter first runs the same select with the same key parameters,
' then calls the update procedure when a row came back and the insert procedure otherwise. A
' getter and a setter therefore only meet the same row when both pass the identical set of key
' parameters. The class holds no state; all database work is done by Table, ExecuteSQL and the
' ParBind helpers from the imported WfpDAL.C_Data.
Imports WfpDAL.C_Data
Imports System.Data.SqlClient
''' <summary>
''' All members are Shared and called through the class name. Every call binds pValueName with the
''' size 80, matching the 80-character limit described in the summary below.
''' </summary>
Public Class c_LetzteWerte

    ''' <summary>
    ''' Liefert einen Boolschen Wert aus, wenn für User und ACL ein Eintrag in Tabelle LETZTE_WERTE_User_ACL vorhanden ist
    ''' </summary>
    ''' <param name="pValueName">LetzteWert als SchlüsselElement (System-eindeutig), erlaubte Zeichen: A-Z, a-z, 0-9, Minus, Bindestrich, Unterstrich und Punkt, 
    ''' max 80 Zeichen</param>
    ''' <param name="pIdUser">Eindeutige Kennzeichnung des Users, der diesen Datensatz bearbeitet hat</param>
    ''' <param name="pIdAcl">Eindeutige Kennzeichnung der ACL für die Scoop-ACL</param>
    ''' <returns>Boolschen Wert (true, false)</returns>
    Public Shared Function getBitUserAcl(pValueName As String,
                                         pIdUser As Integer,
                                         pIdAcl As Integer) As Boolean
        ' Stays False when no row is found or VALUE_BIT is empty, so to the caller a missing entry
        ' looks the same as a stored False.
        Dim bValue As Boolean = False
        Dim dt As New DataTable
        Dim strSql As String = "wfp_LETZTE_WERTE_USERS_ACL_SEL"
        Dim params() As SqlParameter = _
            {ParBindNVarCh("pValueName", 80, pValueName),
             ParBindInt32("pIdUsers", pIdUser),
             ParBindInt32("pIdACL", pIdAcl)
             }
        ' Passes all three keys, so the lookup targets the entry for this exact user and ACL
        ' combination; setBitUserAcl writes with the same three keys.
        dt = Table(strSql, params)
        If dt.Rows.Count > 0 Then
            ' ToString turns a DBNull cell into an empty string, so this test skips null columns
            ' before CBool, which would throw on an empty string.
            If dt.Rows(0).Item("VALUE_BIT").ToString <> "" Then
                ' CBool parses the text form of the cell, e.g. "True" gives True and "False" gives
                ' False; text that is neither a boolean nor a number raises InvalidCastException.
                If CBool(dt.Rows(0).Item("VALUE_BIT").ToString) = True Then
                    bValue = True
                Else
                    bValue = False
                End If
            End If
        End If
        Return bValue
    End Function

    ''' <summary>
    ''' Reads VALUE_BIT for a name and a user without passing pIdACL. The result comes from the
    ''' first row the select returns for these two parameters, and an empty column or a missing row
    ''' gives False, as in getBitUserAcl.
    ''' </summary>
    Public Shared Function getBitUser(pValueName As String,
                                      pIdUser As Integer) As Boolean
        Dim bValue As Boolean = False
        Dim dt As New DataTable
        Dim strSql As String = "wfp_LETZTE_WERTE_USERS_ACL_SEL"
        Dim params() As SqlParameter = _
            {ParBindNVarCh("pValueName", 80, pValueName),
             ParBindInt32("pIdUsers", pIdUser)
             }
        dt = Table(strSql, params)
        If dt.Rows.Count > 0 Then
            If dt.Rows(0).Item("VALUE_BIT").ToString <> "" Then
                If CBool(dt.Rows(0).Item("VALUE_BIT").ToString) = True Then
                    bValue = True
                Else
                    bValue = False
                End If
            End If
        End If
        Return bValue
    End Function


    ''' <summary>
    ''' Reads VALUE_BIT for a name and an ACL without passing pIdUsers. Only the first returned row
    ''' counts, and no row or an empty cell gives False.
    ''' </summary>
    Public Shared Function getBitAcl(pValueName As String,
                                     pIdAcl As Integer) As Boolean
        Dim bValue As Boolean = False
        Dim dt As New DataTable
        Dim strSql As String = "wfp_LETZTE_WERTE_USERS_ACL_SEL"
        Dim params() As SqlParameter = _
            {ParBindNVarCh("pValueName", 80, pValueName),
             ParBindInt32("pIdACL", pIdAcl)
             }
        dt = Table(strSql, params)
        If dt.Rows.Count > 0 Then
            If dt.Rows(0).Item("VALUE_BIT").ToString <> "" Then
                If CBool(dt.Rows(0).Item("VALUE_BIT").ToString) = True Then
                    bValue = True
                Else
                    bValue = False
                End If
            End If
        End If
        Return bValue
    End Function

    ''' <summary>
    ''' Upsert done as select-then-write: a hit on name, user and ACL leads to the update procedure,
    ''' a miss to the insert procedure, and both receive the same three keys plus the flag as
    ''' pValueBit.
    ''' </summary>
    Public Shared Sub setBitUserAcl(pValueName As String,
                                    pValueBit As Boolean,
                                    pIdUser As Integer,
                                    pIdAcl As Integer)

        Dim dt As New DataTable
        Dim strSql As String = "wfp_LETZTE_WERTE_USERS_ACL_SEL"
        Dim params() As SqlParameter = _
            {ParBindNVarCh("pValueName", 80, pValueName),
             ParBindInt32("pIdUsers", pIdUser),
             ParBindInt32("pIdACL", pIdAcl)
             }
        dt = Table(strSql, params)
        If dt.Rows.Count > 0 Then
            ExecuteSQL("wfp_LETZTE_WERTE_USERS_ACL_UPD", _
                       {ParBindNVarCh("pValueName", 80, pValueName),
                         ParBindInt32("pIdUsers", pIdUser),
                         ParBindInt32("pIdACL", pIdAcl),
                         ParBindInt32("pValueBit", pValueBit)
                         })
        Else
            ' The insert goes through Table; the DataTable it returns is not kept, only the
            ' procedure's effect matters.
            Table("wfp_LETZTE_WERTE_USERS_ACL_INS", _
                       {ParBindNVarCh("pValueName", 80, pValueName),
                         ParBindInt32("pIdUsers", pIdUser),
                         ParBindInt32("pIdACL", pIdAcl),
                         ParBindInt32("pValueBit", pValueBit)
                         })
        End If
    End Sub

    ''' <summary>
    ''' Same select-then-update-or-insert as setBitUserAcl, but keyed by name and user only, so it
    ''' pairs with getBitUser rather than getBitUserAcl.
    ''' </summary>
    Public Shared Sub setBitUser(pValueName As String,
                                 pValueBit As Boolean,
                                 pIdUser As Integer)

        Dim dt As New DataTable
        Dim strSql As String = "wfp_LETZTE_WERTE_USERS_ACL_SEL"
        Dim params() As SqlParameter = _
            {ParBindNVarCh("pValueName", 80, pValueName),
             ParBindInt32("pIdUsers", pIdUser)
             }
        dt = Table(strSql, params)
        If dt.Rows.Count > 0 Then
            ExecuteSQL("wfp_LETZTE_WERTE_USERS_ACL_UPD", _
                       {ParBindNVarCh("pValueName", 80, pValueName),
                         ParBindInt32("pIdUsers", pIdUser),
                         ParBindInt32("pValueBit", pValueBit)
                         })
        Else
            Table("wfp_LETZTE_WERTE_USERS_ACL_INS", _
                       {ParBindNVarCh("pValueName", 80, pValueName),
                         ParBindInt32("pIdUsers", pIdUser),
                         ParBindInt32("pValueBit", pValueBit)
                         })
        End If
    End Sub

    ''' <summary>
    ''' Same select-then-update-or-insert, keyed by name and ACL only, matching the parameters
    ''' getBitAcl reads with.
    ''' </summary>
    Public Shared Sub setBitAcl(pValueName As String,
                                pValueBit As Boolean,
                                pIdAcl As Integer)

        Dim dt As New DataTable
        Dim strSql As String = "wfp_LETZTE_WERTE_USERS_ACL_SEL"
        Dim params() As SqlParameter = _
            {ParBindNVarCh("pValueName", 80, pValueName),
             ParBindInt32("pIdACL", pIdAcl)
             }
        dt = Table(strSql, params)
        If dt.Rows.Count > 0 Then
            ExecuteSQL("wfp_LETZTE_WERTE_USERS_ACL_UPD", _
                       {ParBindNVarCh("pValueName", 80, pValueName),
                         ParBindInt32("pIdACL", pIdAcl),
                         ParBindInt32("pValueBit", pValueBit)
                         })
        Else
            Table("wfp_LETZTE_WERTE_USERS_ACL_INS", _
                       {ParBindNVarCh("pValueName", 80, pValueName),
                         ParBindInt32("pIdACL", pIdAcl),
                         ParBindInt32("pValueBit", pValueBit)
                         })
        End If
    End Sub

    Public Shared Function getDoubleAcl(pValueName As String,
                                         pIdAcl As Integer) As Decimal
        ' -1 is the result when no row exists or VALUE_DOUBLE is empty, so a stored -1 cannot be
        ' told apart from a missing value.
        Dim nValue As Decimal = -1
        Dim dt As New DataTable
        Dim strSql As String = "wfp_LETZTE_WERTE_USERS_ACL_SEL"
        Dim params() As SqlParameter = _
            {ParBindNVarCh("pValueName", 80, pValueName),
             ParBindInt32("pIdACL", pIdAcl)
             }
        dt = Table(strSql, params)
        If dt.Rows.Count > 0 Then
            If dt.Rows(0).Item("VALUE_DOUBLE").ToString <> "" Then
                ' CDec converts the cell value directly, e.g. a stored 2.5 yields 2.5D; the
                ' empty-string test above keeps DBNull away from CDec.
                nValue = CDec(dt.Rows(0).Item("VALUE_DOUBLE"))
            End If
        End If
        Return nValue
    End Function

    Public Shared Function getNumberUserAcl(pValueName As String,
                                        pIdUser As Integer,
                                        pIdAcl As Integer) As Integer
        ' -1 is returned when there is no row or VALUE_NUMBER is empty; callers that store -1
        ' themselves cannot distinguish it from "not set".
        Dim nValue As Integer = -1
        Dim dt As New DataTable
        Dim strSql As String = "wfp_LETZTE_WERTE_USERS_ACL_SEL"
        Dim params() As SqlParameter = _
            {ParBindNVarCh("pValueName", 80, pValueName),
             ParBindInt32("pIdUsers", pIdUser),
             ParBindInt32("pIdACL", pIdAcl)
             }
        dt = Table(strSql, params)
        If dt.Rows.Count > 0 Then
            If dt.Rows(0).Item("VALUE_NUMBER").ToString <> "" Then
                ' CInt rounds fractional values to the nearest integer with ties to even, so if
                ' the column held 2.5 the result would be 2.
                nValue = CInt(dt.Rows(0).Item("VALUE_NUMBER"))
            End If
        End If
        Return nValue
    End Function

    Public Shared Function getNumberUser(pValueName As String,
                                        pIdUser As Integer) As Integer
        ' Same -1 default and first-row rule as getNumberUserAcl, with the lookup keyed by name
        ' and user only.
        Dim nValue As Integer = -1
        Dim dt As DataTable
        Dim strSql As String = "wfp_LETZTE_WERTE_USERS_ACL_SEL"
        Dim params() As SqlParameter = _
            {ParBindNVarCh("pValueName", 80, pValueName),
             ParBindInt32("pIdUsers", pIdUser)
             }
        dt = Table(strSql, params)
        If dt.Rows.Count > 0 Then
            If dt.Rows(0).Item("VALUE_NUMBER").ToString <> "" Then
                nValue = CInt(dt.Rows(0).Item("VALUE_NUMBER"))
            End If
        End If
        dt = Nothing
        Return nValue
    End Function

    ''' <summary>
    ''' Builds either the update or the insert call into strSql and params and runs it with a single
    ''' Table call at the end. The decimal is bound as pValueDouble with the arguments 18 and 8.
    ''' </summary>
    Public Shared Sub setDoubleAcl(pValueName As String,
                                  pValueNumber As Decimal,
                                  pIdAcl As Integer)
        Dim dt As New DataTable
        Dim strSql As String = "wfp_LETZTE_WERTE_USERS_ACL_SEL"
        Dim params() As SqlParameter = _
            {ParBindNVarCh("pValueName", 80, pValueName),
             ParBindInt32("pIdACL", pIdAcl)
             }
        dt = Table(strSql, params)
        If dt.Rows.Count > 0 Then
            ' strSql and params are reused, so the select's parameter array is replaced by the
            ' write parameters before the final call.
            strSql = "wfp_LETZTE_WERTE_USERS_ACL_UPD"
            params = {ParBindNVarCh("pValueName", 80, pValueName),
                      ParBindInt32("pIdACL", pIdAcl),
                      ParBindDec("pValueDouble", 18, 8, pValueNumber)
                      }
        Else
            strSql = "wfp_LETZTE_WERTE_USERS_ACL_INS"
            params = {ParBindNVarCh("pValueName", 80, pValueName),
                      ParBindInt32("pIdACL", pIdAcl),
                      ParBindDec("pValueDouble", 18, 8, pValueNumber)
                      }
        End If
        Table(strSql, params)
    End Sub

    ''' <summary>
    ''' Upsert of an integer keyed by name, user and ACL. The chosen procedure and parameters are
    ''' collected first and executed once through Table.
    ''' </summary>
    Public Shared Sub setNumberUserAcl(pValueName As String,
                                       pValueNumber As Integer,
                                       pIdUser As Integer,
                                       pIdAcl As Integer)
        Dim dt As New DataTable
        Dim strSql As String = "wfp_LETZTE_WERTE_USERS_ACL_SEL"
        Dim params() As SqlParameter = _
            {ParBindNVarCh("pValueName", 80, pValueName),
             ParBindInt32("pIdUsers", pIdUser),
             ParBindInt32("pIdACL", pIdAcl)
             }
        dt = Table(strSql, params)
        If dt.Rows.Count > 0 Then
            strSql = "wfp_LETZTE_WERTE_USERS_ACL_UPD"
            params = {ParBindNVarCh("pValueName", 80, pValueName),
                      ParBindInt32("pIdUsers", pIdUser),
                      ParBindInt32("pIdACL", pIdAcl),
                      ParBindInt32("pValueNumber", pValueNumber)
                      }
        Else
            strSql = "wfp_LETZTE_WERTE_USERS_ACL_INS"
            params = {ParBindNVarCh("pValueName", 80, pValueName),
                      ParBindInt32("pIdUsers", pIdUser),
                      ParBindInt32("pIdAcl", pIdAcl),
                      ParBindInt32("pValueNumber", pValueNumber)
                      }
        End If
        Table(strSql, params)
    End Sub

    ''' <summary>
    ''' Same upsert as the other number setters, with the test written the other way round: an empty
    ''' select result leads to the insert, any row to the update.
    ''' </summary>
    Public Shared Sub setNumberUser(pValueName As String,
                                   pValueNumber As Integer,
                                   pIdUser As Integer)

        Dim dt As DataTable
        Dim strSql As String = "wfp_LETZTE_WERTE_USERS_ACL_SEL"
        Dim params() As SqlParameter = _
            {ParBindNVarCh("pValueName", 80, pValueName),
             ParBindInt32("pIdUsers", pIdUser)
             }
        dt = Table(strSql, params)
        If dt.Rows.Count = 0 Then
            strSql = "wfp_LETZTE_WERTE_USERS_ACL_INS"
            params = {ParBindNVarCh("pValueName", 80, pValueName),
                      ParBindInt32("pIdUsers", pIdUser),
                      ParBindInt32("pValueNumber", pValueNumber)
                      }
        Else
            strSql = "wfp_LETZTE_WERTE_USERS_ACL_UPD"
            params = {ParBindNVarCh("pValueName", 80, pValueName),
                      ParBindInt32("pIdUsers", pIdUser),
                      ParBindInt32("pValueNumber", pValueNumber)
                      }
        End If
        Table(strSql, params)
    End Sub

    ''' <summary>
    ''' Returns an empty string both when no row is found and when VALUE_TEXT is DBNull, because
    ''' ToString on DBNull yields an empty string.
    ''' </summary>
    Public Shared Function getTextUserAcl(pValueName As String,
                                         pIdUser As Integer,
                                         pIdAcl As Integer) As String
        Dim sValue As String = ""
        Dim dt As New DataTable
        Dim strSql As String = "wfp_LETZTE_WERTE_USERS_ACL_SEL"
        Dim params() As SqlParameter = _
            {ParBindNVarCh("pValueName", 80, pValueName),
             ParBindInt32("pIdUsers", pIdUser),
             ParBindInt32("pIdACL", pIdAcl)
             }
        dt = Table(strSql, params)
        If dt.Rows.Count > 0 Then
            sValue = dt.Rows(0).Item("VALUE_TEXT").ToString
        End If
        Return sValue
    End Function

    ''' <summary>
    ''' Text lookup keyed by name and user only; the first row's VALUE_TEXT is returned, and no row
    ''' gives an empty string.
    ''' </summary>
    Public Shared Function getTextUser(pValueName As String,
                                         pIdUser As Integer) As String
        Dim sValue As String = ""
        Dim dt As New DataTable
        Dim strSql As String = "wfp_LETZTE_WERTE_USERS_ACL_SEL"
        Dim params() As SqlParameter = _
            {ParBindNVarCh("pValueName", 80, pValueName),
             ParBindInt32("pIdUsers", pIdUser)
             }
        dt = Table(strSql, params)
        If dt.Rows.Count > 0 Then
            sValue = dt.Rows(0).Item("VALUE_TEXT").ToString
        End If
        Return sValue
    End Function

    ''' <summary>
    ''' Text lookup keyed by name and ACL only, with the same empty-string fallback as the other
    ''' text getters.
    ''' </summary>
    Public Shared Function getTextAcl(pValueName As String,
                                         pIdAcl As Integer) As String
        Dim sValue As String = ""
        Dim dt As New DataTable
        Dim strSql As String = "wfp_LETZTE_WERTE_USERS_ACL_SEL"
        Dim params() As SqlParameter = _
            {ParBindNVarCh("pValueName", 80, pValueName),
             ParBindInt32("pIdACL", pIdAcl)
             }
        dt = Table(strSql, params)
        If dt.Rows.Count > 0 Then
            sValue = dt.Rows(0).Item("VALUE_TEXT").ToString
        End If
        Return sValue
    End Function

    ''' <summary>
    ''' Select-then-update-or-insert for a text value keyed by name, user and ACL. The text is bound
    ''' as pValueText with the size 200, compared with 80 for the name.
    ''' </summary>
    Public Shared Sub setTextUserAcl(pValueName As String,
                                     pValueText As String,
                                       pIdUser As Integer,
                                       pIdAcl As Integer)

        Dim dt As New DataTable
        Dim strSql As String = "wfp_LETZTE_WERTE_USERS_ACL_SEL"
        Dim params() As SqlParameter = _
            {ParBindNVarCh("pValueName", 80, pValueName),
             ParBindInt32("pIdUsers", pIdUser),
             ParBindInt32("pIdACL", pIdAcl)
             }
        dt = Table(strSql, params)
        If dt.Rows.Count > 0 Then
            ExecuteSQL("wfp_LETZTE_WERTE_USERS_ACL_UPD", _
                       {ParBindNVarCh("pValueName", 80, pValueName),
                        ParBindInt32("pIdUsers", pIdUser),
                        ParBindInt32("pIdACL", pIdAcl),
                        ParBindNVarCh("pValueText", 200, pValueText)
                        })
        Else
            Table("wfp_LETZTE_WERTE_USERS_ACL_INS", _
                       {ParBindNVarCh("pValueName", 80, pValueName),
                        ParBindInt32("pIdUsers", pIdUser),
                        ParBindInt32("pIdACL", pIdAcl),
                        ParBindNVarCh("pValueText", 200, pValueText)
                        })
        End If
    End Sub

    ''' <summary>
    ''' Text upsert keyed by name and user; update and insert both receive pValueText with size 200.
    ''' </summary>
    Public Shared Sub setTextUser(pValueName As String,
                                     pValueText As String,
                                       pIdUser As Integer)

        Dim dt As New DataTable
        Dim strSql As String = "wfp_LETZTE_WERTE_USERS_ACL_SEL"
        Dim params() As SqlParameter = _
            {ParBindNVarCh("pValueName", 80, pValueName),
             ParBindInt32("pIdUsers", pIdUser)
             }
        dt = Table(strSql, params)
        If dt.Rows.Count > 0 Then
            ExecuteSQL("wfp_LETZTE_WERTE_USERS_ACL_UPD", _
                       {ParBindNVarCh("pValueName", 80, pValueName),
                        ParBindInt32("pIdUsers", pIdUser),
                        ParBindNVarCh("pValueText", 200, pValueText)
                        })
        Else
            Table("wfp_LETZTE_WERTE_USERS_ACL_INS", _
                       {ParBindNVarCh("pValueName", 80, pValueName),
                        ParBindInt32("pIdUsers", pIdUser),
                        ParBindNVarCh("pValueText", 200, pValueText)
                        })
        End If
    End Sub

    ''' <summary>
    ''' Text upsert keyed by name and ACL, pairing with getTextAcl, which reads with the same two
    ''' keys.
    ''' </summary>
    Public Shared Sub setTextAcl(pValueName As String,
                                pValueText As String,
                                pIdAcl As Integer)

        Dim dt As New DataTable
        Dim strSql As String = "wfp_LETZTE_WERTE_USERS_ACL_SEL"
        Dim params() As SqlParameter = _
            {ParBindNVarCh("pValueName", 80, pValueName),
             ParBindInt32("pIdACL", pIdAcl)
             }
        dt = Table(strSql, params)
        If dt.Rows.Count > 0 Then
            ExecuteSQL("wfp_LETZTE_WERTE_USERS_ACL_UPD", _
                       {ParBindNVarCh("pValueName", 80, pValueName),
                        ParBindInt32("pIdACL", pIdAcl),
                        ParBindNVarCh("pValueText", 200, pValueText)
                        })
        Else
            Table("wfp_LETZTE_WERTE_USERS_ACL_INS", _
                       {ParBindNVarCh("pValueName", 80, pValueName),
                        ParBindInt32("pIdACL", pIdAcl),
                        ParBindNVarCh("pValueText", 200, pValueText)
                        })
        End If
    End Sub

    Public Shared Function getBinaryUserAcl(pValueName As String,
                                     pIdUser As Integer,
                                     pIdAcl As Integer) As Byte()
        ' Nothing is returned when no row exists or VALUE_BINARY is DBNull, so callers must check
        ' for Nothing before using the array.
        Dim bValue As Byte() = Nothing
        Dim dt As New DataTable
        Dim strSql As String = "wfp_LETZTE_WERTE_USERS_ACL_SEL"
        Dim params() As SqlParameter = _
            {ParBindNVarCh("pValueName", 80, pValueName),
             ParBindInt32("pIdUsers", pIdUser),
             ParBindInt32("pIdACL", pIdAcl)
             }
        dt = Table(strSql, params)
        If dt.Rows.Count > 0 Then
            If Not IsDBNull(dt.Rows(0).Item("VALUE_BINARY")) Then
                ' DirectCast requires the cell to hold a Byte array already; any other type raises
                ' InvalidCastException instead of being converted.
                bValue = DirectCast(dt.Rows(0).Item("VALUE_BINARY"), Byte())
            Else
                bValue = Nothing
            End If
        End If
        Return bValue
    End Function

    ''' <summary>
    ''' Binary lookup keyed by the value name alone, without user or ACL; it pairs with setBinary,
    ''' which uses the same single key.
    ''' </summary>
    Public Shared Function getBinary(pValueName As String) As Byte()
        Dim bValue As Byte() = Nothing
        Dim dt As New DataTable
        Dim strSql As String = "wfp_LETZTE_WERTE_USERS_ACL_SEL"
        Dim params() As SqlParameter = _
            {ParBindNVarCh("pValueName", 80, pValueName)
             }
        dt = Table(strSql, params)
        If dt.Rows.Count > 0 Then
            If Not IsDBNull(dt.Rows(0).Item("VALUE_BINARY")) Then
                bValue = DirectCast(dt.Rows(0).Item("VALUE_BINARY"), Byte())
            Else
                bValue = Nothing
            End If
        End If
        Return bValue
    End Function

    ' Neuer Wert anlegen oder vorhandenen aktualisieren
    Public Shared Sub setBinary(pValueName As String,
                                bData() As Byte)
        ' Only pValueName is bound, so the stored blob is shared under that name regardless of
        ' user or ACL. Both branches run through ExecuteSQL, and bData is bound as pValueBinary.
        Dim strSql As String = "wfp_LETZTE_WERTE_USERS_ACL_SEL"
        Dim params() As SqlParameter = _
            {ParBindNVarCh("pValueName", 80, pValueName)
             }
        Dim dt As DataTable
        dt = Table(strSql, params)
        If dt.Rows.Count > 0 Then
            ExecuteSQL("wfp_LETZTE_WERTE_USERS_ACL_UPD", _
                       {ParBindNVarCh("pValueName", 80, pValueName),
                        ParBindVarBinary("pValueBinary", bData)
                        })
        Else
            ExecuteSQL("wfp_LETZTE_WERTE_USERS_ACL_INS", _
                       {ParBindNVarCh("pValueName", 80, pValueName),
                        ParBindVarBinary("pValueBinary", bData)
                        })

        End If
    End Sub

    Public Shared Function getBinaryUser(pValueName As String,
                                 pIdUser As Integer) As Byte()
        ' Same first-row and DBNull-to-Nothing rules as getBinaryUserAcl, with the lookup keyed by
        ' name and user.
        Dim bValue As Byte() = Nothing
        Dim dt As DataTable = New DataTable
        Dim strSql As String = "wfp_LETZTE_WERTE_USERS_ACL_SEL"
        Dim params() As SqlParameter = _
            {ParBindNVarCh("pValueName", 80, pValueName),
             ParBindInt32("pIdUsers", pIdUser)
             }
        dt = Table(strSql, params)
        If dt.Rows.Count > 0 Then
            If Not IsDBNull(dt.Rows(0).Item("VALUE_BINARY")) Then
                bValue = DirectCast(dt.Rows(0).Item("VALUE_BINARY"), Byte())
            Else
                bValue = Nothing
            End If
        End If
        Return bValue
    End Function

    Public Shared Function getBinaryAcl(pValueName As String,
                                       pIdAcl As Integer) As Byte()
        ' Binary lookup keyed by name and ACL; no row or a DBNull cell returns Nothing, and a
        ' non-Byte() cell makes DirectCast throw.
        Dim bValue As Byte() = Nothing
        Dim dt As New DataTable
        Dim strSql As String = "wfp_LETZTE_WERTE_USERS_ACL_SEL"
        Dim params() As SqlParameter = _
            {ParBindNVarCh("pValueName", 80, pValueName),
             ParBindInt32("pIdACL", pIdAcl)
             }
        dt = Table(strSql, params)
        If dt.Rows.Count > 0 Then
            If Not IsDBNull(dt.Rows(0).Item("VALUE_BINARY")) Then
                bValue = DirectCast(dt.Rows(0).Item("VALUE_BINARY"), Byte())
            Else
                bValue = Nothing
            End If
        End If
        Return bValue
    End Function

End Class
