' Handles the import-file part of the main ribbon form: reading selected files through the import
' routine that matches the selected tree node, opening a single file, checking the node's import
' folder, and taking files dropped onto the file list. tlSelNodeKey is the shared switch, and the
' handlers for reading, folder checking and dropping read it to choose the import call, the path
' column in USERS (or the PFAD_CIM_IMP option for IMPORTCIM) and the allowed extensions. The
' grid's selected rows supply the ID column, joined with commas, as the input for the import calls
' and as the path for opening. A drop passes gcLV_DragEnter first, which sets the effect, then
' gcLV_DragDrop copies files at once or hands a right-drag to ClickHandler through a context menu;
' RefreshListView reloads the list after files change.
#Region "Imports"
Imports DevExpress.XtraBars.Docking
Imports DevExpress.XtraBars.Ribbon
Imports System.IO

Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors

Imports LanviVo

Imports ObneZo.c_mdiRun


Imports WfpN = ObneZo.c_NonFormClass
Imports WfpC = LanviVo.C_MssgBox
Imports WfpL = WfpLocCore.C_Loc
Imports WfpCC = LanviVo.c_CommCore
Imports WfpGL = CalbeTra.c_GL
Imports WfpD = DorlaVex.C_Data
Imports WfpF = CalbeTra.c_format

Imports WfpS = LanviVo.C_SharedData
Imports WfpCL = LanviVo.C_LVAdHelp
Imports WfpCO = LanviVo.C_Optionen

Imports WfpCG = JalviVia.C_PrintXtra
Imports WfpCX = JalviVia.c_Frm


#End Region ' Imports

Partial Public Class F_Main_Ribb
  Inherits RibbonForm

#Region "Fields"

