' Handles the value and bracket parts of the criteria editor on the selection form. The value
' button opens an F_Selection_Values dialog for the field chosen in cbeFeldauswahl, seeds it with
' the current teWert text, and writes a non-empty result back to teWert. The bracket items insert
' parenthesis entries into lbcCriteria right after the current selection. isDateTime normalises
' typed date or date-time text in place.
Imports MidetorNGgen
Imports LanviVo
Imports CalbeTra
Imports DevExpress.XtraBars
Imports DevExpress.XtraBars.Docking
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraEditors.Repository

Partial Public Class F_Selection
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private Sub sbValue_Click(sender As Object, e As EventArgs) Handles sbValue.Click
        Dim strTyp As String
        Dim intID As Integer
        Dim boolMultiSelection As Boolean
        Dim strValueRead, strValue As String
        Dim MyForm As F_Selection_Values

        ' Nothing happens when the value box is read-only or no field is chosen.
        If teWert.Properties.ReadOnly = True Then Exit Sub
        If cbeFeldauswahl.SelectedIndex = -1 Then Exit Sub

        strTyp = C_Gen.TypGen(strComboTypFill)
        intID = cbeFeldauswahl.Properties.Items(cbeFeldauswahl.SelectedIndex).ID

        ' The dialog is also skipped when the column lookup for the chosen type and field ID
        ' returns the string "NULL".
        If C_Gen.GetColumn(strTyp, intID, False, True, "") = "NULL" Then Exit Sub
        ' Multi-selection is enabled only when an operator is selected and its item ID is 8.
        boolMultiSelection = (cbeOperator.SelectedIndex >= 0 AndAlso cbeOperator.Properties.Items(cbeOperator.SelectedIndex).ID = 8)
        MyForm = New F_Selection_Values
        strValueRead = MyForm.Run(strComboTypFill, cbeFeldauswahl.Properties.Items(cbeFeldauswahl.SelectedIndex).ID, boolMultiSelection, teWert.Text)
        ' An empty string from Run leaves teWert unchanged.
        If strValueRead <> "" Then teWert.Text = strValueRead
        MyForm.Dispose()

    End Sub

    ''' <summary>
    ''' With SelectedIndex -1 the bracket goes in at index 0. Otherwise it goes directly after the
    ''' selected entry. The selection then moves onto the new bracket, so repeated clicks add
    ''' brackets in sequence.
    ''' </summary>
    Private Sub bbiBracketLeft_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiBracketLeft.ItemClick
        lbcCriteria.Items.Insert(lbcCriteria.SelectedIndex + 1, New MyList("(", 0, "("))
        lbcCriteria.SelectedIndex += 1
    End Sub

    ''' <summary>
    ''' Uses the same insertion rule as the left bracket.
    ''' </summary>
    Private Sub bbiBracketRight_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiBracketRight.ItemClick
        lbcCriteria.Items.Insert(lbcCriteria.SelectedIndex + 1, New MyList(")", 0, ")"))
        lbcCriteria.SelectedIndex += 1
    End Sub

    ''' <summary>
    ''' Value is ByRef: it is always trimmed and runs of spaces are collapsed, even when the result
    ''' is False. A lone token that passes IsDate gets " 00:00:00" appended. Exactly two tokens need
    ''' a date first, and the time is rebuilt. Three or more tokens return False.
    ''' </summary>
    Private Function isDateTime(ByRef Value As String) As Boolean
        Dim resp As Boolean
        Dim arlValue() As String
        Dim strHelp As String

        resp = False
        strHelp = ""

        Value = Trim(Value)
        Do While InStr(Value, "  ") <> 0
            Value = Value.Replace("  ", " ")
        Loop
        If Value <> "" Then
            If InStr(Value, " ") = 0 Then
                If IsDate(Value) Then
                    Value = Value & " 00:00:00"
                    resp = True
                End If
            Else
                arlValue = Split(Value, " ")
                If UBound(arlValue) = 1 Then
                    If IsDate(arlValue(0)) Then
                        strHelp = arlValue(0)

                        arlValue = Split(arlValue(1), ":")
                        ' A non-numeric hour or one outside 0-23 drops the whole time for
                        ' 00:00:00, yet the result is still True. Example: "<date> 7:75" keeps
                        ' hour 7 formatted with "00", turns the out-of-range minute 75 into 00,
                        ' and adds 00 for the missing seconds.
                        If UBound(arlValue) >= 0 AndAlso IsNumeric(arlValue(0)) AndAlso CInt(arlValue(0)) >= 0 AndAlso CInt(arlValue(0)) <= 23 Then
                            strHelp &= " " & c_format.to_string(CInt(arlValue(0)), "00")

                            If UBound(arlValue) >= 1 AndAlso IsNumeric(arlValue(1)) AndAlso CInt(arlValue(1)) >= 0 AndAlso CInt(arlValue(1)) <= 59 Then
                                strHelp &= ":" & c_format.to_string(CInt(arlValue(1)), "00")
                            Else
                                strHelp &= ":" & "00"
                            End If

                            If UBound(arlValue) >= 2 AndAlso IsNumeric(arlValue(2)) AndAlso CInt(arlValue(2)) >= 0 AndAlso CInt(arlValue(2)) <= 59 Then
                                strHelp &= ":" & c_format.to_string(CInt(arlValue(2)), "00")
                            Else
                                strHelp &= ":" & "00"
                            End If
                        Else
                            strHelp &= " 00:00:00"
                        End If

                        resp = True
                        Value = strHelp
                    End If
                End If
            End If
        End If

        isDateTime = resp
    End Function


    ''' <summary>
    ''' Every listed caption and text is set to an empty string.
    ''' </summary>
    Private Sub strLanguageEntry()

        'Buttonns
        bbiAbfrageAnzeigen.Caption = ""
        bbiAbfragePrufen.Caption = ""
        bbiClear.Caption = ""
        bbiDeleteLine.Caption = ""
        bbiEinfugen.Caption = ""
        bbiGoFirst.Caption = ""
        bbiGoLast.Caption = ""
        bbiMoveDown.Caption = ""
        bbiMoveUp.Caption = ""
        bbiOder.Caption = ""
        bbiOK.Caption = ""
        bbiOneLeft.Caption = ""
        bbiOneRight.Caption = ""
        bbiUberschreiben.Caption = ""

        'GroupControls
        gcCriteria.Text = ""

        'Labels
        lcFeldauswahl.Text = ""
        lcOperator.Text = ""
        lcWert.Text = ""

        'SimpleButtons
        sbFields.Text = ""
        sbValue.Text = ""

    End Sub
End Class
