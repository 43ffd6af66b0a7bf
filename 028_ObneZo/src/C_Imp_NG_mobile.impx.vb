Imports LanviVo
Imports CalbeTra
Imports DorlaVex
Imports System.IO
Imports System.Windows.Forms
Imports Microsoft.Data.SqlClient

' The state and helpers of the mobile import that Run and its callers (F_Import_NG_mobile,
' C_Automat, F_Main_Ribb) use: the parsed file, the code lookups, the file name, the check of
' the mapping, the new list header, storing and moving the file and the FTP download.
Partial Public Class C_Imp_NG_mobile

    Private dsMobileNgXML As DataSet
    Private _Filename As String = ""
    ' Files already stored as documents during this import; MoveFiles moves them with the file.
    Private ReadOnly alDokumente As New ArrayList
    Private ReadOnly _Form As Form

    Dim dtHA As DataTable
    Dim dtHS As DataTable
    Dim dtGKL As DataTable
    Dim dtSTKL As DataTable
    Dim dtNA As DataTable
    Dim dtKALAMITAET As DataTable
    Dim dtRinde As DataTable
    Dim dtKLST As DataTable

    Public Sub New()
    End Sub

    ''' <summary>The form is the owner of the messages shown by the FTP download.</summary>
    Public Sub New(pForm As Form)
        _Form = pForm
    End Sub

    Public Property FileName As String
        Get
            Return _Filename
        End Get
        Set(value As String)
            _Filename = value
        End Set
    End Property

    ''' <summary>
    ''' Same rule as the other imports: an empty field becomes the text "" so it only matches a
    ''' code or alias stored as exactly that text.
    ''' </summary>
    Private Shared Function EmptyStr(Value As Object) As String
        If Value = "" Then
            EmptyStr = """"""
        Else
            EmptyStr = Value
        End If
    End Function

    ''' <summary>
    ''' True when the list already holds a row with this GUID; ID_Hab then holds its ID. An empty
    ''' GUID never matches.
    ''' </summary>
    Private Shared Function Exists_GUID_HAB(GUID As String, ID_HAB_KOPF As Integer, ByRef ID_Hab As Integer) As Boolean
        If GUID = "" Then Return False
        Dim dt As DataTable = C_Data.Table("SELECT TOP 1 ID FROM HAB WHERE ID_HAB_KOPF = @ID_HAB_KOPF AND GUID = @GUID",
                                           {C_Data.ParBindInt32("ID_HAB_KOPF", ID_HAB_KOPF), C_Data.ParBindNVarCh("GUID", 100, GUID)})
        If dt.Rows.Count = 0 Then Return False
        ID_Hab = dt.Rows(0)("ID")
        Return True
    End Function

    ' Lookup of one code column: the XML column, the master table, the alias table of the model
    ' and its code column (as in Run).
    Private Shared ReadOnly CodeMaps As String()() = {
        New String() {"HA", "T_HOLZART", "MODELS_IMP_T_HOZART", "ID_T_HOLZART", "HA"},
        New String() {"HS", "T_HOLZSORTE", "MODELS_IMP_T_HOZSORTE", "ID_T_HOLZSORTE", "HS"},
        New String() {"GKL", "T_GKL", "MODELS_IMP_T_GKL", "ID_T_GKL", "GKL"},
        New String() {"STKL", "T_STKL", "MODELS_IMP_T_STKL", "ID_T_STKL", "STKL"},
        New String() {"ENTR", "T_RINDENKENNZ", "MODELS_IMP_T_RINDENKENNZ", "ID_T_RINDENKENNZ", "ENTR"},
        New String() {"NUTZ", "T_NA", "MODELS_IMP_T_NA", "ID_T_NA", "NUTZ"},
        New String() {"KAL", "T_KALAMITAET", "MODELS_IMP_T_KALAMITAET", "ID_T_KALAMITAET", "KAL"}}

    ''' <summary>
    ''' Checks that every code of the file's measurement tables (HA, HS, GKL, STKL, ENTR, Nutz, Kal)
    ''' is a permitted master code or an alias of the model with a target. A code that matches
    ''' nothing is added to the model's aliases without a target, so the assignment dialog offers
    ''' it; an alias still without a target fails the check as well.
    ''' </summary>
    Public Function CheckTbl(pDs As DataSet, ID_MODELS As Integer) As Boolean
        CheckTbl = True
        dsMobileNgXML = pDs
        Dim pModel As SqlParameter() = {C_Data.ParBindInt32("ID_MODELS", ID_MODELS)}

        For Each map As String() In CodeMaps
            Dim sqlLookup As String = "Select ID,KURZ FROM " & map(1) & " WHERE ISNULL(UNZULASSIG,0) = 0 UNION ALL " &
                                      "Select " & map(3) & "," & map(4) & " FROM " & map(2) & " WHERE ID_MODELS = @ID_MODELS"
            Dim dtLookup As DataTable = C_Data.Table(sqlLookup, pModel)

            For Each tblName As String In {"Preise", "Probe", "Summe", "Sektionsvermessung", "Holz"}
                If Not pDs.Tables.Contains(tblName) OrElse Not pDs.Tables(tblName).Columns.Contains(map(0)) Then Continue For

                For Each row As DataRow In pDs.Tables(tblName).Rows
                    Dim value As String = row(map(0)).ToString
                    If value = "" Then Continue For

                    ' -1: nothing matches; 0: an alias without a target.
                    Dim id As Integer = -1
                    For Each lk As DataRow In dtLookup.Rows
                        If lk(1).ToString.Equals(EmptyStr(value.ToUpper), StringComparison.CurrentCultureIgnoreCase) Then
                            id = CInt("0" & lk(0).ToString)
                        End If
                    Next

                    If id <= 0 Then
                        CheckTbl = False
                        If id = -1 Then
                            C_Data.ExecuteSQL("INSERT INTO " & map(2) & " (ID_MODELS," & map(4) & ") VALUES (@ID_MODELS, @CODE)",
                                              {C_Data.ParBindInt32("ID_MODELS", ID_MODELS), C_Data.ParBindNVarCh("CODE", 50, value)})
                            dtLookup = C_Data.Table(sqlLookup, {C_Data.ParBindInt32("ID_MODELS", ID_MODELS)})
                        End If
                    End If
                Next
            Next
        Next
    End Function

    ''' <summary>
    ''' Creates a new list header in the current ACL with the name, the GUID (NULL when empty) and
    ''' the date (dd.MM.yyyy) and returns its ID.
    ''' </summary>
    Public Shared Function NeuerListenKopf(pName As String, pGUID As String, pDatum As String) As Integer
        Dim id As Integer = C_Data.Table("wfp_HAB_KOPF_INS", {C_Data.ParBindInt32("ID_ACL", C_SharedData.ID_ACL),
                                                              C_Data.ParBindInt32("ID_USERS", C_SharedData.ID_User),
                                                              C_Data.ParBindInt32("ID_USERS_ANDERUNG", C_SharedData.ID_User)}).Rows(0)(0)
        If pDatum <> "" AndAlso Not pDatum.Contains(".") AndAlso IsDate(pDatum) Then pDatum = c_format.to_string(CDate(pDatum), "dd.MM.yyyy")

        C_Data.ExecuteSQL("UPDATE HAB_KOPF SET NAME = @NAME, GUID = @GUID, DATUM_DU = " & c_format.TransDate_toSQL(pDatum) & " WHERE ID = @ID",
                          {C_Data.ParBindNVarCh("NAME", 50, pName),
                           New SqlParameter("@GUID", SqlDbType.NVarChar) With {.Value = If(pGUID = "", DBNull.Value, CObj(pGUID))},
                           C_Data.ParBindInt32("ID", id)})
        Return id
    End Function

    ''' <summary>Stores the imported file as a document of the list header.</summary>
    Public Sub SaveFileToDB(ID_HAB_KOPF As Integer)
        If Not File.Exists(_Filename) Then Exit Sub
        Dim arrbyFile As Byte() = File.ReadAllBytes(_Filename)
        C_Data.ExecuteSQL("INSERT INTO HAB_KOPF_DOKUMENTE (ID_HAB_KOPF, DOKUMENT, DOKUMENT_FILE) VALUES (@ID_HAB_KOPF, @DOKUMENT, @DOKUMENT_FILE)",
                          {C_Data.ParBindInt32("ID_HAB_KOPF", ID_HAB_KOPF),
                           New SqlParameter("@DOKUMENT", SqlDbType.NVarChar) With {.Value = Path.GetFileName(_Filename)},
                           C_Data.ParBindVarBinary("DOKUMENT_FILE", arrbyFile)})
    End Sub

    ''' <summary>
    ''' Moves the imported file and the documents stored from its folder into the subfolder
    ''' "importiert" of that folder, replacing older files of the same name. Errors are thrown to
    ''' the caller.
    ''' </summary>
    Public Sub MoveFiles()
        Dim files As New List(Of String)
        If File.Exists(_Filename) Then files.Add(_Filename)
        For Each f As String In alDokumente
            If File.Exists(f) AndAlso Not files.Contains(f) Then files.Add(f)
        Next

        For Each f As String In files
            Dim target As String = Path.Combine(Path.GetDirectoryName(f), "importiert")
            If Not Directory.Exists(target) Then Directory.CreateDirectory(target)
            target = Path.Combine(target, Path.GetFileName(f))
            If File.Exists(target) Then File.Delete(target)
            File.Move(f, target)
        Next
        alDokumente.Clear()
    End Sub

    ''' <summary>
    ''' Downloads the files waiting on the user's FTP entry for the mobile import (EINST_FTP,
    ''' PFAD_MOBILNG) into the user's import folder and removes them from the server. Without
    ''' such an entry nothing is done and ErrTxt stays empty. On an error ErrTxt holds the reason
    ''' (and, when the class has a form, it is shown) and the result is False.
    ''' </summary>
    Public Function FTP_DownloadFiles(Optional ByRef ErrTxt As String = "") As Boolean
        ErrTxt = ""
        Dim ta As DataTable = C_Data.Table("SELECT EINST_FTP.URL_PATH, EINST_FTP.USERNAME, EINST_FTP.PASSWORD, EINST_FTP.DIRECTORY, ISNULL(EINST_FTP.USE_SSL,0) AS USE_SSL, ISNULL(EINST_FTP.PASSIVE_MODE,0) AS PASSIVE_MODE, ISNULL(EINST_FTP.USE_SFTP,0) AS USE_SFTP " &
                                           "FROM EINST_FTP WHERE ISNULL(EINST_FTP.UNZULASSIG,0) = 0 AND EINST_FTP.PROPERTY_NAME = 'PFAD_MOBILNG' AND EINST_FTP.ID_USERS = @ID_USERS",
                                           {C_Data.ParBindInt32("ID_USERS", C_SharedData.ID_User)})
        If ta.Rows.Count = 0 OrElse ta.Rows(0)("URL_PATH").ToString = "" Then Return False

        Dim localPath As String = c_format.PathEnviroVariables(C_Data.Table("SELECT PFAD_MOBILNG FROM USERS WHERE ID = @ID", {C_Data.ParBindInt32("ID", C_SharedData.ID_User)}).Rows(0)(0).ToString, True)
        If localPath = "" OrElse Not Directory.Exists(localPath) Then
            ErrTxt = C_Loc.MeldungText($"FE-G1-47{{{localPath}}}")
            Return FtpError(ErrTxt)
        End If

        Dim ftp As New FtpClient(c_format.PathEnviroVariables(ta.Rows(0)("URL_PATH").ToString), ta.Rows(0)("USERNAME").ToString, ta.Rows(0)("PASSWORD").ToString, CBool(ta.Rows(0)("PASSIVE_MODE"))) With {
            .UseSFTP = CBool(ta.Rows(0)("USE_SFTP")), .UseSsl = CBool(ta.Rows(0)("USE_SSL"))}
        If Not ftp.CheckAccessFTP(C_SharedData.WindowsTempPath) Then
            ErrTxt = C_Loc.MeldungText($"FE-G1-32{{{ftp.ErrorFTP}}}")
            Return FtpError(ErrTxt)
        End If
        Dim sDir As String = ta.Rows(0)("DIRECTORY").ToString
        If sDir <> "" AndAlso Not ftp.ChangeDirectory(sDir) Then
            ErrTxt = C_Loc.MeldungText($"FE-G1-47{{{sDir}}}")
            Return FtpError(ErrTxt)
        End If

        Dim files As String() = ftp.ListDirectory().Where(Function(e) Not e.IsDirectory).Select(Function(e) e.Name).ToArray()
        If files.Length = 0 Then Return True
        If Not ftp.DownloadFiles(localPath, files) OrElse Not ftp.DeleteFiles(files) Then
            ErrTxt = C_Loc.MeldungText($"FE-G1-32{{{ftp.ErrorFTP}}}")
            Return FtpError(ErrTxt)
        End If
        Return True
    End Function

    Private Function FtpError(pErrTxt As String) As Boolean
        If _Form IsNot Nothing Then C_MssgBox.Meldung($"FE-G1-59{{{pErrTxt}}}", ucMssgBoxTyp.Fehler, "", "")
        Return False
    End Function

End Class
