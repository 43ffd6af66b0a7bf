' Manages the documents attached to one geo type object and the form's closing, export and print
' commands. New files are read from disk and inserted into GEO_GTO_DOKUMENTE. Large images may
' first be shrunk into a temporary copy by CheckFileSize, ResizeImage and GetImageFormat. Opening
' a document writes its bytes to the temp folder and records the file in alOpenFile; deleting a
' document removes those records again. On closing, every recorded file whose write time has
' changed can be written back to the database, so alOpenFile is the shared state that links the
' open, delete and close paths.
Imports System.IO
Imports LanviVo.C_SharedData
Imports LanviVo.C_MssgBox
Imports CalbeTra
Imports JalviVia
Imports DorlaVex
Imports LanreToLib
Imports LanviVo
Imports ObraBex
Imports DevExpress.XtraBars
Imports LanreTo
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports System.Drawing.Imaging
Imports JalviVia.C_PrintXtra
Imports CalbeTra.c_format
Imports LanviVo.C_Optionen
Imports LanviVo.C_Position
Imports Microsoft.Data.SqlClient
Imports GMap.NET.WindowsForms
Imports GMap.NET
Imports DorlaVex.C_Data

Partial Public Class F_A_GTO
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm


    ''' <summary>
    ''' A still-enabled save button means there are unsaved edits. After Yes, the save button
    ''' staying enabled is taken as a failed save, and the close is cancelled.
    ''' </summary>
    Private Sub F_A_GeoTypObject_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If bbiSpeichern.Enabled Then
            Select Case C_MsgboxMeldung.Show("SI-GL-22")
                Case MsgBoxResult.Yes
                    bbiSpeichern.PerformClick()
                    If bbiSpeichern.Enabled Then
                        e.Cancel = True
                        Return
                    End If
                Case MsgBoxResult.No
                    bbiAbbrechen.PerformClick()
                Case MsgBoxResult.Cancel
                    e.Cancel = True
                    Return
            End Select
        End If
        ' Grid layout is stored before the temp-file checks, so it is kept even when a locked file
        ' cancels the close.
        SaveFormDX(Me, {gcDoc})

        ' Iterates backwards because entries are removed inside the loop, which shifts the later
        ' indices. Each alOpenFile entry is {temp path, write time text, document ID, source tag}.
        For i As Integer = alOpenFile.Count - 1 To 0 Step -1
            If File.Exists(alOpenFile(i)(0)) Then
                ' A temp file still held open by another program blocks the close entirely, so its
                ' later changes are not lost. The user can close it and try again.
                If C_File.IsFileInUse(alOpenFile(i)(0)) Then
                    Meldung("FE-G1-63", ucMssgBoxTyp.ucmssgboxERROR, "", "")
                    e.Cancel = True
                    Return
                End If
            Else
                ' Entries whose temp file no longer exists are dropped, so the write-back loop
                ' below only sees files that can be read.
                alOpenFile.Remove(alOpenFile(i))
            End If
        Next
        'Prüfen ob geöffnetes Document geändert wurde und wenn ja, speichern
        For i As Integer = alOpenFile.Count - 1 To 0 Step -1
            Dim fi As New FileInfo(alOpenFile(i)(0))
            ' The write time is compared as text at one-second resolution, in the same format used
            ' when the entry was created. A save within the same second as the original write is
            ' therefore not detected as a change.
            If to_string(fi.LastWriteTime, "dd.MM.yyyy HH:mm:ss") <> alOpenFile(i)(1) AndAlso File.Exists(alOpenFile(i)(0)) AndAlso Meldung("SI-GL-06{" & fi.Name & "}", ucMssgBoxTyp.ucmssgboxYESNO, "", "") = MsgBoxResult.Yes Then
                Dim tmpfi As New FileInfo(alOpenFile(i)(0))
                'Spalten Name laut Tabelle  Docnummer(2)
                Select Case alOpenFile(i)(3)
                    Case "GEO_GTO_DOCUMENT"
                        Dim fs As New FileStream(alOpenFile(i)(0), FileMode.Open, FileAccess.Read)
                        Dim Bin((fs.Length)) As Byte
                        fs.ReadExactly(Bin, 0, fs.Length)
                        fs.Close()
                        ExecuteSQL("UPDATE GEO_GTO_DOKUMENTE  SET DOKUMENT_FILE =  @DOKUMENT_FILE WHERE ID =0" & alOpenFile(i)(2), ParBindVarBinary("DOKUMENT_FILE", Bin))
                    Case "GEO_GTO_JOURNAL_DOCUMENT"
                        Dim fs As New FileStream(alOpenFile(i)(0), FileMode.Open, FileAccess.Read)
                        Dim Bin((fs.Length)) As Byte
                        fs.ReadExactly(Bin, 0, fs.Length)
                        fs.Close()
                        ExecuteSQL("UPDATE  GEO_GTO_JOURNAL_DOKUMENTE SET DOKUMENT = @DOKUMENT  WHERE ID =0" & alOpenFile(i)(2), ParBindVarBinary("DOKUMENT", Bin))
                End Select
            End If
        Next
        SaveFormDX(Me, {gcDoc, gcJournal})
        ' Remembers the map provider chosen on this form for the current user, so it can be
        ' restored next time.
        ExecuteSQL("UPDATE USERS SET GMAP_PROVIDER ='" & MapControl.MapProvider.MapTag & "' WHERE ID=" & ID_User)

    End Sub
    ''' <summary>
    ''' Builds a one-row table whose columns mirror the input controls directly inside xsc, so the
    ''' header tab can be exported and printed like a grid. Controls are matched by exact type name,
    ''' so a derived control with another type name is not included.
    ''' </summary>
    Private Function GenerateDatatable() As DataTable
        Dim allControls = From ctrl As Control In Me.xsc.Controls Where ctrl.GetType.Name = "ucHelp" Or ctrl.GetType.Name = "ucNumber" Or ctrl.GetType.Name = "ucText" Or ctrl.GetType.Name = "ucDate" Or ctrl.GetType.Name = "ucRTF" Or ctrl.GetType.Name = "ucCheckbox"
        Dim dtHeaderInfo = New DataTable
        Dim drNew = dtHeaderInfo.NewRow
        dtHeaderInfo.Rows.Add(drNew)
        For Each Ctrl In allControls.ToList
            Select Case Ctrl.GetType.Name
                Case "ucHelp"
                    Dim ucHelp = DirectCast(Ctrl, ucHelp)
                    ' Each ucHelp produces two columns: the short value under the control name and
                    ' the long value under name + "_Lang". For example, a control named hlpTyp
                    ' yields the columns hlpTyp and hlpTyp_Lang.
                    Dim yColumn As DataColumn = dtHeaderInfo.Columns.Add(ucHelp.Name, GetType(String))
                    yColumn.Caption = ucHelp.ValueCaption
                    drNew(yColumn.ColumnName) = ucHelp.Value
                    Dim yColumnLang As DataColumn = dtHeaderInfo.Columns.Add(ucHelp.Name & "_Lang", GetType(String))
                    yColumnLang.Caption = ucHelp.ValueCaption & "-Lang"
                    drNew(yColumnLang.ColumnName) = ucHelp.ValueLong
                Case "ucNumber"
                    Dim ucNumber = DirectCast(Ctrl, ucNumber)
                    Dim yColumn As DataColumn = dtHeaderInfo.Columns.Add(ucNumber.Name, GetType(Decimal))
                    yColumn.Caption = ucNumber.ValueCaption
                    ' An empty number or date is stored as DBNull rather than converted, because
                    ' the typed Decimal and Date columns cannot hold an empty string.
                    drNew(yColumn.ColumnName) = If(ucNumber.Value = "", DBNull.Value, to_decimal(ucNumber.Value, ucNumber.ValueDecimal))
                Case "ucText"
                    Dim ucText = DirectCast(Ctrl, ucText)
                    Dim yColumn As DataColumn = dtHeaderInfo.Columns.Add(ucText.Name, GetType(String))
                    yColumn.Caption = ucText.ValueCaption
                    drNew(yColumn.ColumnName) = ucText.Value
                Case "ucRTF"
                    Dim ucRTF = DirectCast(Ctrl, ucRTF)
                    Dim yColumn As DataColumn = dtHeaderInfo.Columns.Add(ucRTF.Name, GetType(String))
                    yColumn.Caption = ucRTF.ValueCaption
                    drNew(yColumn.ColumnName) = ucRTF.Value
                Case "ucCheckbox"
                    Dim ucCheckbox = DirectCast(Ctrl, ucCheckbox)
                    Dim yColumn As DataColumn = dtHeaderInfo.Columns.Add(ucCheckbox.Name, GetType(Boolean))
                    yColumn.Caption = ucCheckbox.ValueCaption
                    drNew(yColumn.ColumnName) = ucCheckbox.ValueChecked
                Case "ucDate"
                    Dim ucdate = DirectCast(Ctrl, ucDate)
                    Dim yColumn As DataColumn = dtHeaderInfo.Columns.Add(ucdate.Name, GetType(Date))
                    yColumn.Caption = ucdate.ValueCaption
                    drNew(yColumn.ColumnName) = If(ucdate.Value = "", DBNull.Value, ucdate.ValueDate)
            End Select

        Next
        Return dtHeaderInfo
    End Function



    Private Sub Export_Click(sender As Object, e As ItemClickEventArgs) Handles bbiExportToHTML.ItemClick, bbiExportToXLSX.ItemClick, bbiExportToPDF.ItemClick, bbiExportToText.ItemClick, bbiExportToXLS.ItemClick, bbiExportToRTF.ItemClick, bbiExportToMHT.ItemClick
        ' Only the document, journal and header tabs produce output; on any other selected tab the
        ' click does nothing.
        Select Case xtcGTO.SelectedTabPage.Name
            Case xtpDoc.Name
                c_grid.Export(gcDoc, gvDoc, e.Item)
            Case xtpJournal.Name
                c_grid.Export(gcJournal, gvJournal, e.Item)
            Case xtpKopf.Name
                c_grid.Export(GenerateDatatable, e.Item)
        End Select
    End Sub

    Private Sub bbiPrintPreview_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiPrintPreview.ItemClick
        Select Case xtcGTO.SelectedTabPage.Name
            Case xtpDoc.Name
                DruckPreview(gcDoc, Me.Text, 1)
            Case xtpJournal.Name
                DruckPreview(gcJournal, Me.Text, 1)
            Case xtpKopf.Name
                DruckPreview(GenerateDatatable, Me.Text, 1)
        End Select
    End Sub

    Private Sub rpgExport_CaptionButtonClick(sender As Object, e As DevExpress.XtraBars.Ribbon.RibbonPageGroupEventArgs) Handles rpgExport.CaptionButtonClick
        pmExport.ShowPopup(System.Windows.Forms.Control.MousePosition)
    End Sub

    Private Sub gvGeoTypObject_DoubleClick(sender As Object, e As EventArgs)
        ' Editing starts only when the edit command is both enabled and visible. The mouse
        ' position is hit-tested in grid coordinates, so a double click on a header or on empty
        ' space is ignored.
        If bbiBearbeiten.Enabled And bbiBearbeiten.Visibility = BarItemVisibility.Always Then
            Dim gv As GridView = DirectCast(sender, GridView)
            If gv.CalcHitInfo(gv.GridControl.PointToClient(MousePosition)).InRow Then bbiBearbeiten.PerformClick()
        End If
    End Sub

    Private Sub xtcGTO_Click(sender As Object, e As EventArgs) Handles xtcGTO.Click
        If Not bbiSpeichern.Enabled Then EnableButtons(True)

    End Sub

    Private Sub bbiDocNeu_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiDocNeu.ItemClick
        If ofdDatei.ShowDialog = DialogResult.OK Then
            Dim fi As FileInfo = New FileInfo(ofdDatei.FileName)
            Dim strFilePath As String = fi.FullName

            ' CheckFileSize may replace strFilePath with the path of a resized temporary copy. The
            ' bytes are therefore read from strFilePath, while the stored name still comes from
            ' the original file.
            If CheckFileSize(strFilePath) Then
            Else
                Exit Sub
            End If


            Dim fs As New FileStream(strFilePath, FileMode.Open, FileAccess.Read)
            Dim Bin((fs.Length)) As Byte
            fs.ReadExactly(Bin, 0, fs.Length)
            fs.Close()
            ' The original file name goes into DOKUMENT and the file content goes into
            ' DOKUMENT_FILE, both as parameters.
            ExecuteSQL(
                 "INSERT INTO GEO_GTO_DOKUMENTE " &
                "(GTO_ID, GTO_TABLE_NAME, DOKUMENT, DOKUMENT_FILE) " &
                "VALUES(" & IdGTO & ", '" & TableName & "', @DOKUMENT, @DOKUMENT_FILE)",
                 {ParBindVarBinary("DOKUMENT_FILE", Bin), New SqlParameter("@DOKUMENT", fi.Name.ToString)})

            RefreshDoc(0)

            EnableButtons(True)

        End If

    End Sub
    Private Sub bbiDocOpen_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiDocOpen.ItemClick
        'Pfad laden, Option speichern
        If gvDoc.FocusedRowHandle < 0 Then Exit Sub
        Dim ID As Integer
        ID = CInt(gvDoc.GetDataRow(gvDoc.FocusedRowHandle).Item("ID"))

        Dim strPath As String = WindowsTempPath

        If strPath = "" Or Not Directory.Exists(strPath) Then
            Meldung("FE-GL-47{" & strPath & "}", ucMssgBoxTyp.ucmssgboxERROR, "", "")
            Exit Sub
        End If

        ' A trailing backslash is removed so that joining with "\" below gives exactly one
        ' separator.
        If Strings.Right(strPath, 1) = "\" Then
            strPath = strPath.Substring(0, strPath.Length - 1)
        End If

        Dim getByte() As Byte
        getByte = VarBinaryValue("SELECT DOKUMENT_FILE FROM GEO_GTO_DOKUMENTE WHERE ID = " & ID)

        If Not getByte Is Nothing Then
            Dim dt As DataTable = Table("SELECT DOKUMENT FROM GEO_GTO_DOKUMENTE WHERE ID = " & ID)
            ' Path.GetFileName keeps only the last part of the stored name. The check after it
            ' confirms that the resulting file lands directly in the temp folder and nowhere else.
            Dim strFile As String = strPath & "\" & Path.GetFileName(dt.Rows(0).Item("DOKUMENT").ToString)
            If Not String.Equals(Path.GetDirectoryName(Path.GetFullPath(strFile)), Path.GetFullPath(strPath).TrimEnd("\"c), StringComparison.OrdinalIgnoreCase) Then
                Meldung("FE-GL-66{" & strFile & "}{}", ucMssgBoxTyp.ucmssgboxERROR, "", "")
                Exit Sub
            End If
            Try
                ' An existing temp file with the same name is replaced, so the document always
                ' opens with the current database content.
                If File.Exists(strFile) Then
                    File.Delete(strFile)
                End If
                Dim fs As New FileStream(strFile, FileMode.Create, FileAccess.Write)
                fs.Write(getByte, 0, UBound(getByte))
                fs.Close()

                'temp Table prüfen, Eintrag vorhanden dann löschen
                For i As Integer = alOpenFile.Count - 1 To 0 Step -1
                    If alOpenFile(i)(0) = strFile Then
                        alOpenFile.Remove(alOpenFile(i))
                    End If
                Next
                'temp Table mit ID, LastWriteTime(Filelänge) und Filepfad
                Dim fi As New FileInfo(strFile)
                'Spalten Name laut Tabelle  Docnummer(2)
                alOpenFile.Add(New Object() {strFile, to_string(fi.LastWriteTime, "dd.MM.yyyy HH:mm:ss"), ID, "GEO_GTO_DOCUMENT"})
                OpenFile(strFile)
            Catch ex As Exception
                ' Any failure while writing, recording or launching the file is shown with the
                ' full exception text, and the document stays unopened.
                Meldung("FE-GL-66{" & strFile & "}{" & vbNewLine & ex.ToString & "}", ucMssgBoxTyp.ucmssgboxERROR, "", "")

            End Try


        End If

    End Sub

    Private Sub bbiDocLoschen_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiDocLoschen.ItemClick
        'Delete one Row
        If gvDoc.FocusedRowHandle >= 0 Then
            Dim ID As Integer
            ID = CInt(gvDoc.GetDataRow(gvDoc.FocusedRowHandle).Item("ID"))
            ' The grid row and the open-file entries are removed only after the database delete
            ' succeeded. Dropping the entries keeps the close handler from writing back into a row
            ' that no longer exists.
            If deleteDoc(ID) Then
                gvDoc.GetFocusedDataRow.Delete()
                Application.DoEvents()
                For i As Integer = alOpenFile.Count - 1 To 0 Step -1
                    If alOpenFile(i)(2) = ID AndAlso alOpenFile(i)(3) = "GEO_GTO_DOCUMENT" Then
                        alOpenFile.Remove(alOpenFile(i))
                    End If
                Next
                Refresh()
                EnableButtons(True)
                bolChange = True
            End If
        End If

    End Sub
    ''' <summary>
    ''' Returns True only when the user confirmed and the DELETE committed. A No answer or a failed
    ''' statement, which is rolled back, returns False.
    ''' </summary>
    Private Function deleteDoc(ID As Integer) As Boolean
        deleteDoc = False
        If Meldung("SI-GL-02", ucMssgBoxTyp.ucmssgboxYESNO, "", "") = MsgBoxResult.Yes Then
            BeginTransaction()
            Try
                ExecuteSQL("DELETE FROM GEO_GTO_DOKUMENTE WHERE GEO_GTO_DOKUMENTE.ID = " & ID)
                Commit()
                deleteDoc = True
            Catch ex As Exception
                Meldung("FE-GL-34{" & vbNewLine & ex.Message & "}", ucMssgBoxTyp.ucmssgboxERROR, "", "")
                Rollback()
            End Try
        End If
    End Function

    Private Sub gcDoc_DoubleClick(sender As Object, e As EventArgs) Handles gcDoc.DoubleClick
        bbiDocOpen.PerformClick()
    End Sub

    ''' <summary>
    ''' Returns True when the file may be stored. The size limit in MB comes from MAX_FILE_SIZE; 0
    ''' or a missing value falls back to 20. The size is rounded to one decimal before comparing, so
    ''' with a limit of 20, a 20.04 MB file rounds to 20.0 and passes, while 20.05 MB rounds to 20.1
    ''' and fails.
    ''' </summary>
    Private Function CheckFileSize(ByRef strFilePath As String) As Boolean
        Dim intMaxSize As Integer
        CheckFileSize = False
        intMaxSize = GetNumber("MAX_FILE_SIZE") 'Max.File size öy DB definieren in MB

        If intMaxSize = Nothing Then intMaxSize = 20

        Dim fi As FileInfo = New FileInfo(strFilePath)

        Dim bolImageOK As Boolean = False
        ' Only these extensions can be shrunk. Any other oversized file is rejected outright.
        Select Case fi.Extension.ToLower
            Case ".png", ".jpg", ".bmp", ".tif", ".jpeg", ".gif"
                bolImageOK = True
            Case Else
                bolImageOK = False
        End Select
        'Grössnprüfung File Size
        If Math.Round((fi.Length / 1024 / 1024), 1, MidpointRounding.AwayFromZero) > intMaxSize Then
            If Not bolImageOK Then
                Meldung("FE-GL-89{" & intMaxSize & "}", ucMssgBoxTyp.ucmssgboxERROR, "", "")
            Else
                Try

                    ' The resized copy keeps the original file name in the temp folder and is
                    ' saved in the source image's own format.
                    Dim strFileNewPath As String = WindowsTempPath & fi.Name
                    Using fsImg As New FileStream(strFilePath, FileMode.Open, FileAccess.Read), img As Image = Image.FromStream(fsImg)

                        'Bild verkleinern und in Transfer File speichern
                        'File verkleinern
                        Using imgRes As Image = ResizeImage(img, New Size(2560, 1920), True)
                            imgRes.Save(strFileNewPath, GetImageFormat(img))
                        End Using
                    End Using
                    Dim fiRes As FileInfo = New FileInfo(strFileNewPath)

                    ' Resizing does not guarantee a small enough file, so the copy is measured
                    ' again against the same rounded limit.
                    If Math.Round((fiRes.Length / 1024 / 1024), 1, MidpointRounding.AwayFromZero) > intMaxSize Then
                        Meldung("FE-GL-89{" & intMaxSize & "}", ucMssgBoxTyp.ucmssgboxERROR, "", "")
                        Exit Function
                    Else
                        ' The caller's path now points to the smaller copy, because the parameter
                        ' is ByRef.
                        strFilePath = strFileNewPath
                        Meldung("IN-GL-45", ucMssgBoxTyp.ucmssgboxINFORMATION, "", "")
                        CheckFileSize = True
                    End If
                Catch ex As Exception
                    ' On any error the function returns False, so the caller stores nothing.
                    C_MssgBox.ucMssgBox(strFilePath & vbNewLine & ex.Message, ucMssgBoxTyp.ucmssgboxERROR, "", "")
                End Try
            End If
        Else
            CheckFileSize = True
        End If
    End Function

    ''' <summary>
    ''' Maps the image's RawFormat to the matching static ImageFormat by equality. An image decoded
    ''' from a format outside this list is saved as JPEG.
    ''' </summary>
    Private Function GetImageFormat(ByVal pImg As Image) As ImageFormat

        If pImg.RawFormat.Equals(ImageFormat.Jpeg) Then
            Return ImageFormat.Jpeg
        ElseIf pImg.RawFormat.Equals(ImageFormat.Bmp) Then
            Return ImageFormat.Bmp
        ElseIf pImg.RawFormat.Equals(ImageFormat.Png) Then
            Return ImageFormat.Png
        ElseIf pImg.RawFormat.Equals(ImageFormat.Emf) Then
            Return ImageFormat.Emf
        ElseIf pImg.RawFormat.Equals(ImageFormat.Exif) Then
            Return ImageFormat.Exif
        ElseIf pImg.RawFormat.Equals(ImageFormat.Gif) Then
            Return ImageFormat.Gif
        ElseIf pImg.RawFormat.Equals(ImageFormat.Icon) Then
            Return ImageFormat.Icon
        ElseIf pImg.RawFormat.Equals(ImageFormat.MemoryBmp) Then
            Return ImageFormat.MemoryBmp
        ElseIf pImg.RawFormat.Equals(ImageFormat.Tiff) Then
            Return ImageFormat.Tiff
        End If

        'Default Image Format
        Return ImageFormat.Jpeg

    End Function

    ''' <summary>
    ''' With aspect ratio preserved, both sides are scaled by the smaller of the two target/original
    ''' ratios. For example, 5000x2000 into 2560x1920 gives ratios 0.512 and 0.96, so 0.512 is used
    ''' and the result is 2560x1024. A ratio above 1 enlarges the image.
    ''' </summary>
    Private Function ResizeImage(ByVal pImage As Image, ByVal pSize As Size, Optional ByVal pPreserveAspectRatio As Boolean = True) As Image

        Dim newWidth As Integer
        Dim newHeight As Integer

        If pPreserveAspectRatio Then
            Dim originalWidth As Integer = pImage.Width
            Dim originalHeight As Integer = pImage.Height
            Dim percentWidth As Single = CType(pSize.Width, Single) / CType(originalWidth, Single)
            Dim percentHeight As Single = CType(pSize.Height, Single) / CType(originalHeight, Single)
            Dim percent As Single = If(percentHeight < percentWidth, percentHeight, percentWidth)
            ' CType from Single to Integer rounds to the nearest whole number instead of
            ' truncating.
            newWidth = CType((originalWidth * percent), Integer)
            newHeight = CType((originalHeight * percent), Integer)
        Else
            newWidth = pSize.Width
            newHeight = pSize.Height
        End If

        ' The interpolation mode is copied from a Graphics made on the source image.
        ' Graphics.FromImage throws for indexed-pixel images, in which case the empty Catch leaves
        ' Default in place.
        Dim interpolationM As Drawing2D.InterpolationMode = Drawing2D.InterpolationMode.Default
        Try
            Using grD As Graphics = Graphics.FromImage(pImage) 'Bug: New Win11 -> grD.InterpolationMode ist nicht set for work with PDF?

                interpolationM = grD.InterpolationMode
            End Using

        Catch ex As Exception

        End Try

        Dim newImage As Image = New Bitmap(newWidth, newHeight)

        Using grD As Graphics = Graphics.FromImage(newImage) 'Bug: New Win11 -> grD.InterpolationMode ist not set for work with PDF?
            grD.InterpolationMode = interpolationM
            grD.DrawImage(pImage, 0, 0, newWidth, newHeight)
        End Using

        Return newImage

    End Function

    Private Sub gvDoc_FocusedRowChanged(sender As Object, e As FocusedRowChangedEventArgs) Handles gvDoc.FocusedRowChanged
        ' The data row is only used when the handle is a real row (0 or higher). Otherwise the
        ' preview is cleared, for example when the grid is empty.
        Dim dr As DataRow = gvDoc.GetDataRow(gvDoc.FocusedRowHandle)
        If gvDoc.FocusedRowHandle < 0 Then
            peKopfDoc.EditValue = Nothing
        Else
            ' The picture edit receives the stored file bytes directly, so non-image documents do
            ' not show a picture.
            peKopfDoc.EditValue = dr.Item("DOKUMENT_FILE")
        End If
        dr = Nothing

    End Sub

End Class
