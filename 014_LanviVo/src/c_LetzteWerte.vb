' Stores and reads named last-used values, each keyed by a value name plus an optional user id
' and/or ACL id, through three stored procedures: a select, an update and an insert. Every getter
' runs the select, reads only the first returned row and takes one typed column (VALUE_BIT,
' VALUE_NUMBER, VALUE_DOUBLE, VALUE_TEXT or VALUE_BINARY). Each getter falls back to a fixed
' default when no row or a NULL value comes back. Every setter runs the same select first, then
' calls the update procedure when a row exists or the insert procedure when none does. The User,
' Acl and UserAcl variants differ only in which id parameters they bind, and the class keeps no
' state between calls.
Imports Microsoft.Data.SqlClient
Imports CalbeTra
Imports DorlaVex

''' <summary>
''' Only Shared members and no fields, so each call is independent and nothing is cached here
''' between calls.
''' </summary>
Public Class c_LetzteWerte

    ''' <summary>
    ''' Reads a flag for a user within an ACL by binding the name, user id and ACL id. It returns
    ''' False both when no row exists and when VALUE_BIT is empty, so a missing entry and a stored
    ''' False look the same to callers.
    ''' </summary>
    Shared Function getBitUserAcl(ByVal pValueName As String, ByVal pIdUser As Integer, ByVal pIdAcl As Integer) As Boolean

        Dim ret As Boolean = False
        Dim dt As New DataTable

        ' Every method in this class starts with this same select procedure; only the bound
        ' parameters change from method to method.
        Dim sSQL As String = "midetor_LETZTE_WERTE_USERS_ACL_SEL"
        Dim sPar() As SqlParameter =
            {
                ParBindNVarCh("pValueName", 80, pValueName),
                ParBindInt32("pIdUsers", pIdUser),
                ParBindInt32("pIdACL", pIdAcl)
            }
        ' Only the first row of this result is read below; any further rows are ignored.
        dt = Table(sSQL, sPar)

        If dt.Rows.Count > 0 Then
            ' ToString of a DBNull column gives an empty string, so this branch catches a NULL
            ' VALUE_BIT as well as an empty one and keeps the False default.
            If dt.Rows(0)("VALUE_BIT").ToString() = "" Then
                'resta con ret = false
            Else
                ' CBool parses the text form of the column; when the column holds a Boolean it
                ' renders as True or False and round-trips, while text that CBool cannot parse
                ' throws InvalidCastException instead of returning False.
                ret = CBool(dt.Rows(0)("VALUE_BIT").ToString())
            End If
        Else
            'resta con ret = false
        End If
        Return ret
    End Function

    ''' <summary>
    ''' Same lookup as getBitUserAcl but binds no ACL id, so only the value name and the user id are
    ''' passed to the select.
    ''' </summary>
    Shared Function getBitUser(ByVal pValueName As String, ByVal pIdUser As Integer) As Boolean

        Dim ret As Boolean = False
        Dim dt As New DataTable

        Dim sSQL As String = "midetor_LETZTE_WERTE_USERS_ACL_SEL"
        Dim sPar() As SqlParameter =
            {
                ParBindNVarCh("pValueName", 80, pValueName),
                ParBindInt32("pIdUsers", pIdUser)
            }
        dt = Table(sSQL, sPar)

        If dt.Rows.Count > 0 Then
            If dt.Rows(0)("VALUE_BIT").ToString() = "" Then
                'resta con ret = false
            Else
                ret = CBool(dt.Rows(0)("VALUE_BIT").ToString())
            End If
        Else
            'resta con ret = false
        End If
        Return ret

    End Function

    ''' <summary>
    ''' Same lookup as getBitUserAcl but binds the ACL id without a user id.
    ''' </summary>
    Shared Function getBitAcl(ByVal pValueName As String, ByVal pIdAcl As Integer) As Boolean

        Dim ret As Boolean = False
        Dim dt As New DataTable

        Dim sSQL As String = "midetor_LETZTE_WERTE_USERS_ACL_SEL"
        Dim sPar() As SqlParameter =
            {
                ParBindNVarCh("pValueName", 80, pValueName),
                ParBindInt32("pIdACL", pIdAcl)
            }
        dt = Table(sSQL, sPar)

        If dt.Rows.Count > 0 Then
            If dt.Rows(0)("VALUE_BIT").ToString() = "" Then
                'resta con ret = false
            Else
                ret = CBool(dt.Rows(0)("VALUE_BIT").ToString())
            End If
        Else
            'resta con ret = false
        End If
        Return ret

    End Function

    ''' <summary>
    ''' Upserts a flag for a user and ACL: the select decides between the update and insert
    ''' procedures, and each write is given the same name and ids as the select.
    ''' </summary>
    Shared Sub setBitUserAcl(ByVal pValueName As String, ByVal pValueBit As Boolean, ByVal pIdUser As Integer, ByVal pIdAcl As Integer)

        Dim dt As New DataTable

        Dim sSQL As String = "midetor_LETZTE_WERTE_USERS_ACL_SEL"
        Dim sPar() As SqlParameter =
            {
                ParBindNVarCh("pValueName", 80, pValueName),
                ParBindInt32("pIdUsers", pIdUser),
                ParBindInt32("pIdACL", pIdAcl)
            }
        dt = Table(sSQL, sPar)

        ' Any returned row, even several, routes to the update; only an empty result leads to the
        ' insert.
        If dt.Rows.Count > 0 Then

            ExecuteSQL("midetor_LETZTE_WERTE_USERS_ACL_UPD",
                        {
                            ParBindNVarCh("pValueName", 80, pValueName),
                            ParBindInt32("pIdUsers", pIdUser),
                            ParBindInt32("pIdACL", pIdAcl),
                            ParBindInt32("pValueBit", pValueBit)
                        })

        Else

            sSQL = "midetor_LETZTE_WERTE_USERS_ACL_INS"
            sPar =
            {
                ParBindNVarCh("pValueName", 80, pValueName),
                ParBindInt32("pIdUsers", pIdUser),
                ParBindInt32("pIdACL", pIdAcl),
                ParBindInt32("pValueBit", pValueBit)
            }
            ' Table is used here only to run the insert procedure; its returned table is assigned
            ' to dt and never read.
            dt = Table(sSQL, sPar)

        End If

    End Sub

    ''' <summary>
    ''' User-scoped counterpart of setBitUserAcl; the select, the update and the insert all omit the
    ''' ACL id.
    ''' </summary>
    Shared Sub setBitUser(ByVal pValueName As String, ByVal pValueBit As Boolean, ByVal pIdUser As Integer)

        Dim dt As New DataTable

        Dim sSQL As String = "midetor_LETZTE_WERTE_USERS_ACL_SEL"
        Dim sPar() As SqlParameter =
            {
                ParBindNVarCh("pValueName", 80, pValueName),
                ParBindInt32("pIdUsers", pIdUser)
            }
        dt = Table(sSQL, sPar)

        If dt.Rows.Count > 0 Then

            ExecuteSQL("midetor_LETZTE_WERTE_USERS_ACL_UPD",
                        {
                            ParBindNVarCh("pValueName", 80, pValueName),
                            ParBindInt32("pIdUsers", pIdUser),
                            ParBindInt32("pValueBit", pValueBit)
                        })

        Else

            sSQL = "midetor_LETZTE_WERTE_USERS_ACL_INS"
            sPar =
            {
                ParBindNVarCh("pValueName", 80, pValueName),
                ParBindInt32("pIdUsers", pIdUser),
                ParBindInt32("pValueBit", pValueBit)
            }
            dt = Table(sSQL, sPar)

        End If

    End Sub


    ''' <summary>
    ''' ACL-scoped counterpart of setBitUserAcl; no user id is bound in any of the three calls.
    ''' </summary>
    Shared Sub setBitAcl(ByVal pValueName As String, ByVal pValueBit As Boolean, ByVal pIdAcl As Integer)

        Dim dt As New DataTable

        Dim sSQL As String = "midetor_LETZTE_WERTE_USERS_ACL_SEL"
        Dim sPar() As SqlParameter =
            {
                ParBindNVarCh("pValueName", 80, pValueName),
                ParBindInt32("pIdACL", pIdAcl)
            }
        dt = Table(sSQL, sPar)

        If dt.Rows.Count > 0 Then

            ExecuteSQL("midetor_LETZTE_WERTE_USERS_ACL_UPD",
                         {
                             ParBindNVarCh("pValueName", 80, pValueName),
                             ParBindInt32("pIdACL", pIdAcl),
                             ParBindInt32("pValueBit", pValueBit)
                         })
        Else

            sSQL = "midetor_LETZTE_WERTE_USERS_ACL_INS"
            sPar =
            {
                ParBindNVarCh("pValueName", 80, pValueName),
                ParBindInt32("pIdACL", pIdAcl),
                ParBindInt32("pValueBit", pValueBit)
            }
            dt = Table(sSQL, sPar)

        End If

    End Sub

    ''' <summary>
    ''' Reads VALUE_DOUBLE for an ACL as a Decimal. It returns -1 when no row exists or the column
    ''' is NULL, so a stored -1 cannot be told apart from a missing value.
    ''' </summary>
    Shared Function getDoubleAcl(ByVal pValueName As String, ByVal pIdAcl As Integer) As Decimal

        Dim ret As Decimal = -1
        Dim dt As New DataTable

        Dim sSQL As String = "midetor_LETZTE_WERTE_USERS_ACL_SEL"
        Dim sPar() As SqlParameter =
            {
                ParBindNVarCh("pValueName", 80, pValueName),
                ParBindInt32("pIdACL", pIdAcl)
            }
        dt = Table(sSQL, sPar)

        If dt.Rows.Count > 0 Then
            ' An empty ToString means DBNull here; the empty Then branch leaves ret at -1.
            If dt.Rows(0)("VALUE_DOUBLE").ToString() = "" Then
            Else
                ' CDec converts the raw column value rather than its text, so a numeric column
                ' converts directly and a non-numeric value throws.
                ret = CDec(dt.Rows(0)("VALUE_DOUBLE"))
            End If
        Else
        End If
        Return ret

    End Function

    ''' <summary>
    ''' Reads VALUE_NUMBER for a user within an ACL, with -1 as the not-found default and the same
    ''' empty-string test as the other getters.
    ''' </summary>
    Shared Function getNumberUserAcl(ByVal pValueName As String, ByVal pIdUser As Integer, ByVal pIdAcl As Integer) As Integer

        Dim ret As Integer = -1
        Dim dt As New DataTable

        Dim sSQL As String = "midetor_LETZTE_WERTE_USERS_ACL_SEL"
        Dim sPar() As SqlParameter =
            {
                ParBindNVarCh("pValueName", 80, pValueName),
                ParBindInt32("pIdUsers", pIdUser),
                ParBindInt32("pIdACL", pIdAcl)
            }
        dt = Table(sSQL, sPar)

        If dt.Rows.Count > 0 Then
            If dt.Rows(0)("VALUE_NUMBER").ToString() = "" Then
            Else
                ' If the column holds a fractional value, CInt rounds ties to the nearest even
                ' integer, so 2.5 gives 2 and 3.5 gives 4; a value outside the Integer range
                ' throws OverflowException.
                ret = CInt(dt.Rows(0)("VALUE_NUMBER"))
            End If
        Else
        End If
        Return ret

    End Function

    ''' <summary>
    ''' User-only version of getNumberUserAcl; it declares dt straight from the select result
    ''' instead of creating an empty table first.
    ''' </summary>
    Shared Function getNumberUser(ByVal pValueName As String, ByVal pIdUser As Integer) As Integer

        Dim ret As Integer = -1

        Dim sSQL As String = "midetor_LETZTE_WERTE_USERS_ACL_SEL"
        Dim sPar() As SqlParameter =
            {
                ParBindNVarCh("pValueName", 80, pValueName),
                ParBindInt32("pIdUsers", pIdUser)
            }
        Dim dt As DataTable = Table(sSQL, sPar)

        If dt.Rows.Count > 0 Then
            If dt.Rows(0)("VALUE_NUMBER").ToString() = "" Then
            Else
                ret = CInt(dt.Rows(0)("VALUE_NUMBER"))
            End If
        Else
        End If
        ' Clearing dt only drops the local reference before returning; it does not change ret.
        dt = Nothing

        Return ret

    End Function


    ''' <summary>
    ''' Upserts a Decimal into the ACL-scoped VALUE_DOUBLE slot. Both the update and the insert run
    ''' through Table, and its result is discarded.
    ''' </summary>
    Shared Sub setDoubleAcl(ByVal pValueName As String, ByVal pValueNumber As Decimal, ByVal pIdAcl As Integer)

        Dim dt As New DataTable

        Dim sSQL As String = "midetor_LETZTE_WERTE_USERS_ACL_SEL"
        Dim sPar() As SqlParameter =
            {
                ParBindNVarCh("pValueName", 80, pValueName),
                ParBindInt32("pIdACL", pIdAcl)
            }
        dt = Table(sSQL, sPar)

        If dt.Rows.Count > 0 Then

            sSQL = "midetor_LETZTE_WERTE_USERS_ACL_UPD"
            ' The Decimal reaches ParBindDec as the string produced by CStr, together with 18 and
            ' 8, on both the update and insert paths.
            sPar =
            {
                ParBindNVarCh("pValueName", 80, pValueName),
                ParBindInt32("pIdACL", pIdAcl),
                ParBindDec("pValueDouble", 18, 8, CStr(pValueNumber))
            }
            dt = Table(sSQL, sPar)

        Else

            sSQL = "midetor_LETZTE_WERTE_USERS_ACL_INS"
            sPar =
            {
                ParBindNVarCh("pValueName", 80, pValueName),
                ParBindInt32("pIdACL", pIdAcl),
                ParBindDec("pValueDouble", 18, 8, CStr(pValueNumber))
            }
            dt = Table(sSQL, sPar)

        End If

    End Sub

    ''' <summary>
    ''' Upserts VALUE_NUMBER for a user and ACL in the same select-then-write order as the bit
    ''' setters; both writes run through Table and ignore its result.
    ''' </summary>
    Shared Sub setNumberUserAcl(ByVal pValueName As String, ByVal pValueNumber As Integer, ByVal pIdUser As Integer, ByVal pIdAcl As Integer)

        Dim dt As New DataTable

        Dim sSQL As String = "midetor_LETZTE_WERTE_USERS_ACL_SEL"
        Dim sPar() As SqlParameter =
            {
                ParBindNVarCh("pValueName", 80, pValueName),
                ParBindInt32("pIdUsers", pIdUser),
                ParBindInt32("pIdACL", pIdAcl)
            }
        dt = Table(sSQL, sPar)

        If dt.Rows.Count > 0 Then

            sSQL = "midetor_LETZTE_WERTE_USERS_ACL_UPD"
            sPar =
            {
                ParBindNVarCh("pValueName", 80, pValueName),
                ParBindInt32("pIdUsers", pIdUser),
                ParBindInt32("pIdACL", pIdAcl),
                ParBindInt32("pValueNumber", pValueNumber)
            }
            dt = Table(sSQL, sPar)

        Else

            sSQL = "midetor_LETZTE_WERTE_USERS_ACL_INS"
            sPar =
            {
                ParBindNVarCh("pValueName", 80, pValueName),
                ParBindInt32("pIdUsers", pIdUser),
                ParBindInt32("pIdAcl", pIdAcl),
                ParBindInt32("pValueNumber", pValueNumber)
            }
            dt = Table(sSQL, sPar)

        End If

    End Sub

    ''' <summary>
    ''' User-scoped number upsert. It tests for zero rows first, so the insert branch comes before
    ''' the update branch, but the decision is the same as in the other setters.
    ''' </summary>
    Shared Sub setNumberUser(ByVal pValueName As String, ByVal pValueNumber As Integer, ByVal pIdUser As Integer)

        Dim sSQL As String = "midetor_LETZTE_WERTE_USERS_ACL_SEL"
        Dim sPar() As SqlParameter =
            {
                ParBindNVarCh("pValueName", 80, pValueName),
                ParBindInt32("pIdUsers", pIdUser)
            }
        Dim dt As DataTable = Table(sSQL, sPar)

        If dt.Rows.Count = 0 Then

            sSQL = "midetor_LETZTE_WERTE_USERS_ACL_INS"
            sPar =
            {
                ParBindNVarCh("pValueName", 80, pValueName),
                ParBindInt32("pIdUsers", pIdUser),
                ParBindInt32("pValueNumber", pValueNumber)
            }
            dt = Table(sSQL, sPar)

        Else

            sSQL = "midetor_LETZTE_WERTE_USERS_ACL_UPD"
            sPar =
            {
                ParBindNVarCh("pValueName", 80, pValueName),
                ParBindInt32("pIdUsers", pIdUser),
                ParBindInt32("pValueNumber", pValueNumber)
            }
            dt = Table(sSQL, sPar)

        End If

        ' Drops the local table reference; the Sub returns nothing.
        dt = Nothing

    End Sub


    ''' <summary>
    ''' Reads VALUE_TEXT for a user and ACL. ToString turns a NULL column into an empty string, so a
    ''' missing row, a NULL and a stored empty text all return "".
    ''' </summary>
    Shared Function getTextUserAcl(ByVal pValueName As String, ByVal pIdUser As Integer, ByVal pIdAcl As Integer) As String

        Dim ret As String = ""
        Dim dt As New DataTable

        Dim sSQL As String = "midetor_LETZTE_WERTE_USERS_ACL_SEL"
        Dim sPar() As SqlParameter =
            {
                ParBindNVarCh("pValueName", 80, pValueName),
                ParBindInt32("pIdUsers", pIdUser),
                ParBindInt32("pIdACL", pIdAcl)
            }
        dt = Table(sSQL, sPar)

        If dt.Rows.Count > 0 Then
            ret = dt.Rows(0)("VALUE_TEXT").ToString()
        End If

        Return ret

    End Function

    ''' <summary>
    ''' User-only text read, with the same empty-string default as getTextUserAcl.
    ''' </summary>
    Shared Function getTextUser(ByVal pValueName As String, ByVal pIdUser As Integer) As String

        Dim ret As String = ""
        Dim dt As New DataTable

        Dim sSQL As String = "midetor_LETZTE_WERTE_USERS_ACL_SEL"
        Dim sPar() As SqlParameter =
            {
                ParBindNVarCh("pValueName", 80, pValueName),
                ParBindInt32("pIdUsers", pIdUser)
            }
        dt = Table(sSQL, sPar)

        If dt.Rows.Count > 0 Then
            ret = dt.Rows(0)("VALUE_TEXT").ToString()
        End If

        Return ret

    End Function

    ''' <summary>
    ''' ACL-only text read; it binds no user id.
    ''' </summary>
    Shared Function getTextAcl(ByVal pValueName As String, ByVal pIdAcl As Integer) As String

        Dim ret As String = ""
        Dim dt As New DataTable

        Dim sSQL As String = "midetor_LETZTE_WERTE_USERS_ACL_SEL"
        Dim sPar() As SqlParameter =
            {
                ParBindNVarCh("pValueName", 80, pValueName),
                ParBindInt32("pIdACL", pIdAcl)
            }
        dt = Table(sSQL, sPar)

        If dt.Rows.Count > 0 Then
            ret = dt.Rows(0)("VALUE_TEXT").ToString()
        End If

        Return ret

    End Function


    ''' <summary>
    ''' Upserts VALUE_TEXT for a user and ACL. The text is bound with a size of 200 while the name
    ''' keeps its size of 80, on both the update and insert paths.
    ''' </summary>
    Shared Sub setTextUserAcl(ByVal pValueName As String, ByVal pValueText As String, ByVal pIdUser As Integer, ByVal pIdAcl As Integer)

        Dim dt As New DataTable

        Dim sSQL As String = "midetor_LETZTE_WERTE_USERS_ACL_SEL"
        Dim sPar() As SqlParameter =
            {
                ParBindNVarCh("pValueName", 80, pValueName),
                ParBindInt32("pIdUsers", pIdUser),
                ParBindInt32("pIdACL", pIdAcl)
            }
        dt = Table(sSQL, sPar)

        If dt.Rows.Count > 0 Then

            ExecuteSQL("midetor_LETZTE_WERTE_USERS_ACL_UPD",
                        {
                            ParBindNVarCh("pValueName", 80, pValueName),
                            ParBindInt32("pIdUsers", pIdUser),
                            ParBindInt32("pIdACL", pIdAcl),
                            ParBindNVarCh("pValueText", 200, pValueText)
                        })
        Else

            sSQL = "midetor_LETZTE_WERTE_USERS_ACL_INS"
            sPar =
            {
                ParBindNVarCh("pValueName", 80, pValueName),
                ParBindInt32("pIdUsers", pIdUser),
                ParBindInt32("pIdACL", pIdAcl),
                ParBindNVarCh("pValueText", 200, pValueText)
            }
            dt = Table(sSQL, sPar)

        End If


    End Sub

    ''' <summary>
    ''' User-only text upsert: the update goes through ExecuteSQL and the insert through Table, with
    ''' the same parameter set apart from the procedure name.
    ''' </summary>
    Shared Sub setTextUser(ByVal pValueName As String, ByVal pValueText As String, ByVal pIdUser As Integer)

        Dim dt As New DataTable

        Dim sSQL As String = "midetor_LETZTE_WERTE_USERS_ACL_SEL"
        Dim sPar() As SqlParameter =
            {
                ParBindNVarCh("pValueName", 80, pValueName),
                ParBindInt32("pIdUsers", pIdUser)
            }
        dt = Table(sSQL, sPar)

        If dt.Rows.Count > 0 Then
            ExecuteSQL("midetor_LETZTE_WERTE_USERS_ACL_UPD",
                        {
                            ParBindNVarCh("pValueName", 80, pValueName),
                            ParBindInt32("pIdUsers", pIdUser),
                            ParBindNVarCh("pValueText", 200, pValueText)
                        })
        Else
            sSQL = "midetor_LETZTE_WERTE_USERS_ACL_INS"
            sPar =
            {
                ParBindNVarCh("pValueName", 80, pValueName),
                ParBindInt32("pIdUsers", pIdUser),
                ParBindNVarCh("pValueText", 200, pValueText)
            }
            dt = Table(sSQL, sPar)
        End If


    End Sub

    ''' <summary>
    ''' ACL-only text upsert, binding the ACL id in the select and in whichever write follows.
    ''' </summary>
    Shared Sub setTextAcl(ByVal pValueName As String, ByVal pValueText As String, ByVal pIdAcl As Integer)

        Dim dt As New DataTable

        Dim sSQL As String = "midetor_LETZTE_WERTE_USERS_ACL_SEL"
        Dim sPar() As SqlParameter =
            {
                ParBindNVarCh("pValueName", 80, pValueName),
                ParBindInt32("pIdACL", pIdAcl)
            }
        dt = Table(sSQL, sPar)

        If dt.Rows.Count > 0 Then
            ExecuteSQL("midetor_LETZTE_WERTE_USERS_ACL_UPD",
                        {
                            ParBindNVarCh("pValueName", 80, pValueName),
                            ParBindInt32("pIdACL", pIdAcl),
                            ParBindNVarCh("pValueText", 200, pValueText)
                        })
        Else
            sSQL = "midetor_LETZTE_WERTE_USERS_ACL_INS"
            sPar =
            {
                ParBindNVarCh("pValueName", 80, pValueName),
                ParBindInt32("pIdACL", pIdAcl),
                ParBindNVarCh("pValueText", 200, pValueText)
            }
            dt = Table(sSQL, sPar)
        End If

    End Sub


    ''***********************************************************************************
    ''BINARY
    ''***********************************************************************************


    Shared Function getBinaryUserAcl(ByVal pValueName As String, ByVal pIdUser As Integer, ByVal pIdAcl As Integer) As Byte()

        ' Nothing is the result both for a missing row and for a NULL VALUE_BINARY, so callers
        ' must check for Nothing before using the array.
        Dim ret As Byte() = Nothing
        Dim dt As New DataTable

        Dim sSQL As String = "midetor_LETZTE_WERTE_USERS_ACL_SEL"
        Dim sPar() As SqlParameter =
            {
                ParBindNVarCh("pValueName", 80, pValueName),
                ParBindInt32("pIdUsers", pIdUser),
                ParBindInt32("pIdACL", pIdAcl)
            }
        dt = Table(sSQL, sPar)

        If dt.Rows.Count > 0 Then
            ' Unlike the other getters, the binary reads test IsDBNull directly rather than
            ' comparing ToString with an empty string.
            If IsDBNull(dt.Rows(0)("VALUE_BINARY")) Then
                ret = Nothing
            Else
                ' CType needs the column to already hold a Byte array; any other type throws
                ' InvalidCastException.
                ret = CType(dt.Rows(0)("VALUE_BINARY"), Byte())
            End If
        End If

        Return ret

    End Function


    ''' <summary>
    ''' Binds only the value name, with no user or ACL id, matching the single parameter that
    ''' setBinary binds.
    ''' </summary>
    Shared Function getBinary(ByVal pValueName As String) As Byte()

        Dim ret As Byte() = Nothing
        Dim dt As New DataTable

        Dim sSQL As String = "midetor_LETZTE_WERTE_USERS_ACL_SEL"
        Dim sPar() As SqlParameter =
            {
                ParBindNVarCh("pValueName", 80, pValueName)
            }
        dt = Table(sSQL, sPar)

        If dt.Rows.Count > 0 Then
            If IsDBNull(dt.Rows(0)("VALUE_BINARY")) Then
                ret = Nothing
            Else
                ret = CType(dt.Rows(0)("VALUE_BINARY"), Byte())
            End If
        End If

        Return ret

    End Function

    ''' <summary>
    ''' Upserts VALUE_BINARY keyed by the name alone, using ExecuteSQL for both the update and the
    ''' insert.
    ''' </summary>
    Shared Sub setBinary(ByVal pValueName As String, ByVal bData() As Byte)

        Dim sSQL As String = "midetor_LETZTE_WERTE_USERS_ACL_SEL"
        Dim sPar() As SqlParameter =
            {
                ParBindNVarCh("pValueName", 80, pValueName)
            }
        Dim dt As DataTable = Table(sSQL, sPar)

        If dt.Rows.Count > 0 Then

            ExecuteSQL("midetor_LETZTE_WERTE_USERS_ACL_UPD",
                         {
                             ParBindNVarCh("pValueName", 80, pValueName),
                             ParBindVarBinary("pValueBinary", bData)
                      })
            ' This early Return keeps the insert below from running after the update; without it
            ' an existing entry would also go through the insert procedure.
            Return

        End If

        ExecuteSQL("midetor_LETZTE_WERTE_USERS_ACL_INS",
                          {
                             ParBindNVarCh("pValueName", 80, pValueName),
                             ParBindVarBinary("pValueBinary", bData)
                      })

    End Sub

    ''' <summary>
    ''' User-scoped binary read, with the same Nothing default as getBinaryUserAcl.
    ''' </summary>
    Shared Function getBinaryUser(ByVal pValueName As String, ByVal pIdUser As Integer) As Byte()

        Dim ret As Byte() = Nothing
        Dim dt As New DataTable

        Dim sSQL As String = "midetor_LETZTE_WERTE_USERS_ACL_SEL"
        Dim sPar() As SqlParameter =
            {
                ParBindNVarCh("pValueName", 80, pValueName),
                ParBindInt32("pIdUsers", pIdUser)
            }
        dt = Table(sSQL, sPar)

        If dt.Rows.Count > 0 Then
            If IsDBNull(dt.Rows(0)("VALUE_BINARY")) Then
                ret = Nothing
            Else
                ret = CType(dt.Rows(0)("VALUE_BINARY"), Byte())
            End If
        End If

        Return ret

    End Function


    ''' <summary>
    ''' ACL-scoped binary read; it binds only the name and the ACL id.
    ''' </summary>
    Shared Function getBinaryAcl(ByVal pValueName As String, ByVal pIdAcl As Integer) As Byte()

        Dim ret As Byte() = Nothing
        Dim dt As New DataTable

        Dim sSQL As String = "midetor_LETZTE_WERTE_USERS_ACL_SEL"
        Dim sPar() As SqlParameter =
            {
                ParBindNVarCh("pValueName", 80, pValueName),
                ParBindInt32("pIdACL", pIdAcl)
            }
        dt = Table(sSQL, sPar)

        If dt.Rows.Count > 0 Then
            If IsDBNull(dt.Rows(0)("VALUE_BINARY")) Then
                ret = Nothing
            Else
                ret = CType(dt.Rows(0)("VALUE_BINARY"), Byte())
            End If
        End If

        Return ret

    End Function


End Class
