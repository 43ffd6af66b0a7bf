' Shows a modal dialog that lists records in a grid, with edit controls, a module lookup, a
' permission (ACL) lookup, a list of text blocks and a checked list of address categories. Run
' builds the module table alModul from localized captions, fills the two lookups, loads the grid,
' switches to browse mode, fills the text-block list and then blocks in ShowDialog. EnableButtons
' toggles between browse mode and edit mode, and FormClosing stops unsaved edits from being lost.
' alModul must be filled before ValueData or CheckModul run, and gvMem must exist before the first
' EnableButtons call. colString stays in use after Run because RefreshGrid takes the FUR_MODULE
' caption from it.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports LanviVo
Imports CalbeTra
Imports JalviVia
Imports ObraBex
Imports DorlaVex
Imports MidetorLocCore

Partial Public Class F_A_T_ZUSTEXTE
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Friend WithEvents bbiNeu As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiBearbeiten As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiSpeichern As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiAbbrechen As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiLoschen As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiClose As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiPrintPreview As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExport As DevExpress.XtraBars.BarButtonItem

    Friend WithEvents lbcTextbausteine As DevExpress.XtraEditors.ListBoxControl
    Friend WithEvents recRich As DevExpress.XtraRichEdit.RichEditControl
    Friend WithEvents uchACL As ObraBex.ucHelp
    Friend WithEvents uctNummer As ObraBex.ucText
    Friend WithEvents uccUnzulassig As ObraBex.ucCheckbox
    Friend WithEvents ucnLDNR As ObraBex.ucNumber
    Friend WithEvents ucnID As ObraBex.ucNumber
    Friend WithEvents uctLang As ObraBex.ucText
    Friend WithEvents uctKurz As ObraBex.ucText
    Friend WithEvents uccStandart As ObraBex.ucCheckbox
    Friend WithEvents gcZusText As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvZusText As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents uccFurZustext2 As ObraBex.ucCheckbox
    Friend WithEvents uccFurZustext1 As ObraBex.ucCheckbox
    Friend WithEvents uccGlobal As ObraBex.ucCheckbox
    Friend WithEvents uchModule As ObraBex.ucHelp

    Friend WithEvents clbc As DevExpress.XtraEditors.CheckedListBoxControl
    Friend WithEvents gcMain As DevExpress.XtraEditors.GroupControl
    Friend WithEvents lcAdrKat As DevExpress.XtraEditors.LabelControl
    Friend WithEvents svgImageSmall As DevExpress.Utils.SvgImageCollection
    Friend WithEvents svgImageLarge As DevExpress.Utils.SvgImageCollection

    ''' <summary>
    ''' When True, the new, edit and delete buttons stay disabled in browse mode, whatever row is
    ''' focused.
    ''' </summary>
    Private bolReadOnly As Boolean
    ''' <summary>
    ''' Holds the localized strings keyed by their numeric id. Keys other than those loaded in Run
    ''' are not available here.
    ''' </summary>
    Private colString As Collection
    Private gvMem As C_GridView_Menu


    ''' <summary>
    ''' The steps must run in this order: ValueData reads alModul, and EnableButtons uses gvMem. The
    ''' return value is read only after the modal dialog has closed.
    ''' </summary>
    Public Function Run(pReadOnly As Boolean) As Boolean
        bolReadOnly = pReadOnly

        gvMem = New C_GridView_Menu(gvZusText)

        C_Loc.LoadFormStrings(Me, True)
        Call New C_FormAction(Me).InitCustomActionMenu()
        ' Each alModul entry pairs a field name with a numeric id from 1 to 8. CheckModul compares
        ' that id with the ID chosen in uchModule.
        colString = C_Loc.LoadColString(1, "3174,1726,1727,1728,1730,1554,1842,1925,938,945", "")
        alModul.Add(New MyList("IST_VERTRAG", 1, colString("945")))
        alModul.Add(New MyList("IST_RECHNUNG", 2, colString("938")))
        alModul.Add(New MyList("IST_ANGEBOT", 3, colString("1925")))
        alModul.Add(New MyList("IST_BM", 4, colString("1842")))
        ' The four order entries use a combined caption, the shared order caption (1554), a hyphen
        ' and the sub-caption, giving text like "Order-Costing".
        alModul.Add(New MyList("IST_AUFTRAG_KALKUL", 5, colString("1554") & "-" & colString("1726")))
        alModul.Add(New MyList("IST_AUFTRAG_ABNAHME", 6, colString("1554") & "-" & colString("1730")))
        alModul.Add(New MyList("IST_AUFTRAG_BESTAT", 7, colString("1554") & "-" & colString("1727")))
        alModul.Add(New MyList("IST_AUFTRAG_ANGEBOT", 8, colString("1554") & "-" & colString("1728")))

        Call ValueData()


        Call RefreshGrid(0)

        Call EnableButtons(True)
        Call FillTextBausteine()

        C_Position.LoadFormDX(Me)

        Me.ShowDialog()
        Run = bolChange
    End Function
    Private Sub ValueData()
        ' The deputy's user ID is used when it is nonzero, otherwise the logged-in user's ID. Only
        ' permissions linked to that user and not marked UNZULASSIG are offered.
        C_Comm.uchSQL(uchACL, "SELECT ACL.ID,ACL.KURZ,ACL.LANG FROM ACL WHERE ID IN " &
                               "(SELECT ACL.ID FROM ACL INNER JOIN TSP_USERS_ACL ON ACL.ID = TSP_USERS_ACL.ID_ACL " &
                               "WHERE ACL.UNZULASSIG = 0 AND TSP_USERS_ACL.ID_USERS = " &
                               IIf(C_SharedData.ID_USER_VERTRETER = 0, C_SharedData.ID_User, C_SharedData.ID_USER_VERTRETER) &
                               ")" &
                               " ORDER BY ACL.KURZ")

        ' Builds the module lookup from literal rows instead of a table. For two entries the query
        ' reads "SELECT CAST(1 as int) ID,'a' KURZ UNION ALL SELECT CAST(2 as int) ID,'b' KURZ".
        Dim strSQL As String = ""
        For i As Integer = 0 To alModul.Count - 1
            ' Single quotes in a caption are doubled so that the caption remains one valid SQL
            ' string literal.
            strSQL = strSQL & IIf(strSQL = "", "", " UNION ALL ") & "SELECT CAST(" & alModul(i).ID & " as int) ID,'" & Replace(CStr(alModul(i).Tag), "'", "''") & "' KURZ"
        Next i
        C_Comm.uchSQL(uchModule, strSQL)
    End Sub

    ''' <summary>
    ''' Returns False when no module is selected or pType is not in alModul. Otherwise it returns
    ''' True only if the selected ID equals that entry's id, for example ID "2" with "IST_RECHNUNG".
    ''' </summary>
    Private Function CheckModul(pType As String) As Boolean
        'übergebener Wert wird geprüft ob er dem selcted Modul entspricht
        CheckModul = False
        If uchModule.ValueID = "" Then
            Exit Function
        End If
        For i As Integer = 0 To alModul.Count - 1
            If alModul(i).Name = pType Then
                CheckModul = CDbl(uchModule.ValueID) = alModul(i).ID
                Exit For
            End If
        Next i
    End Function

    ''' <summary>
    ''' Contract and invoice modules get categories flagged IST_RECHNUNG, and offers need both
    ''' invoice flags. For every other module the checked list is left empty and no query is run.
    ''' </summary>
    Private Sub Lock_AdrKategorie()
        Dim strSQL As String = ""
        If CheckModul("IST_VERTRAG") Or CheckModul("IST_RECHNUNG") Then
            strSQL = " ISNULL(T_KAT_ADRESS.IST_RECHNUNG,0)=1 "
        ElseIf CheckModul("IST_ANGEBOT") Then
            strSQL = " ISNULL(T_KAT_ADRESS.IST_RECHNUNG,0)=1 AND ISNULL(T_KAT_ADRESS.IST_AUSGANGSRECHNUNG,0) =1 "
        End If
        clbc.Items.Clear()
        If strSQL <> "" Then
            Dim dt As DataTable = C_Data.Table("SELECT ID,KURZ FROM T_KAT_ADRESS WHERE UNZULASSIG=0 AND " & strSQL & " ORDER BY LDNR")
            For i As Integer = 0 To dt.Rows.Count - 1
                clbc.Items.Add(New MyList(dt.Rows(i).Item("KURZ").ToString, CInt(dt.Rows(i).Item("ID"))))
            Next i
            dt = Nothing
        End If
    End Sub
    ''' <summary>
    ''' Fires only while the form is in edit mode, which is when the save button is enabled.
    ''' </summary>
    Private Sub F_A_T_ZUSTEXTE_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If Me.bbiSpeichern.Enabled Then
            Select Case C_MsgboxMeldung.Show("SI-GL-22")
                Case MsgBoxResult.Yes
                    Me.bbiSpeichern.PerformClick()
                    ' If save is still enabled after the click, the save did not finish, so
                    ' closing is cancelled and the form stays open.
                    If Me.bbiSpeichern.Enabled Then
                        e.Cancel = True
                        Exit Sub
                    End If
                Case MsgBoxResult.No
                    Me.bbiAbbrechen.PerformClick()
                Case MsgBoxResult.Cancel
                    e.Cancel = True
                    Exit Sub
            End Select
        End If
        ' The window position is stored only when the form really closes.
        C_Position.SaveFormDX(Me)
    End Sub
    ''' <summary>
    ''' pValue True means browse mode: the edit group is disabled, the grid and the navigation
    ''' buttons are active, and the rich text is read-only. False reverses all of this, so only save
    ''' and cancel are usable.
    ''' </summary>
    Private Sub EnableButtons(pValue As Boolean)
        JalviVia.C_Layout.EnabledGroupBoxDX(Not pValue, Me.gcMain)

        bbiNeu.Enabled = Not bolReadOnly And pValue
        ' Edit and delete also need a focused data row. A negative handle, such as for an empty
        ' grid, disables them.
        bbiBearbeiten.Enabled = Not bolReadOnly And pValue And gvZusText.FocusedRowHandle >= 0
        bbiSpeichern.Enabled = Not pValue
        bbiAbbrechen.Enabled = Not pValue
        bbiLoschen.Enabled = Not bolReadOnly And pValue And gvZusText.FocusedRowHandle >= 0
        bbiClose.Enabled = pValue
        bbiExport.Enabled = pValue
        bbiPrintPreview.Enabled = pValue
        EnableGrid(gvZusText, pValue)
        recRich.ReadOnly = pValue
        gvMem.SetValue(pValue)

        If pValue Then gvZusText.Focus()
    End Sub
    Private Sub EnableGrid(ByVal gv As GridView, ByVal value As Boolean)
        gv.OptionsCustomization.AllowFilter = value
        gv.OptionsCustomization.AllowSort = value
        gv.OptionsCustomization.AllowQuickHideColumns = value
        gv.OptionsCustomization.AllowGroup = value
        gv.OptionsCustomization.AllowColumnMoving = value
    End Sub

    Private Sub FillTextBausteine()
        lbcTextbausteine.Items.Clear()

        ' The default " 1=0" matches no rows, so with no module selected or an unknown module the
        ' list ends up empty.
        Dim strSQL As String = " 1=0"

        If CheckModul("IST_RECHNUNG") Then
            strSQL = " ISNULL(IST_RECHNUNG,0) = 1 "
        ElseIf CheckModul("IST_VERTRAG") Then
            strSQL = " ISNULL(IST_VERTRAG,0) = 1 "
        ElseIf CheckModul("IST_ANGEBOT") Then
            strSQL = " ISNULL(IST_ANGEBOT,0) = 1 "
        ElseIf CheckModul("IST_BM") Then
            strSQL = " ISNULL(IST_BM,0) = 1 "
        ElseIf CheckModul("IST_AUFTRAG_KALKUL") Then
            strSQL = " ISNULL(IST_AUFTRAG_WAREN,0) = 1 "
        ElseIf CheckModul("IST_AUFTRAG_ABNAHME") Then
            strSQL = " ISNULL(IST_AUFTRAG_WAREN,0) = 1 "
        ElseIf CheckModul("IST_AUFTRAG_ANGEBOT") Then
            strSQL = " ISNULL(IST_AUFTRAG_WAREN,0) = 1 "
        ElseIf CheckModul("IST_AUFTRAG_BESTAT") Then
            strSQL = " ISNULL(IST_AUFTRAG_WAREN,0) = 1 "
        End If

        ' strSQL is never empty at this point, so " AND " is always put in front. For invoices the
        ' WHERE clause becomes "...UNZULASSIG,0)=0  AND  ISNULL(IST_RECHNUNG,0) = 1".
        strSQL = IIf(strSQL = "", "", " AND ") & strSQL

        Dim dt As DataTable = C_Data.Table("SELECT T_TEXTBAUSTEIN.KURZ FROM T_TEXTBAUSTEIN  WHERE ISNULL(T_TEXTBAUSTEIN.UNZULASSIG,0)=0 " & strSQL & " ORDER BY T_TEXTBAUSTEIN.RANG")
        For i As Integer = 0 To dt.Rows.Count - 1
            lbcTextbausteine.Items.Add(dt.Rows(i).Item(0).ToString)
        Next i
        dt = Nothing
    End Sub

    Private Sub RefreshGrid(pSelId As Integer)

        ' The data source is replaced on every call. Columns are recreated from the table, so
        ' captions and visibility are set again each time.
        gcZusText.DataSource = C_Data.Table("midetor_T_ZUSTEXTE_SEL")

        ' Grid headers reuse the captions of the matching edit controls, so that grid and form
        ' show the same labels. Any column not named here is hidden.
        With gvZusText
            For i As Integer = 0 To .Columns.Count - 1
                Select Case .Columns(i).FieldName
                    Case "ID"
                        .Columns(i).Caption = ucnID.ValueCaption
                    Case "NUMMER"
                        .Columns(i).Caption = uctNummer.ValueCaption
                    Case "KURZ"
                        .Columns(i).Caption = uctKurz.ValueCaption
                    Case "LANG"
                        .Columns(i).Caption = uctLang.ValueCaption
                    Case "LDNR"
                        .Columns(i).Caption = ucnLDNR.ValueCaption
                    Case "STANDART"
                        .Columns(i).Caption = uccStandart.ValueCaption
                    Case "FUR_ZUSTEXT_1"
                        .Columns(i).Caption = uccFurZustext1.ValueCaption
                    Case "FUR_ZUSTEXT_2"
                        .Columns(i).Caption = uccFurZustext2.ValueCaption
                    Case "GLOBAL_MODEL"
                        .Columns(i).Caption = uccGlobal.ValueCaption
                    Case "ACL_KURZ"
                        .Columns(i).Caption = uchACL.ValueCaption
                    Case "UNZULASSIG"
                        .Columns(i).Caption = uccUnzulassig.ValueCaption
                    ' FUR_MODULE gets a caption even though it is hidden, so it reads correctly if
                    ' a user unhides it.
                    Case "FUR_MODULE"
                        .Columns(i).Caption = colString("3174")
                        .Columns(i).Visible = False
                    Case Else
                        .Columns(i).Visible = False
                End Select
            Next i
        End With

        gvZusText.ClearGrouping()
        gcZusText.ForceInitialize()
        gvZusText.OptionsSelection.EnableAppearanceFocusedCell = False

        'Positionieren
        If pSelId <> 0 Then
            Dim intRow As Integer

            ' The search starts at row handle 0 and matches the ID column's display text.
            ' DevExpress returns Integer.MinValue (the invalid row handle) when no row matches.
            intRow = gvZusText.LocateByDisplayText(intRow, gvZusText.Columns("ID"), CStr(pSelId))
            If intRow <> Integer.MinValue Then
                gvZusText.FocusedRowHandle = intRow
                ' The focus handler is called directly with Nothing arguments, so the handler must
                ' cope with a null sender and null event arguments.
                gvZusText_FocusedRowChanged(Nothing, Nothing)
            End If
        End If

        ' The ID field is never editable by hand, including after a refresh.
        ucnID.ValueLock = True
    End Sub

End Class
