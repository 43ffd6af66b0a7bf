' Builds SQL text and small lookup lists for per-user choices: the default model for a relation,
' the ACL entries a user may pick, and the available languages. The queries are filtered by the
' session values ID_User and ID_ACL. ID_USER_VERTRETER replaces ID_User in the ACL lookups
' whenever it is non-zero. StandardModel only returns SQL, while StandardModel_Import runs that
' SQL through Table and then narrows the result by KU_UID. SQL_Language and getLanguagebyKey
' rebuild the list from getLanguageList on every call, so the localized names are read from C_Loc
' each time.
Imports System.Security.Cryptography
Imports LanviVo.C_SharedData
Imports LanviVo.C_Position
Imports LanviVo.C_MssgBox
Imports CalbeTra
Imports WfpLocCore
Imports WfpNGgen.C_Selection
Imports DorlaVex.C_Data

Public Class C_Uni

  ''' <summary>
  ''' The private constructor leaves the class usable only through its shared members.
  ''' </summary>
  Private Sub New()

  End Sub

  Public Shared Function StandardModel(pRelation As String) As String

    Dim sSql As String

    ' The CASE ranks a user's own models 1, ACL models 2 and global models 3. The first row is
    ' therefore the most specific standard model, and ties are broken by NAME.
    sSql = "SELECT MODELS.ID, MODELS.MODEL FROM MODELS WHERE MODELS.RELATION = '" & Replace(pRelation, "'", "''") & "' AND MODELS.STANDART = 1 AND ((MODELS.ID_ACL IS NULL AND (MODELS.GLOBAL_MODEL = 1 OR MODELS.ID_USERS = " & ID_User & ")) OR MODELS.ID_ACL = " & ID_ACL & ") ORDER BY (CASE WHEN MODELS.GLOBAL_MODEL = 1 THEN 3 WHEN MODELS.ID_ACL IS NOT NULL THEN 2 ELSE 1 END), MODELS.NAME"

    StandardModel = sSql

  End Function

  ''' <summary>
  ''' The result is a model ID, or "0" when nothing matches. Each later query that returns rows
  ''' overwrites lCount, so the last match wins: a standard model with the given KU_UID beats any
  ''' model with that KU_UID, which beats the plain standard model.
  ''' </summary>
  Public Shared Function StandardModel_Import(pRelation As String, pKU_UID As String) As String

    Dim sSql As String
    Dim lCount As Integer = 0
    Dim tb As DataTable

    tb = Table(StandardModel(pRelation))

    If tb.Rows.Count > 0 Then
      lCount = tb.Rows(0)(0)
    End If
    tb = Nothing

    ' With an empty pKU_UID, only the StandardModel result is used.
    If pKU_UID <> "" Then

      Dim _arlID As New ArrayList
      Dim sProc As String
      Dim tbids As DataTable
      Dim _bindingParaIDs(2) As Microsoft.Data.SqlClient.SqlParameter

      sProc = "wfp_MODELS_REL_SEL"
      _bindingParaIDs(0) = ParBindInt32("ID_USER", ID_User)
      _bindingParaIDs(1) = ParBindInt32("ID_ACL", ID_ACL)
      _bindingParaIDs(2) = ParBindNVarCh("RELATION", 70, pRelation)

      ' The procedure returns the IDs of the models this user and ACL may see for the relation.
      ' These IDs are joined as "3,8,15" into the Split call. When there are no rows, the list is
      ' empty and the KU_UID queries find nothing.
      tbids = Table(sProc, _bindingParaIDs)

      Dim strID As String

      For i = 0 To tbids.Rows.Count - 1
        strID = tbids.Rows(i)("ID").ToString
        _arlID.Add(strID)
      Next
      tbids = Nothing

      tb = Table("SELECT MODELS.ID FROM MODELS WHERE MODELS.ID IN (SELECT ID FROM Split('" & Join(_arlID.ToArray, ",") & "') A) AND KU_UID = '" & Replace(pKU_UID, "'", "''") & "' ORDER BY MODELS.GLOBAL_MODEL DESC,MODELS.STANDART DESC,MODELS.NAME,MODELS.ID")

      If tb.Rows.Count > 0 Then
        lCount = tb.Rows(0)(0)
      End If
      tb = Nothing


      ' This query uses the same ranking as StandardModel but keeps only standard models.
      tb = Table("SELECT MODELS.ID FROM MODELS WHERE MODELS.ID IN (SELECT ID FROM Split('" & Join(_arlID.ToArray, ",") & "') A) AND KU_UID = '" & Replace(pKU_UID, "'", "''") & "' AND STANDART = 1 ORDER BY (CASE WHEN MODELS.GLOBAL_MODEL = 1 THEN 3 WHEN MODELS.ID_ACL IS NOT NULL THEN 2 ELSE 1 END),MODELS.NAME")

      If tb.Rows.Count > 0 Then
        lCount = tb.Rows(0)(0)
      End If
      tb = Nothing

    End If

    StandardModel_Import = lCount

  End Function

  Public Shared Function SQL_ACL_USER_ALL(Optional pCurrentAcl As Boolean = False) As String

    Dim _strSQLAcl As String
    Dim ID_ACL_ZENTRALE As Int32

    ' The "0" prefix keeps the SQL numeric: user 57 becomes "057". Rows(0) requires the user row
    ' to exist.
    ID_ACL_ZENTRALE = Table("SELECT ID_ACL_ZENTRALE FROM USERS WHERE ID =0" & IIf(ID_USER_VERTRETER = 0, ID_User, ID_USER_VERTRETER)).Rows(0)(0)

    Dim _tb As DataTable = Table("SELECT ID_ACL_4,ID_ACL_3,ID_ACL_2,ID_ACL_1,ID_ACL_0 FROM ACL WHERE ID = 0" & ID_ACL_ZENTRALE)

    _strSQLAcl = ""

    ' Uses the deepest non-null level of the user's central ACL, from ID_ACL_4 down to ID_ACL_0.
    ' The filter then matches every ACL entry that shares that ancestor. If all levels are null or
    ' the ACL row is missing, the filter becomes "1=2" and no rows come back.
    If _tb.Rows.Count <> 0 Then

      If Not IsDBNull(_tb.Rows(0)("ID_ACL_4")) Then
        _strSQLAcl = "ACL.ID_ACL_4 = " & _tb.Rows(0)("ID_ACL_4")
      ElseIf Not IsDBNull(_tb.Rows(0)("ID_ACL_3")) Then
        _strSQLAcl = "ACL.ID_ACL_3 = " & _tb.Rows(0)("ID_ACL_3")
      ElseIf Not IsDBNull(_tb.Rows(0)("ID_ACL_2")) Then
        _strSQLAcl = "ACL.ID_ACL_2 = " & _tb.Rows(0)("ID_ACL_2")
      ElseIf Not IsDBNull(_tb.Rows(0)("ID_ACL_1")) Then
        _strSQLAcl = "ACL.ID_ACL_1 = " & _tb.Rows(0)("ID_ACL_1")
      ElseIf Not IsDBNull(_tb.Rows(0)("ID_ACL_0")) Then
        _strSQLAcl = "ACL.ID_ACL_0 = " & _tb.Rows(0)("ID_ACL_0")
      End If

    End If

    ' _STANDART marks the session's current ACL. When pCurrentAcl is set, the fragment returned by
    ' ACL for ID_ACL is appended unchanged before the ORDER BY.
    _strSQLAcl = " SELECT " &
                 " ACL.ID, " &
                 " ACL.KURZ, " &
                 " ACL.LANG, " &
                 " ACL.ACL, " &
                 " CAST( CASE WHEN ACL.ID=0" & ID_ACL & " THEN 1 ELSE 0 END AS BIT) _STANDART " &
                 " FROM ACL WHERE UNZULASSIG = 0 AND " &
                 IIf(_strSQLAcl = "", "1=2", _strSQLAcl) &
                 If(pCurrentAcl, ACL("ACL", ID_ACL), "") &
                 " ORDER BY ACL.ACL"

    _tb = Nothing

    SQL_ACL_USER_ALL = _strSQLAcl

  End Function


  Public Shared Function SQL_ACL_User() As String

    ' Lists only the ACLs assigned to the user, or to the deputy if one is set, in TSP_USERS_ACL.
    SQL_ACL_User = "SELECT ID, ACL.KURZ , ACL.LANG, ACL.ACL FROM ACL WHERE ACL.UNZULASSIG = 0 AND ACL.ID IN (" &
                   "SELECT ACL.ID FROM ACL INNER JOIN TSP_USERS_ACL ON ACL.ID = TSP_USERS_ACL.ID_ACL" &
                   " WHERE TSP_USERS_ACL.ID_USERS = " & IIf(ID_USER_VERTRETER = 0, ID_User, ID_USER_VERTRETER) & ")" &
                   "  ORDER BY ACL"

  End Function

  Public Shared Function SQL_Language() As String

    Dim lLanguageList As List(Of MyList)

    lLanguageList = C_Uni.getLanguageList

    Dim sSql As String = ""

    ' Each entry becomes a constant row, such as "SELECT 1 ID, 'DE' KURZ , '...' LANG". The rows
    ' are chained with UNION ALL, and single quotes in Name and Tag are doubled.
    For i = 0 To lLanguageList.Count - 1

      sSql = sSql & If(sSql = "", "", " UNION ALL ") &
           String.Format("SELECT {0} ID, '{1}' KURZ , '{2}' LANG ",
                         lLanguageList(i).ID,
                         lLanguageList(i).Name.Replace("'", "''"),
                         lLanguageList(i).Tag.Replace("'", "''"))

    Next

    If sSql <> "" Then
      ' The LEFT JOIN on the current user keeps every language row. _STANDART is 1 only where KURZ
      ' equals USERS.LANGUAGE. An empty list returns "".
      sSql = " SELECT M.ID,M.KURZ, M.LANG , CAST( " & "(CASE WHEN M.KURZ = USERS.LANGUAGE THEN 1 ELSE 0 END) " & " AS BIT) " & " _STANDART  " &
             " FROM ( " & sSql & " ) M " &
             " LEFT JOIN USERS ON USERS.ID=0" & ID_User
    End If

    SQL_Language = sSql

  End Function

  Public Shared Function getLanguageList() As List(Of MyList)

    Dim col As Collection
    Dim lLanguageList As List(Of MyList)

    ' The returned collection is keyed by the same number strings that are read below.
    col = C_Loc.LoadColString(1, "287,288,289,1284,1285,1286,1287,1288,1289,1290,3961,4032,4033,5074,5407", "")

    ' Holds fifteen entries with IDs 1 to 15. The last argument is one of "", "_I" or "_II".
    lLanguageList = New List(Of MyList) From
                    {
                      New MyList("DE", 1, col("287"), ""),
                      New MyList("GB", 2, col("288"), ""),
                      New MyList("FR", 3, col("289"), ""),
                      New MyList("BG", 4, col("1284"), "_I"),
                      New MyList("SI", 5, col("1285"), "_I"),
                      New MyList("HR", 6, col("1286"), "_I"),
                      New MyList("RS", 7, col("1287"), "_I"),
                      New MyList("MK", 8, col("1288"), "_I"),
                      New MyList("BA", 9, col("1289"), "_I"),
                      New MyList("NL", 10, col("1290"), "_II"),
                      New MyList("IT", 11, col("3961"), "_II"),
                      New MyList("PL", 12, col("4032"), "_II"),
                      New MyList("CZ", 13, col("4033"), "_II"),
                      New MyList("SK", 14, col("5074"), "_II"),
                      New MyList("RO", 15, col("5407"), "_II")
                    }

    getLanguageList = lLanguageList

  End Function


  Public Shared Function getLanguagebyKey(pLanguage As String) As MyList

    ' Returns Nothing when no entry's Name equals pLanguage.
    getLanguagebyKey = (From w As MyList In C_Uni.getLanguageList Where w.Name = pLanguage).FirstOrDefault

  End Function

End Class
