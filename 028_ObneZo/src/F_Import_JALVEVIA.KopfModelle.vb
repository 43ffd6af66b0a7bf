' Builds the head-model submenu, the list grid and the helpers of the import form. The head models
' come from a stored procedure. Choosing one, either during setup or by click, copies the item's
' caption, tag and name onto bsiKopfModelle and then reruns SetHabName. SetHabName reads that name
' back as the model id and rewrites the ZIEL column of the import-file grid. Cell drawing on the
' list grid then colours the list whose NAME equals the focused import row's ZIEL.
Imports System.ComponentModel
Imports LanviVo.C_SharedData
Imports GalleZa.C_Vpro
Imports DorlaVex.C_Data
Imports DevExpress.XtraBars
Imports DevExpress
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views
Imports DevExpress.XtraGrid.Menu
Imports DevExpress.XtraGrid.Localization
Imports DevExpress.XtraBars.Ribbon
Imports DevExpress.XtraEditors
Imports DevExpress.XlsxFormatXmlFonts
Imports LanviVo

Partial Public Class F_Import_JALVEVIA
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private Sub InitKopfModelle(ByVal pIdModels As Integer)
        ' Items from an earlier call are handed to DisposeItems with the handler, and the links
        ' are cleared, so repeated calls rebuild the menu instead of appending to it.
        CalneRio.C_Menu.DisposeItems(bsiKopfModelle.ItemLinks, AddressOf KopfModel_Changed)

        bsiKopfModelle.ItemLinks.Clear()
        ' A fixed first entry with empty tag and name "0" stays selected when no loaded row's ID
        ' matches pIdModels.
        Dim buttonModelle = New DevExpress.XtraBars.BarButtonItem(rcMain.Manager, CStr(ColString("214")))
        buttonModelle.Tag = ""
        buttonModelle.Name = 0
        Dim linkModelle = bsiKopfModelle.AddItem(buttonModelle)
        AddHandler buttonModelle.ItemClick, AddressOf KopfModel_Changed

        ' Loads the models under relation IMP_KOPF_IMPORTFHP for the current user and access list.
        ' Each row supplies NAME, MODEL and ID.
        Dim dt = DorlaVex.C_Data.Table("wfp_MODELS_REL_SEL",
        DorlaVex.C_Data.ParBindInt32("ID_USER", LanviVo.C_SharedData.ID_User),
        DorlaVex.C_Data.ParBindInt32("ID_ACL", LanviVo.C_SharedData.ID_ACL),
        DorlaVex.C_Data.ParBindNVarCh("RELATION", 70, "IMP_KOPF_IMPORTFHP"))

        For i As Integer = 0 To dt.Rows.Count - 1
            buttonModelle = New DevExpress.XtraBars.BarButtonItem(rcMain.Manager, dt.Rows(i)("NAME").ToString)
            buttonModelle.Tag = dt.Rows(i)("MODEL").ToString
            buttonModelle.Name = dt.Rows(i)("ID").ToString
            ' IDs are compared as text, so ID 7 matches pIdModels 7 through "7" = "7". If several
            ' rows matched, the last one would become the selection.
            If dt.Rows(i)("ID").ToString = pIdModels.ToString Then
                linkModelle = bsiKopfModelle.AddItem(buttonModelle)
            Else
                bsiKopfModelle.AddItem(buttonModelle)
            End If
            AddHandler buttonModelle.ItemClick, AddressOf KopfModel_Changed
        Next
        dt = Nothing
        ' Called directly with no event args, so the initial choice is applied without a click.
        ' The link is passed as sender, which is why KopfModel_Changed reads sender.Item.
        KopfModel_Changed(linkModelle, Nothing)
    End Sub

    Private Sub KopfModel_Changed(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs)
        ' Two callers: InitKopfModelle passes a link and Nothing, while a real click supplies
        ' e.Item.
        If e Is Nothing Then
            bsiKopfModelle.Caption = sender.Item.Caption
            bsiKopfModelle.Tag = sender.Item.Tag
            bsiKopfModelle.Name = sender.Item.Name
        Else
            bsiKopfModelle.Caption = e.Item.Caption
            bsiKopfModelle.Tag = e.Item.Tag
            bsiKopfModelle.Name = e.Item.Name
        End If
        ' Every model change recomputes ZIEL for all import rows.
        SetHabName()
    End Sub


    Private Sub gcHAB_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles gcHAB.Click
    End Sub
    Private Sub gvHAB_CustomDrawCell(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventArgs) Handles gvHAB.CustomDrawCell
        ' Negative handles are group or special rows, and nothing is coloured while no import row
        ' has focus.
        If e.RowHandle >= 0 AndAlso gvImpFile.FocusedRowHandle >= 0 Then
            If sender.GetRowCellValue(e.RowHandle, "NAME").ToString <> "" Then
                Dim s = gvImpFile.GetRowCellValue(gvImpFile.FocusedRowHandle, "ZIEL").ToString
                ' An empty ZIEL never matches, so lists are only marked when a target is set.
                If s <> "" AndAlso s = sender.GetRowCellValue(e.RowHandle, "NAME").ToString Then
                    CType(e.Cell, DevExpress.XtraGrid.Views.Grid.ViewInfo.GridCellInfo).Appearance.BackColor = Color.LightGreen
                End If
            End If
        End If
    End Sub

    Private Sub FilllvListenJALVEVIA()
        gcHAB.DataSource = DorlaVex.C_Data.Table("cust_wfp_JALVEVIA_IMPORT_SEL",
                                                   DorlaVex.C_Data.ParBindInt32("pID_ACL", LanviVo.C_SharedData.ID_ACL),
                                                   DorlaVex.C_Data.ParBindNVarCh("JALVEVIA_TYPE", 10, myJALVEVIA_TYPE))
    End Sub

    ''' <summary>
    ''' Gives known fields German captions. Any other column whose field starts with "ID" is hidden
    ''' and kept out of the customization form, so users cannot show it again.
    ''' </summary>
    Private Sub SetColumnCaption_Hab()
        With gvHAB
            For i As Integer = 0 To .Columns.Count - 1

                Select Case .Columns(i).FieldName
                    Case "NAME" : .Columns(i).Caption = "Liste"
                    Case "LOSNR" : .Columns(i).Caption = "Los"
                    Case "DATUM_HAB" : .Columns(i).Caption = "Listendatum"
                    Case "LANG" : .Columns(i).Caption = "La."
                    Case "STK" : .Columns(i).Caption = "Stück"
                    Case "KUBATUR" : .Columns(i).Caption = "Kubatur"
                    Case "KURZBEZEICHNUNG" : .Columns(i).Caption = "Kunde"
                    Case Else
                        If .Columns(i).FieldName.StartsWith("ID") Then
                            .Columns(i).Visible = False
                            .Columns(i).OptionsColumn.ShowInCustomizationForm = False
                        End If
                End Select
            Next
        End With
    End Sub

    Private Sub bbiSettings_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiSettings.ItemClick
        ' The settings form is opened with an empty argument list.
        Dim myF As New F_Import_Tbl_JALVEVIA
        myF.Run(New ArrayList)
    End Sub

    Private Sub gvImpFile_HiddenEditor(ByVal sender As Object, ByVal e As System.EventArgs) Handles gvImpFile.HiddenEditor
        gvHAB.Focus()
    End Sub

    ''' <summary>
    ''' Returns the field as text, or "" when the table, column or row is missing. With 3 rows,
    ''' indexes 0 to 2 pass the check.
    ''' </summary>
    Private Function SQLStr(ByRef pDsByRef As DataSet, ByVal pTableRowNum As Integer, ByVal pTable As String, ByVal pField As String) As String

        SQLStr = ""
        If pDsByRef.Tables.Contains(pTable) AndAlso pDsByRef.Tables(pTable).Columns.Contains(pField) _
        AndAlso pDsByRef.Tables(pTable).Rows.Count - 1 >= pTableRowNum Then
            SQLStr = pDsByRef.Tables(pTable).Rows(pTableRowNum).Item(pField).ToString
        End If
    End Function

    ''' <summary>
    ''' Produces a number as SQL text, using the decimal separator of the current culture. That
    ''' separator is found by formatting 0 as "0.0" and taking its second character. For example,
    ''' "12,5" under a "." culture becomes "12.5".
    ''' </summary>
    Private Function SQLNum(ByRef pDsByRef As DataSet, ByVal pTableRowNum As Integer, ByVal pTable As String, ByVal pField As String _
                            , ByVal pFieldLenght As Integer, ByVal pDecimalLenght As Integer _
                            , ByVal pNotNULL As Boolean) As String

        SQLNum = ""
        If pDsByRef.Tables.Contains(pTable) AndAlso pDsByRef.Tables(pTable).Columns.Contains(pField) _
        AndAlso pDsByRef.Tables(pTable).Rows.Count - 1 >= pTableRowNum Then
            SQLNum = pDsByRef.Tables(pTable).Rows(pTableRowNum).Item(pField).ToString
        End If
        If SQLNum <> "" Then
            Select Case Mid(Format$(0, "0.0"), 2, 1)
                Case "." : SQLNum = SQLNum.Replace(",", ".")
                Case "," : SQLNum = SQLNum.Replace(".", ",")
            End Select
            ' A leading separator gets a zero, so ".5" becomes "0.5" before conversion.
            If Mid(SQLNum, 1, 1) = "." Or Mid(SQLNum, 1, 1) = "," Then
                SQLNum = "0" & SQLNum
            End If
            Try
                Dim myDbl = CDbl(SQLNum)
                ' With no decimals, the leftmost pFieldLenght characters are kept. Otherwise the
                ' rightmost pFieldLenght+1 are kept, counting the separator: 12.5 with length 5
                ' and 2 decimals gives "12.50".
                If pDecimalLenght = 0 Then
                    SQLNum = Format$(myDbl, "0")
                    SQLNum = Mid(SQLNum, 1, pFieldLenght)
                Else
                    SQLNum = Format$(myDbl, "0." & StrDup(pDecimalLenght, "0"))
                    SQLNum = Strings.Right(SQLNum, pFieldLenght + 1).Replace(",", ".")
                End If
            Catch myex As Exception
                ' Text that CDbl cannot convert is treated as empty.
                SQLNum = ""
            End Try
        End If
        If SQLNum = "" Then
            ' Empty input becomes "0" when the field is NOT NULL, else the literal NULL.
            SQLNum = IIf(pNotNULL, "0", "NULL")
        End If
        ' Converts the separator back to the culture's own, so under a "," culture the "." written
        ' earlier becomes ",".
        Select Case Mid(Format$(0, "0.0"), 2, 1)
            Case "." : SQLNum = SQLNum.Replace(",", ".")
            Case "," : SQLNum = SQLNum.Replace(".", ",")
        End Select

    End Function


    Private Sub SetHabName()
        Dim myImp = New C_Imp_JALVEVIA

        ' A non-numeric menu name falls back to model id 0.
        Dim myCImp = New C_Imp("IMPORTFHP", CInt(IIf(IsNumeric(bsiKopfModelle.Name), bsiKopfModelle.Name, 0)))
        ' If InitVar fails, a message naming the file is shown and ZIEL stays unchanged.
        If Not myImp.InitVar(FileName, mELDATXML, myCImp, CInt(IIf(IsNumeric(bsiModelle.Name), bsiModelle.Name, 0))) Then
            C_MssgBox.Meldung("FE-IE-04{" & FileName & "}", ucMssgBoxTyp.Excla, "", "")
            Exit Sub
        End If
        myCImp.FilldtFeld()

        ' RowCount and GetRowHandle walk the rows as the view currently shows them.
        For i As Integer = 0 To gvImpFile.RowCount - 1
            Dim VPRO_ID As Integer = gvImpFile.GetRowCellValue(gvImpFile.GetRowHandle(i), "VPRO_ID")
            Dim s = myImp.GetHabName(VPRO_ID)
            ' Falls back to FUHR_ID when no list name is found for the VPRO_ID. The result is cut
            ' to 50 characters.
            If s = "" Then
                s = gvImpFile.GetRowCellValue(gvImpFile.GetRowHandle(i), "FUHR_ID").ToString
            End If
            s = Mid(s, 1, 50)
            gvImpFile.SetRowCellValue(gvImpFile.GetRowHandle(i), "ZIEL", s)
        Next
    End Sub
    ''' <summary>
    ''' Removes best fit, filter and filter editor from the column header menu. Items are recognised
    ''' by the GridStringId held in their Tag.
    ''' </summary>
    Private Sub gvHAB_PopupMenuShowing(sender As Object, e As DevExpress.XtraGrid.Views.Grid.PopupMenuShowingEventArgs) Handles gvHAB.PopupMenuShowing
        If e.MenuType = Views.Grid.GridMenuType.Column Then
            Dim menu As GridViewColumnMenu = CType(e.Menu, GridViewColumnMenu)
            ' Hide specific built-in items using the item's Tag  
            For i As Integer = 0 To menu.Items.Count - 1

                Select Case menu.Items(i).Tag
                    Case GridStringId.MenuColumnBestFit
                        menu.Items(i).Visible = False
                    Case GridStringId.MenuColumnFilter
                        menu.Items(i).Visible = False
                    Case GridStringId.MenuColumnFilterEditor
                        menu.Items(i).Visible = False
                End Select
            Next
        End If

    End Sub
End Class
