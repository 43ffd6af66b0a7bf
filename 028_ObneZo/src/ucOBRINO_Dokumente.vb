' Keeps a grid of file attachments for one header record, stored in one of three tables chosen by
' the type code: "VV", "AA", or any other value. Run must come first, because it sets the header
' id, the type code and the column captions that every other method reads. DocNeu reads the chosen
' files into byte arrays and inserts them, and DocLoschen deletes the focused row inside a
' transaction; both then reload the grid through RefreshGrid. DocOpen writes the focused row's
' bytes to the temp folder and opens the copy, and focus changes show a preview.
Option Explicit On
Public Class ucOBRINO_Dokumente
    ''' <summary>
    ''' Uses header id 0, so the grid loads rows stored under id 0 and DocNeu refuses to add files
    ''' until Id_Kopf is set.
    ''' </summary>
    Public Sub Run(ByVal pTYP As String)
        Run(0, pTYP)
    End Sub


    Public Sub Run(ByVal pIdKopf As Integer, ByVal pTyp As String)
        _Id_Kopf = pIdKopf
        strTyp = pTyp
        ' Loads the captions keyed "62" and "1111". This must happen before RefreshGrid, which
        ' indexes ColString by those keys.
        ColString = MidetorLocCore.C_Loc.LoadColString(0, "62,1111", "")
        RefreshGrid()
    End Sub
    Public Sub DocNeu()
        Dim intPos As Integer
        ' Attachments need a parent header, so a zero id stops the method before any file dialog
        ' opens.
        If Id_Kopf = 0 Then
            LanviVo.C_MssgBox.Meldung("FE-GL-01", LanviVo.ucMssgBoxTyp.Critical, "", "")
            Exit Sub
        End If
        Dim objOpenFileDialog As OpenFileDialog


        objOpenFileDialog = New OpenFileDialog
        objOpenFileDialog.Multiselect = True
        If objOpenFileDialog.ShowDialog = DialogResult.OK Then
            For i As Integer = 0 To objOpenFileDialog.FileNames.Length - 1
                Dim fileInf As New System.IO.FileInfo(objOpenFileDialog.FileNames(i))
                Dim file As String = fileInf.FullName
                Dim s As New IO.FileStream(file, IO.FileMode.Open, IO.FileAccess.Read)
                Dim tabBuffer() As Byte
                Try
                    ' ReDim takes the upper bound, so a 10-byte file gives an 11-element array
                    ' whose last byte stays zero. DocOpen later writes only UBound bytes, so the
                    ' copy is 10 bytes again.
                    ReDim tabBuffer(CInt(s.Length))
                    ' ReadExactly throws if the stream ends early, and the Finally block still
                    ' closes the file.
                    s.ReadExactly(tabBuffer, 0, CInt(s.Length))
                Finally
                    s.Close()
                End Try
                Dim strTable As String
                Dim strField1 As String = "ID_OBRINO_KOPF"

                ' The "AA" table links to its header through a different foreign-key column, so
                ' both the table and strField1 change.
                Select Case strTyp
                    Case "VV"
                        strTable = "OBRINO_VOLLZUG_ANHANGE"


                    Case "AA"
                        strTable = "OBRINO_AA_ANHANGE"
                        strField1 = "ID_OBRINO_AA_KOPF"
                    Case Else
                        strTable = "OBRINO_KOPF_ANHANGE"

                End Select


                ' Table and column names and both ids are concatenated into the SQL text, while
                ' the file name and its bytes go in as parameters.
                DorlaVex.C_Data.ExecuteSQL("INSERT INTO " & strTable &
                                           " (" & strField1 & ",ID_USERS, DOKUMENT, DOKUMENT_FILE) OUTPUT INSERTED.ID " &
                                           " VALUES(" & Id_Kopf & "," & LanviVo.C_SharedData.ID_User &
                                                   ", @DOKUMENT," &
                                                   " @DOKUMENT_FILE)",
                                                   DorlaVex.C_Data.ParBindVarBinary("DOKUMENT_FILE", tabBuffer),
                                                   New Microsoft.Data.SqlClient.SqlParameter("@DOKUMENT", fileInf.Name.ToString))
                ' The grid is reloaded only once, after the last file. Focus then moves to the
                ' first row whose DOKUMENT text matches that last file's name, searching from row
                ' 0.
                If i = objOpenFileDialog.FileNames.Length - 1 Then
                    RefreshGrid()
                    intPos = gvDoc.LocateByDisplayText(intPos, gvDoc.Columns("DOKUMENT"), fileInf.Name)
                    ' LocateByDisplayText returns Integer.MinValue when no row matches, and in
                    ' that case the focus is left unchanged.
                    If intPos <> Integer.MinValue Then
                        gvDoc.FocusedRowHandle = intPos
                    End If
                End If
            Next

        End If
    End Sub
    Public Sub DocOpen()
        ' A negative row handle means no data row is focused.
        If gvDoc.FocusedRowHandle < 0 Then
            LanviVo.C_MssgBox.Meldung("FE-GL-01", LanviVo.ucMssgBoxTyp.Critical, "", "")
            Exit Sub
        End If

        Dim strDir As String = LanviVo.C_SharedData.WindowsTempPath

        'Verzeichnis prüfen                     
        If strDir = "" Or Not System.IO.Directory.Exists(strDir) Then
            LanviVo.C_MssgBox.Meldung("FE-GL-47{" & strDir & "}", LanviVo.ucMssgBoxTyp.Critical, "", "")
            Exit Sub
        End If
        'Pfad anpassen
        If Strings.Right(strDir, 1) = "\" Then
            ' Removes a single trailing backslash before the folder is combined with the stored
            ' document name.
            strDir = strDir.Substring(0, strDir.Length - 1)
        End If
        Dim ImageBt() As Byte = gvDoc.GetDataRow(gvDoc.FocusedRowHandle)("DOKUMENT_FILE")
        If Not ImageBt Is Nothing Then
            ' The temp copy takes the stored document name, so an earlier copy with the same name
            ' is deleted and overwritten.
            Dim FullPgName As String = System.IO.Path.Combine(strDir, gvDoc.GetDataRow(gvDoc.FocusedRowHandle)("DOKUMENT").ToString)
            Try
                If System.IO.File.Exists(FullPgName) Then System.IO.File.Delete(FullPgName)
                Dim nextstream As New IO.FileStream(FullPgName, IO.FileMode.Create, IO.FileAccess.Write)
                nextstream.Write(ImageBt, 0, UBound(ImageBt))
                nextstream.Close()
                JalviVia.C_PrintXtra.OpenFile(FullPgName)
            Catch ex As Exception
                ' A failure while deleting, writing or opening the file is reported with the path
                ' and the full exception text.
                LanviVo.C_MssgBox.Meldung("FE-GL-66{" & FullPgName & "}{" & vbCrLf & ex.ToString & "}", LanviVo.ucMssgBoxTyp.Critical, "", "")
            End Try
        End If
    End Sub
    Public Sub DocLoschen()
        Dim IDFile As Integer
        Dim strTable As String
        If gvDoc.FocusedRowHandle < 0 Then
            LanviVo.C_MssgBox.Meldung("FE-GL-01", LanviVo.ucMssgBoxTyp.Critical, "", "")
            Exit Sub
        End If
        ' The ID is read before the confirmation prompt, while the focused row is known.
        IDFile = gvDoc.GetDataRow(gvDoc.FocusedRowHandle)("ID")
        Dim cAnswer As MsgBoxResult = LanviVo.C_MssgBox.Meldung("SI-GL-02", LanviVo.ucMssgBoxTyp.YesNo, "", "")
        If cAnswer = MsgBoxResult.Yes Then
            ' If the delete fails, it is rolled back and the method exits before the grid row is
            ' touched.
            DorlaVex.C_Data.BeginTransaction()
            Try
                Select Case strTyp
                    Case "VV"
                        strTable = "OBRINO_VOLLZUG_ANHANGE"
                        DorlaVex.C_Data.ExecuteSQL("DELETE FROM " & strTable & " WHERE ID = " & IDFile)
                    Case "AA"
                        strTable = "OBRINO_AA_ANHANGE"
                        DorlaVex.C_Data.ExecuteSQL("DELETE FROM " & strTable & " WHERE ID = " & IDFile)
                    Case Else
                        strTable = "OBRINO_KOPF_ANHANGE"
                        DorlaVex.C_Data.ExecuteSQL("DELETE FROM " & strTable & " WHERE ID = " & IDFile)
                End Select

                DorlaVex.C_Data.Commit()
            Catch ex As Exception
                LanviVo.C_MssgBox.Meldung("FE-GL-34{" & vbCrLf & ex.Message & "}", LanviVo.ucMssgBoxTyp.Critical, "", "")
                DorlaVex.C_Data.Rollback()
                Exit Sub
            End Try
        End If
        gvDoc.GetFocusedDataRow.Delete()
        System.Windows.Forms.Application.DoEvents()
        ' Reloads the rows from the database, replacing the local table.
        RefreshGrid()
    End Sub
    Public Sub RefreshGrid(Optional selID As Integer = 0)
        Select Case strTyp
            Case "VV"
                ' Appends the id after a literal 0. For example, id 5 gives "=05", which SQL reads
                ' as 5, and id 0 gives "=00".
                gcDoc.DataSource = DorlaVex.C_Data.Table("SELECT ID, DOKUMENT ,DATUM,DOKUMENT_FILE FROM OBRINO_VOLLZUG_ANHANGE where ID_OBRINO_KOPF =0" & Id_Kopf)
            Case "AA"
                gcDoc.DataSource = DorlaVex.C_Data.Table("SELECT ID, DOKUMENT ,DATUM,DOKUMENT_FILE FROM OBRINO_AA_ANHANGE where ID_OBRINO_AA_KOPF =0" & Id_Kopf)
            Case Else
                gcDoc.DataSource = DorlaVex.C_Data.Table("SELECT ID, DOKUMENT ,DATUM,DOKUMENT_FILE FROM OBRINO_KOPF_ANHANGE where ID_OBRINO_KOPF =0" & Id_Kopf)
        End Select


        With gvDoc
            ' Only DOKUMENT and DATUM stay visible. ID and DOKUMENT_FILE are hidden from view and
            ' from the customization form, but they stay in the data for DocOpen, DocLoschen and
            ' the preview.
            For i As Integer = 0 To .Columns.Count - 1
                Select Case .Columns(i).FieldName
                    Case "DOKUMENT"
                        .Columns(i).Caption = ColString("1111")
                    Case "DATUM"
                        .Columns(i).Caption = ColString("62")
                    Case Else
                        .Columns(i).Visible = False
                        .Columns(i).OptionsColumn.ShowInCustomizationForm = False
                End Select
            Next
        End With

        ' Builds the view so its rows exist before the search by ID below.
        gcDoc.ForceInitialize()
        gvDoc.OptionsSelection.EnableAppearanceFocusedCell = False
        If selID <> 0 Then
            Dim intPos As Integer
            intPos = gvDoc.LocateByDisplayText(intPos, gvDoc.Columns("ID"), selID)
            If intPos <> Integer.MinValue Then
                gvDoc.FocusedRowHandle = intPos
            End If

        End If
    End Sub


    ''' <summary>
    ''' Hidden from designer serialization, so the designer never writes a value for it.
    ''' </summary>
    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>
    Public Property Id_Kopf As Integer
        Get
            Return _Id_Kopf
        End Get
        Set(value As Integer)
            _Id_Kopf = value
        End Set
    End Property


    Private strTyp As String
    Private Sub gvDoc_FocusedRowChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles gvDoc.FocusedRowChanged
        ' The row is fetched before the handle is checked, but it is used only when the handle is
        ' a data row.
        Dim row As DataRow = gvDoc.GetDataRow(gvDoc.FocusedRowHandle)
        If gvDoc.FocusedRowHandle < 0 Then
            peDoc.EditValue = Nothing
        Else
            ' Passes the document name and its bytes to ToImage to produce the preview.
            peDoc.EditValue = JalviVia.c_convertFile.ToImage(row("DOKUMENT").ToString, row("DOKUMENT_FILE"))
        End If
        row = Nothing
    End Sub
    Private _Id_Kopf As Integer
    ''' <summary>
    ''' Stays Nothing until Run loads it.
    ''' </summary>
    Private ColString As Collection = Nothing
    ''' <summary>
    ''' A double-click reuses DocOpen, including its check for a focused row.
    ''' </summary>
    Private Sub gvDoc_DoubleClick(sender As Object, e As EventArgs) Handles gvDoc.DoubleClick
        DocOpen()
    End Sub

End Class
