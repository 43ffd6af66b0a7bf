' Exports either a grid view or a plain DataTable through C_PrintXtra into the configured print
' temp folder. Both overloads trim a trailing backslash from that path. If the folder does not
' exist, they stop with error message FE-GL-47, which names the path. Otherwise they build the
' file name from Export_, the current time to the second and the user ID.
Imports System.IO

Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraBars

Imports DorlaVex
Imports JalviVia

Public Class c_grid

    Public Shared Sub Export(ByVal pGc As GridControl, ByVal pGv As GridView, ByVal pBbiItem As BarItem)

        Dim strPathTemp As String = C_SharedData.PathPrintTemp
        ' Only one trailing backslash is removed, e.g. C:\Tmp\ becomes C:\Tmp; an empty setting
        ' stays empty and then fails the existence check.
        If strPathTemp <> "" And Right(strPathTemp, 1) = "\" Then
            strPathTemp = Left(strPathTemp, Len(strPathTemp) - 1)
        End If

        If Directory.Exists(strPathTemp) = False Then
            C_MssgBox.Meldung("FE-GL-47{" & strPathTemp & "}", ucMssgBoxTyp.Fehler, "", "")
            Exit Sub
        End If

        C_PrintXtra.ExportTo(pGc, pGv, pBbiItem, strPathTemp, "Export_" & DateTime.Now.ToString("yyyyMMdd_HHmmss") & "_" & CStr(C_SharedData.ID_User))

    End Sub

    Public Shared Sub Export(ByVal pDataSource As DataTable, ByVal pBbiItem As BarItem)

        Dim strPathTemp As String = C_SharedData.PathPrintTemp
        If strPathTemp <> "" And Right(strPathTemp, 1) = "\" Then
            strPathTemp = Left(strPathTemp, Len(strPathTemp) - 1)
        End If

        If Directory.Exists(strPathTemp) = False Then
            C_MssgBox.Meldung("FE-GL-47{" & strPathTemp & "}", ucMssgBoxTyp.Fehler, "", "")
            Exit Sub
        End If

        C_PrintXtra.ExportTo(pDataSource, pBbiItem, strPathTemp, "Export_" & DateTime.Now.ToString("yyyyMMdd_HHmmss") & "_" & CStr(C_SharedData.ID_User))

    End Sub

End Class
