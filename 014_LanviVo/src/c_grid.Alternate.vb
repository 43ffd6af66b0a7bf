' Exports grid contents through C_PrintXtra.ExportTo, either from a grid control with its view or
' from a DataTable. Both overloads first normalise the print temp folder path and stop with an
' error message if the folder is missing.
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports System.IO
Imports DevExpress.XtraBars
Imports JalviVia

Public Class c_grid

    Public Shared Sub Export(pGc As GridControl, pGv As GridView, pBbiItem As BarItem)

        Dim strPath As String = C_SharedData.PathPrintTemp
        ' Drops one trailing backslash, e.g. C:\Temp\ becomes C:\Temp.
        If strPath <> "" And Right(strPath, 1) = "\" Then strPath = Left(strPath, Len(strPath) - 1)
        If Not Directory.Exists(strPath) Then C_MssgBox.Meldung("FE-GL-47{" & strPath & "}", ucMssgBoxTyp.Fehler, "", "") : Exit Sub
        ' The base name is Export_ followed by a yyyyMMdd_HHmmss timestamp and the user ID. Names
        ' therefore differ across users and seconds, but repeat for one user within the same
        ' second.
        C_PrintXtra.ExportTo(pGc, pGv, pBbiItem, strPath, "Export_" & Date.Now.ToString("yyyyMMdd_HHmmss") & "_" & C_SharedData.ID_User)
    End Sub

    Public Shared Sub Export(pDataSource As DataTable, pBbiItem As BarItem)

        Dim strPath As String = C_SharedData.PathPrintTemp
        If strPath <> "" And Right(strPath, 1) = "\" Then strPath = Left(strPath, Len(strPath) - 1)
        If Not Directory.Exists(strPath) Then C_MssgBox.Meldung("FE-GL-47{" & strPath & "}", ucMssgBoxTyp.Fehler, "", "") : Exit Sub
        C_PrintXtra.ExportTo(pDataSource, pBbiItem, strPath, "Export_" & Date.Now.ToString("yyyyMMdd_HHmmss") & "_" & C_SharedData.ID_User)
    End Sub

End Class
