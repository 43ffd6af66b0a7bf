' Lets the user pick an ordered set of column IDs through saved "models" and exports the current
' user's rows as a semicolon-separated text file, optionally uploading it to a configured FTP
' server. Run must come first: it stores the node tag, export type and path, loads the module's
' columns into cbMain, then calls InitModelle. InitModelle fills the model menu and routes through
' Model_Changed, which parses the chosen model's comma list into alID and redraws the list with
' RefreshGrid. alID is the shared state: the column dialog, the model dialog and the export all
' read it, and its order fixes the order of the exported columns.
Imports System.IO
Imports System.Text
Imports DevExpress.XtraEditors
Imports DevExpress.XtraSplashScreen
Imports CalbeTra
Imports LanviVo
Imports ValvaLia
Imports WfpLocCore
Imports DorlaVex
Imports WfpNGgen
Imports JaldeRio
Imports CyvaTra
Imports JalviVia
Public Class F_ExportCsv

    ''' <summary>
    ''' Set only by the Select Case in bbiExport_ItemClick, so an export type not listed there
    ''' leaves the save dialog without a suggested name.
    ''' </summary>
    Private strFileName As String
    Private cbMain As ModuleConfig = New ModuleConfig
    Private NodeTag As String
    Private strPath As String
    ''' <summary>
    ''' ExportTyp and strRelation receive the same value; ExportTyp chooses the file's header line
    ''' and name, strRelation keys the stored models.
    ''' </summary>
    Private ExportTyp As String
    Private strRelation As String
    ''' <summary>
    ''' Captions looked up by the keys "205", "214", "311", "2003" and "2474" used below.
    ''' </summary>
    Private ReadOnly ColString As Collection = C_Loc.LoadColString(0, "205, 214, 311, 2003, 2474", "")
    Private alID As ArrayList = New ArrayList

    Public Sub Run(_NodeTag As String, _ExportTyp As String, _strPath As String)

        Me.NodeTag = _NodeTag
        Me.ExportTyp = _ExportTyp
        Me.strRelation = _ExportTyp
        Me.strPath = _strPath


        ' Keeps a non-empty path usable as a directory, e.g. "C:\Exp" becomes "C:\Exp\"; an empty
        ' path stays empty.
        If Not strPath = "" AndAlso Strings.Right(strPath, 1) <> "\" Then strPath += "\"

        C_Loc.LoadFormStrings(Me, True)
        Dim cFA As C_FormAction = New C_FormAction(Me)
        cFA.InitCustomActionMenu()

        cbMain = C_Gen.FillModuleColumns(C_Gen.TypGen(NodeTag), "")

        lcInfo.Text = C_Loc.MeldungText("IN-G1-06")

        ' -1 asks InitModelle to pick the relation's standard model.
        InitModelle(-1)

        tlModel.Columns(0).Caption = ColString("2474")

        Call C_Position.LoadFormDX(Me)
        Me.ShowDialog()
    End Sub

    ''' <summary>
    ''' Rebuilds a flat list with one root node per entry of alID, in alID order, because pNode
    ''' stays Nothing; each node's Tag keeps the column ID and an ID missing from cbMain gets an
    ''' empty caption.
    ''' </summary>
    Private Sub RefreshGrid()
        tlModel.BeginUnboundLoad()
        tlModel.Show()

        tlModel.Nodes.Clear()
        Dim pNode As DevExpress.XtraTreeList.Nodes.TreeListNode
        Dim CurNode As DevExpress.XtraTreeList.Nodes.TreeListNode

        pNode = Nothing
        Dim strCap As String

        For i = 0 To alID.Count - 1 Step 1

            strCap = ""

            ' Linear search; the first column whose ID matches supplies the caption.
            For j = 0 To cbMain.Columns.Count - 1 Step 1
                If cbMain.Columns(j).ColumnID.ToString = alID(i).ToString Then
                    strCap = cbMain.Columns(j).Caption.ToString
                    Exit For
                End If
            Next

            CurNode = tlModel.AppendNode(New Object() {strCap}, pNode)
            CurNode.Tag = alID(i)
        Next

        tlModel.EndUnboundLoad()

    End Sub


    Private Sub bbiClose_Click(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiClose.ItemClick
        Me.Close()
    End Sub

    Private Sub OnDefaultFormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        C_Position.SaveFormDX(Me)
    End Sub

    Private Sub bbiListViewSpalten_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiListViewSpalten.ItemClick

        Dim CF As F_ColumnSelect

        CF = New F_ColumnSelect
        ' The list is redrawn only when the dialog returns True; it receives the same alID list
        ' that RefreshGrid reads.
        If CF.Run(NodeTag, alID, cbMain) Then
            RefreshGrid()
        End If
        CF.Dispose()

    End Sub

    Private Sub bbiExport_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiExport.ItemClick
        Dim strCol As String = ""
        Dim strFrom As String = ""
        Dim strColID As String = ""


        ' Without any selected column there is nothing to select, so the query is never built.
        If alID.Count = 0 Then
            C_MssgBox.Meldung("FE-GL-51", ucMssgBoxTyp.PromoteError, "", "")
            Exit Sub
        End If

        WaitCursor.Show(Me)
        For i = 0 To alID.Count - 1

            ' The column expression and the FROM clause are both built per ID from the module
            ' type, so each position in alID becomes one SELECT column.
            Dim strColCur As String = C_Gen.GetColumn(C_Gen.TypGen(NodeTag), alID(i), False, False)

            If strColCur = "" Then
                ' An ID without an expression still yields one column, a literal text marker, so
                ' the column positions stay aligned with alID.
                strCol = C_Gen.InsertToStr(strCol, $"'!!!{C_Gen.TypGen(NodeTag)} = {alID(i)}!!!'")
            Else
                strCol = C_Gen.InsertToStr(strCol, strColCur)
            End If

            ' GetFrom receives the clause built so far and returns it extended, so joins
            ' accumulate over the loop.
            strFrom = C_Gen.GetFrom(C_Gen.TypGen(NodeTag), alID(i), strFrom)
            ' Collects ordinal positions, e.g. three columns give "1,2,3", so ORDER BY sorts by
            ' every selected column in selection order.
            strColID = strColID & IIf(strColID = "", "", ",") & (i + 1).ToString
        Next

        ' GetFrom with ID 0 and an empty clause yields the base table whose ID is matched against
        ' this user's rows in tmp_Export.
        Dim dtResult As DataTable = C_Data.Table($"SELECT {strCol} FROM {strFrom} WHERE {C_Gen.GetFrom(C_Gen.TypGen(NodeTag), 0, "")}.ID IN (SELECT ID FROM tmp_Export WHERE ID_USERS = {C_SharedData.ID_User}) ORDER BY {strColID}")

        Dim csv As StringBuilder = New StringBuilder()

        Dim separator As String = ";"
        Dim group As String = """"
        Dim breakline As String = Environment.NewLine

        ' Each listed type writes a two-field header and a time-stamped file name; any other type
        ' writes no header, yet the line break below still follows.
        Select Case ExportTyp

            Case "EXPORTADRKAUFCSV"

                strFileName = "Kaufer_" & DateTime.Now.ToString("yyyyMMdd_HHmmss") & ".txt"
                csv.Append("MobileForst" & separator & "Käufer")

            Case "EXPORTADRVERKAUFCSV"

                csv.Append("MobileForst" & separator & "Verkäufer")
                strFileName = "Verkaufer_" & DateTime.Now.ToString("yyyyMMdd_HHmmss") & ".txt"

            Case "EXPORTADRRUCKERCSV"

                csv.Append("MobileForst" & separator & "Rücker")
                strFileName = "Rucker_" & DateTime.Now.ToString("yyyyMMdd_HHmmss") & ".txt"

            Case "EXPORTADRUNTERNEHMERCSV"

                csv.Append("MobileForst" & separator & "Unternehmer")
                strFileName = "Unternehmer_" & DateTime.Now.ToString("yyyyMMdd_HHmmss") & ".txt"

        End Select


        csv.Append(breakline)
        For Each dr As DataRow In dtResult.Rows
            For Each dc As DataColumn In dtResult.Columns
                ' Values are joined with the separator, with none after the last column; a DBNull
                ' field gives an empty string through ToString.
                csv.Append(wrapValue(dr(dc).ToString(), group, separator) & IIf(dc.Ordinal < dtResult.Columns.Count - 1, separator, ""))
            Next
            csv.Append(breakline)
        Next

        ' Closed before the save dialog so the wait cursor does not cover it.
        WaitCursor.Close()

        Dim strFile As String = ""
        Dim dlg As SaveFileDialog
        dlg = New SaveFileDialog
        dlg.FileName = strFileName
        dlg.Filter = "Txt Datei|*.txt"
        dlg.InitialDirectory = strPath
        ' Cancelling leaves strFile empty, which skips both the FTP step and the closing message.
        If dlg.ShowDialog = DialogResult.OK Then
            strFile = dlg.FileName
            Try
                Using sw As StreamWriter = New StreamWriter(strFile)
                    sw.Write(csv.ToString())
                End Using
            Catch ex As Exception
                WaitCursor.Close()
                ' The braces carry the file name and the error text into the message.
                C_MssgBox.Meldung($"FE-GL-45{{{strFile}}}{{{ex.Message}}}", ucMssgBoxTyp.PromoteError, "", "")
                Exit Sub
            End Try
        End If

        Dim bOK As Boolean

        If Not strFile = "" Then
            ' Only FTP entries for all users (ID_USERS null), not disabled, with URL, user name
            ' and password, qualify; the flags default to 0 when null.
            dtResult = C_Data.Table($" SELECT ID, URL_PATH, USERNAME, PASSWORD, EINST_FTP.DIRECTORY , ISNULL(EINST_FTP.USE_SSL,0) AS USE_SSL , ISNULL(EINST_FTP.PASSIVE_MODE,0) AS PASSIVE_MODE , ISNULL(EINST_FTP.USE_SFTP,0) AS USE_SFTP   FROM EINST_FTP WHERE ID_USERS IS NULL  AND ISNULL(UNZULASSIG,0) = 0 AND PROPERTY_NAME ='ADR_EXPORT_CSV' AND USERNAME IS NOT NULL AND PASSWORD IS NOT NULL AND URL_PATH IS NOT NULL   ")

            bOK = False


            ' With no qualifying entry bOK stays False and only the local-file message appears.
            If dtResult.Rows.Count > 0 Then


                SplashScreenManager.ShowForm(Me, GetType(ValvaLia.WaitForm), True, True, False)
                SplashScreenManager.Default.SetWaitFormCaption(ColString("311"))
                SplashScreenManager.Default.SetWaitFormDescription(ColString("2003"))


                ' Only the first qualifying row is used; environment variables in the URL are
                ' expanded first.
                Dim fServer As FtpClient = New FtpClient(
                             c_format.PathEnviroVariables(dtResult.Rows(0)("URL_PATH").ToString),
                             dtResult.Rows(0)("USERNAME").ToString,
                             dtResult.Rows(0)("PASSWORD").ToString,
                             CBool(dtResult.Rows(0)("PASSIVE_MODE")))

                fServer.UseSFTP = CBool(dtResult.Rows(0)("USE_SFTP"))

                fServer.UseSsl = CBool(dtResult.Rows(0)("USE_SSL"))

                fServer.DebugMode = (C_XML.IniXmlConfigKey("Debug", C_SharedData.IniFilePath) = "1")

                ' Access is checked before any directory change or upload; every failure from here
                ' closes the splash, reports the client's error and leaves without the closing
                ' message.
                If Not fServer.CheckAccessFTP(C_SharedData.WindowsTempPath) Then
                    SplashScreenManager.CloseForm(False)
                    C_MssgBox.Meldung($"FE-G1-32{{{fServer.ErrorFTP}}}", ucMssgBoxTyp.PromoteError, "", "")
                    Exit Sub
                End If

                If dtResult.Rows(0)("DIRECTORY").ToString <> "" Then
                    If Not fServer.ChangeDirectory(dtResult.Rows(0)("DIRECTORY").ToString) Then
                        SplashScreenManager.CloseForm(False)
                        C_MssgBox.Meldung($"FE-G1-32{{{fServer.ErrorFTP}}}", ucMssgBoxTyp.PromoteError, "", "")
                        Exit Sub
                    End If
                End If

                Dim strFiles(0) As String
                strFiles(0) = strFile

                If Not fServer.UploadFiles(strFiles) Then
                    SplashScreenManager.CloseForm(False)
                    C_MssgBox.Meldung($"FE-G1-32{{{fServer.ErrorFTP}}}", ucMssgBoxTyp.PromoteError, "", "")
                    Exit Sub
                End If

                SplashScreenManager.CloseForm(False)

                bOK = True

                ' After a successful upload the local copy is removed; a failed delete is only
                ' reported, and bOK stays True.
                Try
                    If File.Exists(strFile) Then File.Delete(strFile)
                Catch exTxt As Exception
                    C_MssgBox.ucMssgBox(exTxt.ToString, ucMssgBoxTyp.PromoteError, "", "")
                End Try

            End If

            If Not bOK Then
                C_MssgBox.ucMssgBox($"Export beendet.  [{strFile}]", ucMssgBoxTyp.PromoteInformation, "", "")
            Else
                C_MssgBox.ucMssgBox($"Export to FTP beendet.$  [{strFile}]", ucMssgBoxTyp.PromoteInformation, "", "")
            End If


        End If
    End Sub


    ''' <summary>
    ''' Quotes a value only when it contains the separator, doubling any quote inside it, e.g. a;b"c
    ''' becomes "a;b""c"; a value without the separator is returned unchanged.
    ''' </summary>
    Public Function wrapValue(value As String, group As String, separator As String) As String

        If value.Contains(separator) Then
            If value.Contains(group) Then
                value = value.Replace(group, group + group)
            End If
            value = group & value & group
        End If
        Return value

    End Function

    Private Sub bbiModelle_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiModelle.ItemClick
        Modelle_Show()
    End Sub

    Private Sub Modelle_Show()

        ' bsiModelle.Name holds the current model ID as text; a non-numeric name falls back to 0.
        Dim ID_MODELS As Integer = IIf(IsNumeric(bsiModelle.Name), bsiModelle.Name, 0)
        Dim f As F_ModelsDX = New F_ModelsDX

        Dim strID As String = ""

        ' Joins alID into a comma list, e.g. 3,7,12, for the model dialog.
        For i = 0 To alID.Count - 1
            strID &= IIf(strID = "", "", ",") & alID(i)
        Next
        f.Run(strRelation, strID, ID_MODELS, Nothing)
        f.Dispose()
        ' Reloads the menu after the dialog and reselects the same model ID when it still exists.
        InitModelle(ID_MODELS)
    End Sub

    Private Sub InitModelle(ID_MODELS As Integer)
        Dim dt As DataTable

        ' The first column of the standard-model query is taken as the ID; no row means 0.
        If ID_MODELS = -1 Then
            dt = C_Data.Table(C_Uni.StandardModel(strRelation))
            If dt.Rows.Count > 0 Then
                ID_MODELS = dt.Rows(0).Item(0)
            Else
                ID_MODELS = 0
            End If
            dt = Nothing
        End If

        'Bar-Subitem reinigen {bsiModelle}

        C_Menu.DisposeItems(bsiModelle.ItemLinks, AddressOf Model_Changed)

        ' Handlers are detached before the links are cleared.
        bsiModelle.ItemLinks.Clear()

        ' The first entry has an empty Tag, so choosing it empties alID.
        Dim sbiAdd As DevExpress.XtraBars.BarButtonItem = New DevExpress.XtraBars.BarButtonItem(rc.Manager, ColString("214"))

        AddHandler sbiAdd.ItemClick, AddressOf Model_Changed
        sbiAdd.Tag = ""
        sbiAdd.Name = 0

        Dim ibl As DevExpress.XtraBars.BarItemLink

        ibl = bsiModelle.AddItem(sbiAdd)

        Dim strQuery As String = "wfp_MODELS_REL_SEL"

        Dim dt1 As DataTable

        Dim param() As Microsoft.Data.SqlClient.SqlParameter = {
            C_Data.ParBindInt32("ID_USER", C_SharedData.ID_User),
            C_Data.ParBindInt32("ID_ACL", C_SharedData.ID_ACL),
            C_Data.ParBindNVarCh("RELATION", 70, strRelation)}

        dt1 = C_Data.Table(strQuery, param)

        For i = 0 To dt1.Rows.Count - 1 Step 1

            sbiAdd = New DevExpress.XtraBars.BarButtonItem(rc.Manager, dt1.Rows(i)("NAME").ToString)
            sbiAdd.Tag = dt1.Rows(i)("MODEL").ToString
            sbiAdd.Name = dt1.Rows(i)("ID").ToString

            ' ibl keeps the first entry unless a row's ID matches, in which case that row's link
            ' becomes the initial selection.
            If dt1.Rows(i)("ID").ToString = ID_MODELS.ToString Then
                ibl = bsiModelle.AddItem(sbiAdd)
            Else
                bsiModelle.AddItem(sbiAdd)
            End If

            AddHandler sbiAdd.ItemClick, AddressOf Model_Changed
        Next
        dt1 = Nothing

        ' Passing Nothing for e makes Model_Changed read the item from the link given as sender.
        Model_Changed(ibl, Nothing)

    End Sub

    Private Sub Model_Changed(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs)

        ' e is Nothing only for the call from InitModelle, where sender is a BarItemLink; menu
        ' clicks deliver the item through e.
        If e Is Nothing Then
            bsiModelle.Caption = sender.Item.Caption
            bsiModelle.Tag = sender.Item.Tag
            bsiModelle.Name = sender.Item.Name
        Else
            bsiModelle.Caption = e.Item.Caption
            bsiModelle.Tag = e.Item.Tag
            bsiModelle.Name = e.Item.Name
        End If

        ' A new list replaces the old one; empty parts of the Tag are skipped, e.g. "5,,9," gives
        ' 5 and 9.
        alID = New ArrayList

        Dim strID() As String = Split(bsiModelle.Tag, ",")

        For i = 0 To UBound(strID)
            If Not strID(i) = "" Then
                alID.Add(strID(i))
            End If
        Next

        RefreshGrid()

    End Sub
End Class
