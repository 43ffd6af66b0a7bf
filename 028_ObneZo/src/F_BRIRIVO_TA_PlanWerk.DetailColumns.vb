' Sets up the columns of a detail grid view on the plan form and supplies the lookup data and
' captions those columns use. SetBM_DetailColumns first makes every column read-only except six
' input fields. It then gives each known field a caption, format or editor and hides every other
' column, and finally restores a saved layout unless the form is still loading. The lookup editors
' draw on getValueData and on the address caption helpers. AllowEditRow decides from the contract
' grid's row values whether a row may be planned and returns the reason when it may not.
Imports LanviVo
Imports DorlaVex
Imports MidetorAICore
Imports JalviVia
Imports DevExpress.Utils.Diagnostics
Imports ObraBex.MidetorNative
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraPrinting.Drawing
Imports DevExpress.XtraEditors
Imports DevExpress.XtraTreeList.Columns
Imports DevExpress.XtraGrid.Views.Grid

Partial Public Class F_BRIRIVO_TA_PlanWerk
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' DataSource is read through late binding as .Table, so the view must be bound to an object
    ''' exposing a Table member, such as a DataView, or this line fails at run time.
    ''' </summary>
    Private Sub SetBM_DetailColumns(ByVal pGvView As GridView)
        Dim dtSource As DataTable = pGvView.DataSource.Table
        ' Only AUSWAHL, VALUE_MENGE, VALUE_STK, VALUE_ID_ADR_TRANSPORTER, DATUM_PERIOD and
        ' BEMERKUNG stay editable. Each other column is looked up by its field name and passed to
        ' C_GridDX.ColumnReadOnly.
        For idx As Integer = 0 To pGvView.Columns.Count - 1
            Dim s As String = pGvView.Columns(idx).FieldName
            If s <> "AUSWAHL" AndAlso s <> "VALUE_MENGE" AndAlso s <> "VALUE_STK" AndAlso s <> "VALUE_ID_ADR_TRANSPORTER" AndAlso s <> "DATUM_PERIOD" AndAlso s <> "BEMERKUNG" Then
                C_GridDX.ColumnReadOnly(pGvView.Columns(s))
            End If
        Next

        With pGvView
            For cb = 0 To .Columns.Count - 1


                ' Each field named in a Case keeps its visibility and gets a caption. A field that
                ' no Case names falls to Case Else, so a new query column stays hidden until a
                ' Case is added here.
                Select Case .Columns(cb).FieldName
                    Case "AUSWAHL"
                        .Columns(cb).Caption = "Auswahl"
                    Case "DATUM"
                        .Columns(cb).Caption = ColString("1852")
                        C_GridDX.gvColumnFormat(.Columns(cb), "dd.MM.yyyy hh:mi")
                    Case "LAGERNAME"
                        .Columns(cb).Caption = ColString("521")
                    Case "VERTRAG_KOPF_NUMMER"
                        .Columns(cb).Caption = ColString("2194")
                    Case "NUMMER_EXTERN"
                        .Columns(cb).Caption = "Bahnhof"
                    Case "T_LIEFERART_KURZ"
                        .Columns(cb).Caption = ColString("857")
                    Case "DATUM_LIEFER_BIS"
                        .Columns(cb).Caption = ColString("768")
                    Case "MENGE_CW"
                        .Columns(cb).Caption = ColString("3942")
                        C_GridDX.gvColumnFormat(.Columns(cb), "0.00")
                    Case "MENGE_CW_CNT"
                        .Columns(cb).Caption = ColString("3943")
                        C_GridDX.gvColumnFormat(.Columns(cb), "0.00")
                    Case "SUM_MENGE"
                        .Columns(cb).Caption = ColString("3944")
                        C_GridDX.gvColumnFormat(.Columns(cb), "0.00")
                    Case "FREITEXT3"
                        .Columns(cb).Caption = ColString("774")
                    Case "KURZ_NATIO"
                        .Columns(cb).Caption = ColString("2158")
                    Case "ADR_ABHOLUNG_KURZBEZEICHNUNG"
                        .Columns(cb).Caption = ColString("2703")
                    Case "ADR_TRANSPORTER_KURZBEZEICHNUNG"
                        .Columns(cb).Caption = ColString("2232")
                    Case "ADR_LOGISTIKANSPRECHPARTNER_KURZBEZEICHNUNG"
                        .Columns(cb).Caption = ColString("2204")
                    Case "T_TRANSPORTMITTEL_KURZ"
                        .Columns(cb).Caption = ColString("2209")
                    ' The lookup is built from the ADR_TRANSPORTER table in dsGridDataSource, or
                    ' from getValueData's empty fallback table, which also has a KURZBEZEICHNUNG
                    ' column. Its columns are then relabelled with the address captions.
                    Case "VALUE_ID_ADR_TRANSPORTER"
                        .Columns(cb).Caption = ColString("2232") & " " & ColString("7")
                        .Columns(cb).ColumnEdit = getValueData("ADR_TRANSPORTER").FormatLookUpEdit("KURZBEZEICHNUNG")
                        RepositoryCaptionAdr(.Columns(cb).ColumnEdit)
                    Case "BEMERKUNG"
                        .Columns(cb).Caption = ColString("2214")
                        .Columns(cb).ColumnEdit = C_GridDX.FormatColText(2000)
                    Case "TSM_HAG_FORD_KURZ"
                        .Columns(cb).Caption = ColString("2562")
                    ' Hiding the text editor means the period can only be chosen through the date
                    ' picker, which FormatDatePicker configures with the arguments "WW" and True.
                    Case "DATUM_PERIOD"
                        .Columns(cb).Caption = ColString("3951")
                        Dim pDate As DevExpress.XtraEditors.Repository.RepositoryItemDateEdit = C_GridDX.FormatColDate()
                        pDate.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
                        FormatDatePicker("WW", True, pDate)
                        .Columns(cb).ColumnEdit = pDate

                    Case "MENGE_FREIG_ABFRACHT"
                        .Columns(cb).Caption = "gem. Menge"
                        C_GridDX.gvColumnFormat(.Columns(cb), "0.00")
                    Case "MENGE_CNT"
                        .Columns(cb).Caption = "gem. Menge Anzahl"
                        C_GridDX.gvColumnFormat(.Columns(cb), "0.00")

                    Case "BEREITS_ANZAHL_DISPO"
                        .Columns(cb).Caption = "Anzahl bereits Disponiert"
                        C_GridDX.gvColumnFormat(.Columns(cb), "0.00")

                    ' The two quantity input columns get numeric editors. Moving and hiding are
                    ' turned off so the user cannot shift them or remove them from the view.
                    Case "VALUE_MENGE"
                        .Columns(cb).Caption = ColString("3945")
                        .Columns(cb).ColumnEdit = C_GridDX.FormatColNum("#,###,##0.00")
                        .Columns(cb).OptionsColumn.AllowMove = False
                        .Columns(cb).OptionsColumn.AllowShowHide = False

                    Case "VALUE_STK"
                        .Columns(cb).Caption = ColString("3946")
                        .Columns(cb).ColumnEdit = C_GridDX.FormatColNum("###0.00")
                        .Columns(cb).OptionsColumn.AllowMove = False
                        .Columns(cb).OptionsColumn.AllowShowHide = False
                    Case "ID_T_HOLZART"
                        .Columns(cb).Caption = ColString("4129")
                        .Columns(cb).ColumnEdit = getValueData("HOLZART").FormatLookUpEdit("KURZ")
                    Case "T_HOLZSORTE_KURZ"
                        .Columns(cb).Caption = "Werk"
                    ' Hidden columns are also removed from the customization form, so the user
                    ' cannot bring them back.
                    Case Else
                        .Columns(cb).Visible = False
                        .Columns(cb).OptionsColumn.ShowInCustomizationForm = False
                End Select

            Next
        End With
        ' The stored layout under "BRIRIVO_PLAN_WERK_SUBGRID" is applied only outside loading and
        ' only after all captions and editors above are set.
        If bolLoad Then Return
        C_Position.LoadGridViewDX("BRIRIVO_PLAN_WERK_SUBGRID", pGvView)
    End Sub
    Private Sub bbiClose_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiClose.ItemClick
        Me.Close()
    End Sub


    ''' <summary>
    ''' Changes made while bolLoad is set are ignored, so filling the interval during load does not
    ''' trigger a refresh.
    ''' </summary>
    Private Sub beiLieferInterval_EditValueChanged(sender As Object, e As EventArgs) Handles beiLieferInterval.EditValueChanged
        If Not bolLoad Then
            Me.EnableButtons(True)
            Me.RefreshGrids()
        End If
    End Sub

    ''' <summary>
    ''' Returns True only when the row's TYP is "VM", both delivery dates are non-empty and
    ''' EDIT_PLAN is not "0". Each refusal writes its message into strMsq. A negative index returns
    ''' False and leaves strMsq unchanged. For example, TYP "VM" with DATUM_LIEFER_BIS empty yields
    ''' the FE-LG-07 message.
    ''' </summary>
    Private Function AllowEditRow(ByVal rowIndex As Integer, ByRef strMsq As String) As Boolean
        AllowEditRow = False
        If rowIndex < 0 Then Exit Function
        If gvVertrag.GetRowCellValue(rowIndex, "TYP").ToString = "VM" Then
            ' Or evaluates both date checks; the row is refused if either date is empty.
            If gvVertrag.GetRowCellValue(rowIndex, "DATUM_LIEFER_VON").ToString = "" Or
                      gvVertrag.GetRowCellValue(rowIndex, "DATUM_LIEFER_BIS").ToString = "" Then
                strMsq = GetMeldung("FE-LG-07")
                AllowEditRow = False
            Else
                ' The EDIT_PLAN check is reached only once both dates are present, so a row
                ' missing a date always reports FE-LG-07 rather than FE-LG-08.
                If gvVertrag.GetRowCellValue(rowIndex, "EDIT_PLAN").ToString = "0" Then
                    strMsq = GetMeldung("FE-LG-08")
                    AllowEditRow = False
                Else
                    AllowEditRow = True
                End If
            End If
        Else
            ' Any TYP other than "VM" is refused with the FE-LG-15 message, whatever its dates
            ' are.
            strMsq = GetMeldung("FE-LG-15")
            AllowEditRow = False
        End If

    End Function

    ''' <summary>
    ''' Returns the dataset table named TYP when it exists. Otherwise it returns an empty table with
    ''' the display columns the lookup editors ask for.
    ''' </summary>
    Private Function getValueData(TYP As String) As DataTable
        If Not dsGridDataSource Is Nothing AndAlso dsGridDataSource.Tables.Contains(TYP) Then
            getValueData = dsGridDataSource.Tables(TYP)
        Else
            ' With ID, KURZ, LANG and KURZBEZEICHNUNG present, FormatLookUpEdit("KURZ") and
            ' FormatLookUpEdit("KURZBEZEICHNUNG") still find their display column when the dataset
            ' lacks the table.
            getValueData = New DataTable
            getValueData.Columns.Add("ID")
            getValueData.Columns.Add("KURZ")
            getValueData.Columns.Add("LANG")
            getValueData.Columns.Add("KURZBEZEICHNUNG")
        End If
    End Function

    ''' <summary>
    ''' Builds the address filter from the type id. Types "1" and "2" append the ACL condition. Type
    ''' "9" also admits addresses flagged IST_LOGISTIKKOORDINATOR = 1, with the ACL condition
    ''' appended after the parentheses. Any other type gets no ACL condition.
    ''' </summary>
    Private Function ValueData_Address(ByVal ID_T_JALVEVIA_ADRESS_TYP As String, ByVal pAllowNull As Boolean) As DataTable


        Dim strSQL As String
        strSQL = " TSP_T_KAT_ADRESS_JALVEVIA_ADRESS.ID_T_JALVEVIA_ADRESS_TYP = " & ID_T_JALVEVIA_ADRESS_TYP
        Select Case ID_T_JALVEVIA_ADRESS_TYP

            Case "1"
                strSQL = strSQL & MidetorNGgen.C_Selection.ACL("ADR", LanviVo.C_SharedData.ID_ACL)

            Case "2"
                strSQL = strSQL & MidetorNGgen.C_Selection.ACL("ADR", LanviVo.C_SharedData.ID_ACL)

            Case "9"
                strSQL = "( " & strSQL & " OR  ISNULL(ADR.IST_LOGISTIKKOORDINATOR,0) = 1 ) " _
                                               & MidetorNGgen.C_Selection.ACL("ADR", LanviVo.C_SharedData.ID_ACL)
        End Select

        ' The inner query joins through the address categories and can return one ID several
        ' times. Selecting by ADR.ID IN (...) gives each address a single row, ordered by NUMMER
        ' cast to numeric.
        ValueData_Address = C_Data.Table(" SELECT ADR.ID, ADR.NUMMER,ADR.KURZBEZEICHNUNG, LEFT(ADR.FIRMA,100) FIRMA, ADR.NAME,ADR.VORNAME,ADR.STRASSE,ADR.PLZ,ADR.ORT " &
                                        " FROM ADR " &
                                        " WHERE ADR.ID IN ( " &
                                        " SELECT ADR.ID FROM ADR " &
                                        " LEFT JOIN ADR_KAT ON ADR_KAT.ID_ADR = ADR.ID" &
                                        " LEFT JOIN T_KAT_ADRESS ON T_KAT_ADRESS.ID = ADR_KAT.ID_T_KAT_ADRESS" &
                                        " LEFT JOIN TSP_T_KAT_ADRESS_JALVEVIA_ADRESS ON TSP_T_KAT_ADRESS_JALVEVIA_ADRESS.ID_T_KAT_ADRESS = T_KAT_ADRESS.ID" &
                                        " WHERE " & strSQL & ") " &
                                        " ORDER BY cast(ADR.NUMMER as numeric) ")

        ' With pAllowNull, an all-empty row is inserted at position 0 so a lookup on this table
        ' offers a blank choice first.
        If pAllowNull Then

            Dim pRow As DataRow

            pRow = ValueData_Address.NewRow
            ValueData_Address.Rows.InsertAt(pRow, 0)
        End If



    End Function
    ''' <summary>
    ''' Relabels every column of the lookup editor through getAdrCaption.
    ''' </summary>
    Private Sub RepositoryCaptionAdr(ByRef pRep As DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit)
        With pRep
            For cb = 0 To .Columns.Count - 1
                With .Columns(cb)
                    .Caption = getAdrCaption(.FieldName)
                End With
            Next
        End With
    End Sub
    ''' <summary>
    ''' Does the same for a search lookup's popup view and also hides the ID column there.
    ''' </summary>
    Private Sub RepositorySearchCaptionAdr(ByRef pRep As DevExpress.XtraEditors.Repository.RepositoryItemSearchLookUpEdit)
        With pRep.View
            For cb = 0 To .Columns.Count - 1
                With .Columns(cb)
                    .Caption = getAdrCaption(.FieldName)
                    If .FieldName = "ID" Then
                        .Visible = False
                    End If
                End With
            Next
        End With
    End Sub

    ''' <summary>
    ''' Maps address field names to their ColString captions. Any other name is returned unchanged,
    ''' so unknown columns show their raw field name.
    ''' </summary>
    Private Function getAdrCaption(ByVal strName As String) As String
        Select Case strName
            Case "NUMMER"
                getAdrCaption = ColString("1000") '"Nummer"
            Case "KURZBEZEICHNUNG"
                getAdrCaption = ColString("1003") '"Kurzbezeichnung"
            Case "FIRMA"
                getAdrCaption = ColString("1004") ' "Firma"
            Case "NAME"
                getAdrCaption = ColString("1007") '"Name"
            Case "VORNAME"
                getAdrCaption = ColString("1006") '"Vorname"
            Case "STRASSE"
                getAdrCaption = ColString("1008") '"Strasse"
            Case "PLZ"
                getAdrCaption = ColString("1009") '"PLZ"
            Case "ORT"
                getAdrCaption = ColString("1010") '"Ort"
            Case Else
                getAdrCaption = strName
        End Select
    End Function

End Class