#End Region 'Fields

  ''' <summary>
  ''' Builds a comma-separated list of the distinct IDs of the selected rows and hands it to the
  ''' import that matches the selected node.
  ''' </summary>
  Private Sub bbiEinlesen_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiEinlesen.ItemClick
    Dim oImportOK As Boolean
    Dim oValue As String = ""

    For lpCount As Integer = 0 To gvMain.SelectedRowsCount - 1
      If gvMain.GetSelectedRows()(lpCount) >= 0 Then
        ' Both sides are wrapped in commas so only whole IDs match, e.g. ID 12 is still added to
        ' "112" because ",12," is not found in ",112,".
        If InStr($",{oValue},", $",{gvMain.GetDataRow(gvMain.GetSelectedRows()(lpCount))("ID")},") = 0 Then
          oValue = oValue & IIf(oValue = "", "", ",") & gvMain.GetDataRow(gvMain.GetSelectedRows()(lpCount))("ID")
        End If
      End If
    Next lpCount

    ' "-1" is the file list's placeholder row when no file is there (as bbiOffnen reads it): nothing selected.
    If oValue <> "" AndAlso oValue <> "-1" Then
      ' IMPELDAT has no action here, so reading does nothing for that node.
      Select Case tlSelNodeKey()
        Case "IMPELDAT"
        Case "IMPORTFHP" : Call c_mdiRun.RunF_Import_JALVEVIA(Me, oValue)
        Case "IMPORTNGDATEI"
          'MOBIL-Import nach ImportErgebnis-Form verschoben
          If gvMain.SelectedRowsCount = 1 Then
            Call c_mdiRun.RunF_Import_NG_mobile(Me, oValue)
          Else
            Call Import(True)
          End If
        Case "IMPORTWFP"
          '13.11.2024: Einlesen mit IMPORT-Funktion analog IMPORTNGDATEI (mit Admin)
          If gvMain.SelectedRowsCount = 1 Then
            Call c_mdiRun.RunF_Import_WFP(Me, oValue)
          Else
            Call Import(True)
          End If

        Case "IMPORTVERTRAG"
          If gvMain.SelectedRowsCount = 1 Then
            ' oImportOK starts as False and is read after the call, so the list is refreshed only
            ' if the import sets it.
            Call c_mdiRun.RunF_Import_Vertrag(Me, oValue, oImportOK)
            If oImportOK Then bbiAktualisieren.PerformClick()
          Else
            Call Import(True)
          End If
        Case "STEHIMPAPR"
          ' C_Steh.Import and C_CIM.ImportCIM_Frachtbriefe report success as a Boolean, and only
          ' then is the list reloaded.
          If C_Steh.Import(Me, oValue) Then bbiAktualisieren.PerformClick()
        Case "IMPORTCIM"
          If C_CIM.ImportCIM_Frachtbriefe(oValue) Then Call RefreshListView("")
      End Select
    Else
      ' Shown when no row is selected or only the placeholder row is.
      C_MssgBox.Meldung("FE-GL-01", ucMssgBoxTyp.Critical)
    End If
  End Sub


  ''' <summary>
  ''' Opens the selected file; the ID column is used directly as the file path.
  ''' </summary>
  Private Sub bbiOffnen_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiOffnen.ItemClick
    Dim oValue As String = ""
    Dim oFileName As String = ""

    For lpCount As Integer = 0 To gvMain.SelectedRowsCount - 1
      If gvMain.GetSelectedRows()(lpCount) >= 0 Then
        If InStr($",{oValue},", $",{gvMain.GetDataRow(gvMain.GetSelectedRows()(lpCount))("ID")},") = 0 Then
          oValue = oValue & IIf(oValue = "", "", ",") & gvMain.GetDataRow(gvMain.GetSelectedRows()(lpCount))("ID")
        End If
      End If
    Next lpCount

    ' With several rows selected, oValue holds a comma-joined list, which File.Exists treats as
    ' one path, so the missing-file message is shown.
    If oValue = "-1" Then
      C_MssgBox.Meldung("FE-GL-01", ucMssgBoxTyp.Critical)
      Exit Sub
    ElseIf Not File.Exists(oValue) Then
      C_MssgBox.Meldung("FE-G1-27", ucMssgBoxTyp.Critical)
      Exit Sub
    End If

    oFileName = oValue

    Try
      '13.10.2022: Fehler:
      ' Prozess kann nicht auf Datei ..., weil sie durch einen anderen Prozess verwendet wird..."
      WfpCG.OpenFile(oFileName)
    Catch ex As Exception
      ' The two brace groups carry the file name and the full exception text into the message.
      C_MssgBox.Meldung("FE-GL-66{" & oFileName & "}" & "{" & vbNewLine & ex.ToString & "}", ucMssgBoxTyp.Critical)
    End Try

  End Sub


#Region "ValidDirectory"


  ''' <summary>
  ''' Returns whether the import folder of the selected node is usable, creating folders where
  ''' needed; pMessage False suppresses every message box so the check can run silently.
  ''' </summary>
  Private Function testFiles(pMessage As Boolean)
    Dim oResult As Boolean
    Dim oPath As String
    Dim oActNode As String = tlSelNodeKey
    ' Loads the localized texts whose keys are used below to name the missing path setting per
    ' node.
    Dim oMessage As Collection = WfpL.LoadColString(0, "1422,1423,1424,1425,3652,5181")

    Select Case oActNode
      Case "STEHIMPAPR"
        ' The path is taken from the first column of the first row of the current user's USERS
        ' record.
        oPath = WfpD.Table("SELECT PFAD_STEH FROM USERS WHERE ID = " & WfpS.ID_User).Rows(0)(0).ToString
      Case "IMPELDAT"
        oPath = WfpD.Table("SELECT PFAD_ELDAT FROM USERS WHERE ID = " & WfpS.ID_User).Rows(0)(0).ToString
      Case "IMPORTFHP"
        oPath = WfpD.Table("SELECT PFAD_JALVEVIA FROM USERS WHERE ID = " & WfpS.ID_User).Rows(0)(0).ToString
      Case "IMPORTNGDATEI"
        oPath = WfpD.Table("SELECT PFAD_MOBILNG FROM USERS WHERE ID = " & WfpS.ID_User).Rows(0)(0).ToString
      Case "IMPORTWFP"
        oPath = WfpD.Table("SELECT PFAD_WFP FROM USERS WHERE ID = " & WfpS.ID_User).Rows(0)(0).ToString
      Case "IMPORTVERTRAG"
        oPath = WfpD.Table("SELECT PFAD_VERTRAG FROM USERS WHERE ID = " & WfpS.ID_User).Rows(0)(0).ToString
      Case "IMPORTCIM"
        oPath = WfpCO.GetText("PFAD_CIM_IMP")
      Case Else
        ' Nodes without an import folder fail at once, before any path is read.
        testFiles = False
        Exit Function
    End Select

    ' Expands environment variables in the stored path before it is checked or created.
    oPath = CalbeTra.c_format.PathEnviroVariables(oPath, True)

    ' The STEH folder is only required to exist itself; no importiert or abgewiesen subfolders are
    ' made for it.
    If oActNode = "STEHIMPAPR" Then
      '24.07.2023: jedes IMPORTSTEH soll in einem neuen Path importiert werden,
      'um ein Bearbeiten der Handling-Unit zu ermoeglichen
      If Not Directory.Exists(oPath) Then
        Try
          Directory.CreateDirectory(oPath)
          oResult = True
        Catch ex As Exception
          If pMessage Then Call C_MssgBox.ucMssgBox("Fehler: " & vbNewLine & vbNewLine & _
                                                    "Path: " & oPath.ToString & vbNewLine & vbNewLine & _
                                                    ex.Message, ucMssgBoxTyp.Critical)
          If pMessage Then C_MssgBox.Meldung("FE-SH-02{" & oPath & "}", ucMssgBoxTyp.Critical)
          oResult = False
        End Try
      Else
        oResult = True
      End If

    Else
      ' Adds a trailing backslash so subfolder names can be appended, e.g. "C:\Imp" (last
      ' backslash at 3, length 6) becomes "C:\Imp\", while "C:\Imp\" stays as it is.
      If (oPath <> "") AndAlso (InStrRev(oPath, "\") <> Len(oPath)) Then oPath &= "\"

      If oPath = "" Then
        If pMessage Then
          Select Case oActNode
            Case "IMPELDAT" : C_MssgBox.Meldung("FE-G1-24{" & oMessage("1422") & "}", ucMssgBoxTyp.Critical)
            Case "IMPORTFHP" : C_MssgBox.Meldung("FE-G1-24{" & oMessage("1423") & "}", ucMssgBoxTyp.Critical)
            Case "IMPORTNGDATEI" : C_MssgBox.Meldung("FE-G1-24{" & oMessage("1424") & "}", ucMssgBoxTyp.Critical)
            Case "IMPORTWFP" : C_MssgBox.Meldung("FE-G1-24{" & oMessage("1425") & "}", ucMssgBoxTyp.Critical)
            Case "IMPORTVERTRAG" : C_MssgBox.Meldung("FE-G1-24{" & oMessage("5181") & "}", ucMssgBoxTyp.Critical)
            Case "IMPORTCIM" : C_MssgBox.Meldung("FE-G1-24{" & oMessage("3652") & "}", ucMssgBoxTyp.Critical)
          End Select
        End If
        oResult = False
      ElseIf Not Directory.Exists(oPath & "importiert") Or Not Directory.Exists(oPath & "abgewiesen") Then
        Try
          Directory.CreateDirectory(oPath & "importiert")
          Directory.CreateDirectory(oPath & "abgewiesen")
          If oActNode = "IMPORTNGDATEI" Then Directory.CreateDirectory(oPath & "automatischeProtokoll")
          oResult = True
        Catch ex As Exception
          If pMessage Then Call C_MssgBox.ucMssgBox("Fehler: " & vbNewLine & vbNewLine & _
                                                    "Path: " & oPath & vbNewLine & vbNewLine & _
                                                    ex.Message, ucMssgBoxTyp.Critical)
          ' The message lists only those folders that still do not exist after the failed attempt.
          If pMessage Then C_MssgBox.Meldung("FE-GL-58{" & IIf(Not Directory.Exists(oPath & "importiert"), vbNewLine & oPath & "importiert", "") & _
                                                    IIf(Not Directory.Exists(oPath & "abgewiesen"), vbNewLine & oPath & "abgewiesen", "") & _
                                                    IIf(oActNode = "IMPORTNGDATEI" And Not Directory.Exists(oPath & "automatischeProtokoll"), vbNewLine & oPath & "automatischeProtokoll", "") & "}", ucMssgBoxTyp.Critical)
          oResult = False
        End Try
      Else
        oResult = True
      End If

    End If


    Return oResult
  End Function
#End Region 'ValidDirectory 

#Region "GridView Handles"


  '07.06.2021: Mit Dragdrop können Dateien aus dem Explorer in die MainForm gezogen werden
  Private Sub gcLV_DragDrop(sender As Object, e As System.Windows.Forms.DragEventArgs) _
      Handles gcLV.DragDrop
    ' Acts only on the Copy or Move effect set by gcLV_DragEnter; a refused drop has the effect
    ' None and is ignored.
    Select Case e.Effect
      Case DragDropEffects.Copy, DragDropEffects.Move

        Dim oPath As String = ""
        Dim oActNode As String = tlSelNodeKey
        ' Same node-to-folder mapping as testFiles, but the folder is neither checked nor created
        ' here.
        Select Case oActNode

          Case "STEHIMPAPR" : oPath = WfpD.Table("SELECT PFAD_STEH FROM USERS WHERE ID = " & WfpS.ID_User).Rows(0)(0).ToString
          Case "IMPELDAT" : oPath = WfpD.Table("SELECT PFAD_ELDAT FROM USERS WHERE ID = " & WfpS.ID_User).Rows(0)(0).ToString
          Case "IMPORTFHP" : oPath = WfpD.Table("SELECT PFAD_JALVEVIA FROM USERS WHERE ID = " & WfpS.ID_User).Rows(0)(0).ToString
          Case "IMPORTNGDATEI" : oPath = WfpD.Table("SELECT PFAD_MOBILNG FROM USERS WHERE ID = " & WfpS.ID_User).Rows(0)(0).ToString
          Case "IMPORTWFP" : oPath = WfpD.Table("SELECT PFAD_WFP FROM USERS WHERE ID = " & WfpS.ID_User).Rows(0)(0).ToString
          Case "IMPORTVERTRAG" : oPath = WfpD.Table("SELECT PFAD_VERTRAG FROM USERS WHERE ID = " & WfpS.ID_User).Rows(0)(0).ToString
          Case "IMPORTCIM" : oPath = WfpCO.GetText("PFAD_CIM_IMP")

        End Select
        ' Expands environment variables so the target folder matches the one testFiles uses.
        oPath = WfpF.PathEnviroVariables(oPath)


        Dim allFiles() As String = CType(e.Data.GetData(DataFormats.FileDrop), String())
        Dim oMoveFiles As String = ""
        For Each sourceFileName As String In allFiles
          Dim destFileName As String = System.IO.Path.Combine(oPath, System.IO.Path.GetFileName(sourceFileName))
          ' A file dropped onto its own folder is skipped, compared by full path ignoring case.
          If String.Equals(System.IO.Path.GetFullPath(sourceFileName), System.IO.Path.GetFullPath(destFileName), StringComparison.OrdinalIgnoreCase) Then Continue For
          ' File.Copy and File.Move are called without overwrite, so an existing target is deleted
          ' first. If the delete fails, this file is skipped and the rest of the drop goes on.
          ' For a right-drag, ClickHandler deletes it only after the user picks an entry.
          If e.Effect = DragDropEffects.Copy AndAlso System.IO.File.Exists(destFileName) Then
            Try
              System.IO.File.Delete(destFileName)
            Catch ex As Exception
              Call C_MssgBox.ucMssgBox("Fehler: " & vbNewLine & vbNewLine & _
                                       "Path: " & destFileName.ToString & vbNewLine & vbNewLine & _
                                       ex.Message, ucMssgBoxTyp.Critical)
              destFileName = ""
            End Try
          End If
          If destFileName <> "" Then
            ' Move never moves the file straight away. All dropped files share one menu, and
            ' ClickHandler copies or moves them only after the user picks an entry.
            If e.Effect = DragDropEffects.Move Then
              ' Verschieben soll funktionieren in der Form: Die Datei soll in Import bleiben, wenn sie verarbeitet wird.
              ' In importiert und abgewiesen soll die Datei fehlen. Solange alle Importformen die Datei löschen,
              ' müssen wir Dragdrop Move über ein Kontextmenü und Move/Copy selber regeln

              oMoveFiles &= IIf(oMoveFiles = "", "", vbLf) & sourceFileName & vbTab & destFileName

            Else ' e.Effect = DragDropEffects.Copy
              System.IO.File.Copy(sourceFileName, destFileName)
              ' The list is reloaded after each copied file, not once after the loop.
              Call RefreshListView("")
            End If
          End If
        Next

        ' Only a right-drag fills oMoveFiles, so the menu appears only for that case.
        If oMoveFiles <> "" Then
          Dim mnu As New ContextMenuStrip
          With mnu.Items
            Dim itm As New ToolStripMenuItem
            With itm
              .Text = "Ausschneiden$"
              .Name = "MOVE"
              ' Tab and line feed cannot occur in a Windows path, so they safely separate source,
              ' target and files for the Split in ClickHandler.
              .Tag = oMoveFiles
            End With
            .Add(itm)
            itm = New ToolStripMenuItem
            With itm
              .Text = "Kopieren$"
              .Name = "COPY"
              .Tag = oMoveFiles
            End With
            .Add(itm)
          End With

          mnu.RenderMode = ToolStripRenderMode.System
          AddHandler mnu.ItemClicked, AddressOf ClickHandler
          ' Disposal is queued with BeginInvoke so the menu is not disposed while its own Closed
          ' event is still running.
          AddHandler mnu.Closed, Sub(s, a) Me.BeginInvoke(New Action(Sub() CType(s, ContextMenuStrip).Dispose()))
          ' DragEventArgs gives screen coordinates, which is what this Show overload expects, so
          ' the menu opens at the drop point.
          mnu.Show(e.X, e.Y)
        End If

    End Select

  End Sub

  '07.10.2022: Context herausfinden für "Drag und Drop als Auswahl verschieben/kopieren oder verknüüpfen" (verschieben/kopieren)
  Sub ClickHandler(sender As System.Object, e As ToolStripItemClickedEventArgs)

    ' Runs the copy or move for every pair stored in the clicked item's Tag, then reloads the list
    ' once.
    Dim sAll As String
    Dim all() As String

    Select Case e.ClickedItem.Name
      Case "COPY", "MOVE"
        sAll = e.ClickedItem.Tag.ToString
        For Each sPair As String In sAll.Split(vbLf)
          all = sPair.Split(vbTab)
          ' Copy and Move do not overwrite, so an existing target is removed first.
          If System.IO.File.Exists(all(1)) Then System.IO.File.Delete(all(1))
          If e.ClickedItem.Name = "MOVE" Then
            System.IO.File.Move(all(0), all(1))
          Else
            System.IO.File.Copy(all(0), all(1))
          End If
        Next
        Call RefreshListView("")
    End Select
  End Sub

  Private Sub gcLV_DragEnter(sender As Object, e As System.Windows.Forms.DragEventArgs) _
      Handles gcLV.DragEnter
    ' Decides whether a drop is allowed: every dragged file must carry an extension listed for the
    ' selected node, otherwise the whole drop is refused.
    If e.Data.GetDataPresent(DataFormats.FileDrop) Then
      Dim oExtension As String = ""
      Dim oActNode As String = tlSelNodeKey
      Select Case oActNode
        Case "STEHIMPAPR", "IMPORTWFP"
          oExtension = "WFP"
        Case "IMPELDAT"
          oExtension = "XML,ELDAT"
        Case "IMPORTFHP", "IMPORTNGDATEI", "IMPORTCIM", "IMPORTVERTRAG"
          oExtension = "XML"
      End Select

      Dim bAllowed As Boolean = True
      ' For a node not listed above oExtension stays empty, the list holds only "", and no real
      ' extension equals ".", so every drop there is refused.
      Dim oAllowedExt() As String = oExtension.Split(","c)
      For Each sourceFileName As String In CType(e.Data.GetData(DataFormats.FileDrop), String())
        Dim oFileExt As String = System.IO.Path.GetExtension(sourceFileName).ToString
        If Not oAllowedExt.Any(Function(ext) oFileExt.Equals("." & ext, StringComparison.CurrentCultureIgnoreCase)) Then
          bAllowed = False
        End If
      Next


      If Not bAllowed Then
        e.Effect = DragDropEffects.None
      Else
        ' KeyState 2 means the right mouse button alone, which selects Move; a left drag (1) or a
        ' right drag with Shift (2+4=6) gives Copy.
        If e.KeyState = 2 Then e.Effect = DragDropEffects.Move Else e.Effect = DragDropEffects.Copy
      End If
    End If

  End Sub

  Private Sub gcLV_ProcessGridKey(sender As Object, e As System.Windows.Forms.KeyEventArgs) _
      Handles gcLV.ProcessGridKey

    ' Negative row handles belong to group and other special rows, so Enter and Delete act only on
    ' a focused data row and otherwise reach the grid unchanged.
    If gvMain.FocusedRowHandle >= 0 Then
      If e.KeyCode = Keys.Enter Then
        e.Handled = True
        bbiBearbeiten.PerformClick()
      ElseIf e.KeyCode = Keys.Delete Then
        e.Handled = True
        bbiLoschen.PerformClick()
      End If
    End If


  End Sub

#End Region 'GridView Handles


End Class
