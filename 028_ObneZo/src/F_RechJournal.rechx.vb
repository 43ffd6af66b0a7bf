Partial Public Class F_RechJournal

    ''' <summary>
    ''' Lists under bsiSepaXSD the SEPA schemas that have a writer here and whose file lies in
    ''' SepaXSD; a click picks one (bsiSepaXSD.Name is the schema file bbiSEPA uses). With no
    ''' schema listed, the list stays empty and the SEPA buttons are hidden.
    ''' </summary>
    Private Sub InitSepaXSDList()
        Dim strSelected As String = bsiSepaXSD.Name
        CalneRio.C_Menu.DisposeItems(bsiSepaXSD.ItemLinks)

        bsiSepaXSD.ItemLinks.Clear()
        For Each strXsd As String In {"pain.008.001.02.xsd", "pain.008.001.08.xsd", "pain.008.002.02.xsd", "pain.008.001.02_GBIC_3.xsd", "pain.008.001.08_GBIC_5.xsd",
                                      "ISO.pain.001.001.03.austrian.003.xsd", "ISO.pain.001.001.03.austrian.004.xsd", "pain.001.002.03.xsd", "pain.001.001.03_GBIC_3.xsd",
                                      "pain.001.001.09_GBIC_5.xsd", "pain.001.001.09.xsd"}
            If IO.File.Exists(IO.Path.Combine("SepaXSD", strXsd)) Then
                Dim bbiXsd As New DevExpress.XtraBars.BarButtonItem With {.Caption = strXsd, .Name = strXsd}
                AddHandler bbiXsd.ItemClick, Sub(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs)
                                                 bsiSepaXSD.Name = e.Item.Name
                                                 bsiSepaXSD.Caption = e.Item.Caption
                                             End Sub
                bsiSepaXSD.ItemLinks.Add(bbiXsd)
                ' The schema chosen before stays chosen; else the first one listed.
                If bsiSepaXSD.ItemLinks.Count = 1 OrElse strXsd = strSelected Then
                    bsiSepaXSD.Name = strXsd
                    bsiSepaXSD.Caption = strXsd
                End If
            End If
        Next
        If bsiSepaXSD.ItemLinks.Count > 0 Then bsiSepaXSD.ItemLinks.Insert(0, bbiSEPA)
    End Sub

End Class
