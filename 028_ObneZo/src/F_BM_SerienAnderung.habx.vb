Imports DevExpress.XtraBars
Imports LanviVo

Partial Public Class F_BM_SerienAnderung

    ''' <summary>
    ''' Fills the buyer and the forwarder template submenus from the template folder, as F_BM does for one notice
    ''' (no file held this form's list): BMKAUFER_*.repx and BMSPEDIT_*.repx with their CUST_ variants; the
    ''' template an option names is left out. The first entry is selected; the print buttons carry its path in Tag.
    ''' </summary>
    Private Sub InitReportsList()
        FillReportTemplates(bsiRepKundeTemplate, bbiDruckKunde, "PFAD_BM_KAUFER_VORLAGEN", "BMKAUFER_")
        FillReportTemplates(bsiRepSpediteurTemplate, bbiDruckSpediteur, "PFAD_BM_SPEDITEUR_VORLAGEN", "BMSPEDIT_")
    End Sub

    Private Sub FillReportTemplates(bsi As BarSubItem, bbiDruck As BarItem, pOption As String, pPrefix As String)
        bsi.ItemLinks.Clear()
        Dim excluded As String = C_Optionen.GetText(pOption)
        If System.IO.Directory.Exists(C_SharedData.PathPrintTempLates) Then
            Dim dir As New System.IO.DirectoryInfo(C_SharedData.PathPrintTempLates)
            Dim items As New List(Of BarItem)
            For Each file As System.IO.FileInfo In dir.GetFiles(pPrefix & "*.repx").Union(dir.GetFiles("CUST_" & pPrefix & "*.repx"))
                If file.FullName = excluded Then Continue For
                ' CUST_ goes first, else "CUST_BMKAUFER_A4" would become "CUST_A4".
                Dim name As String = Replace(Replace(System.IO.Path.GetFileNameWithoutExtension(file.FullName), "CUST_" & pPrefix, ""), pPrefix, "")
                Dim item As New BarButtonItem(Me.rcBM.Manager, name, 85)
                item.Name = "bbiR_" & System.IO.Path.GetFileNameWithoutExtension(file.FullName)
                item.Tag = file.FullName
                AddHandler item.ItemClick, Sub(s As Object, e As ItemClickEventArgs) SelectReportTemplate(bsi, bbiDruck, e.Item)
                items.Add(item)
            Next
            bsi.AddItems(items.OrderBy(Function(x) x.Caption).ToArray)
        End If
        If bsi.ItemLinks.Count > 0 Then SelectReportTemplate(bsi, bbiDruck, bsi.ItemLinks.Item(0).Item)
        ' The submenu appears only when there is a choice.
        bsi.Visibility = If(bsi.ItemLinks.Count > 1, BarItemVisibility.Always, BarItemVisibility.Never)
    End Sub

    Private Sub SelectReportTemplate(bsi As BarSubItem, bbiDruck As BarItem, item As BarItem)
        bsi.Caption = item.Caption
        bsi.Tag = item.Tag
        bbiDruck.Tag = item.Tag
    End Sub

End Class
