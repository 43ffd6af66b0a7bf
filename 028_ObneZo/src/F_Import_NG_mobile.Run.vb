' Loads a mobile NG XML file into dsMobileNgXML, chooses import and header models from the first
' value of two standard-model tables, and gathers the selectable source columns in alColName
' before FillNG fills the form and it is shown. FileName and the dataset are set only in RunMDI,
' so it must run first.
Imports System.IO
Imports DevExpress.Utils.Text.Internal
Imports DevExpress.XtraGrid.Views.Grid
Imports CalbeTra
Imports JalviVia
Imports ValvaLia
Imports ObraBex
Imports DorlaVex
Imports MidetorLocCore
Imports CalneRio

Partial Public Class F_Import_NG_mobile
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm


    Public Sub RunMDI(pFileName As String)
        FileName = pFileName
        C_Loc.LoadFormStrings(Me, True)
        ' Kontextmenuaktionen aufbauen
        Call New C_FormAction(Me).InitCustomActionMenu()
        ' The file is opened read-only, and the Using block closes the stream even if ReadXml
        ' fails.
        Using myFileStream As New FileStream(FileName, FileMode.Open, FileAccess.Read)
            dsMobileNgXML.ReadXml(myFileStream)
        End Using

        Dim intImportNG As Integer = 0
        With C_Data.Table(C_Uni.StandardModel("IMPORT_IMPORTNGDATEI"))
            ' With no rows the model number stays 0.
            If .Rows.Count > 0 Then intImportNG = CInt(.Rows(0).Item(0))
        End With
        InitModelle(intImportNG)

        Dim intImportNGKopfdaten As Integer = 0
        With C_Data.Table(C_Uni.StandardModel("IMP_KOPF_IMPORTNGDATEI"))
            If .Rows.Count > 0 Then intImportNGKopfdaten = CInt(.Rows(0).Item(0))
        End With
        InitKopfModelle(intImportNGKopfdaten)
        ' "Fixtext" comes first, then "Table.Column" names from the four listed tables; table 0 is
        ' skipped because the loop starts at 1.
        alColName = New ArrayList From {"Fixtext"}
        For intTable As Integer = 1 To dsMobileNgXML.Tables.Count - 1
            For intColumn As Integer = 0 To dsMobileNgXML.Tables(intTable).Columns.Count - 1
                If dsMobileNgXML.Tables(intTable).Columns(intColumn).ToString <> "" Then
                    Select Case dsMobileNgXML.Tables(intTable).TableName
                        Case "Kopfdaten", "Los", "Polter", "Holz"
                            alColName.Add(dsMobileNgXML.Tables(intTable).TableName + "." + dsMobileNgXML.Tables(intTable).Columns(intColumn).ColumnName)
                    End Select
                End If
            Next
        Next
        alColName.Add("Sektionsvermessung.Frei1")
        alColName.Add("Sektionsvermessung.Frei2")
        alColName.Add("Sektionsvermessung.Frei3")
        alColName.Add("Sektionsvermessung.Bemerk")


        FillNG()
        ' Only the text after the last backslash is shown, so "C:\d\a.xml" gives "a.xml"; with no
        ' backslash InStrRev returns 0 and the whole name is kept.
        Me.Text = "MobileForst-NG-Datenimport, Datenergänzung         " + Mid(FileName, InStrRev(FileName, "\") + 1)
        ' This is cleared after FillNG, so the form opens with no change recorded.
        bolChange = False
        Show()
    End Sub

    Private Sub gvImpFile_PopupMenuShowing(sender As Object, e As DevExpress.XtraGrid.Views.Grid.PopupMenuShowingEventArgs) Handles gvImpFile.PopupMenuShowing
        C_GridDX.AllMenuInVisible(e)
    End Sub
End Class
