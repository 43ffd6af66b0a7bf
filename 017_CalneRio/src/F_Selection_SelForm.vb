' Lets the user pick one entry from a list whose contents depend on the mode string passed to the
' constructor: fixed comparison operators, field names from C_GenOld.ComboTypFill for a navigation
' node, or fixed sample values. Load fills lvSelection and preselects the entry that matches the
' incoming value. If there is no incoming value, it selects the first entry. When the form closes,
' the selected item's text is copied into that mode's public field and Tag is set to the mode. The
' caller reads the choice from these public members after the form is gone.
Imports MidetorNGgen
Public Class F_Selection_SelForm
    Private ReadOnly _Identify As String
    Private ReadOnly _tvTag As String
    Public strOperator As String
    Public strFieldChooser As String
    Public strValue As String
    ''' <summary>
    ''' Position of the chosen item in lvSelection. It is written only in FormClosed, and only when
    ''' an item is selected, so otherwise it keeps its earlier value.
    ''' </summary>
    Public indexOfSelectedItem As Integer
    ''' <summary>
    ''' Set by MouseMove and checked by DoubleClick to decide whether a double-click closes the
    ''' form.
    ''' </summary>
    Public boolStateImageDC As Boolean = False
    ''' <summary>
    ''' identify must be "Operator", "FieldChooser" or "Value"; any other value leaves the list
    ''' empty and returns nothing. tvTag is the navigation node whose fields FieldChooser lists.
    ''' </summary>
    Sub New(ByVal identify As String, ByVal f_ch As String, ByVal operat As String, ByVal val As String, Optional ByVal tvTag As String = "")

        'This call is required by designer
        InitializeComponent()

        'Add any initialization after InitializeComponent() is called.
        _Identify = identify
        strOperator = operat
        strFieldChooser = f_ch
        strValue = val
        _tvTag = tvTag
    End Sub

    ''' <summary>
    ''' Fills the list for the current mode, gives every item state image 0, and then selects the
    ''' item whose text equals the incoming value. lvSelection.Select() moves focus to the list so
    ''' the highlight shows and Enter reaches KeyDown.
    ''' </summary>
    Private Sub F_Selection_SelForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Select Case _Identify
            Case "Operator"
                lvSelection.Items.Add("=")
                lvSelection.Items.Add(">")
                lvSelection.Items.Add("<")
                lvSelection.Items.Add(">=")
                lvSelection.Items.Add("<=")
                lvSelection.Items.Add("<>")
                lvSelection.Items.Add("LIKE")
                lvSelection.Items.Add("IN")

                Dim i As Integer
                For i = 0 To lvSelection.Items.Count - 1
                    lvSelection.Items(i).StateImageIndex = 0
                Next
                ' An empty incoming operator has nothing to match, so the first entry, "=", is
                ' preselected instead.
                If strOperator <> "" And Not IsDBNull(strOperator) Then
                    Dim ix As Integer
                    For ix = 0 To lvSelection.Items.Count - 1

                        If lvSelection.Items.Item(ix).Text = strOperator Then
                            lvSelection.Items.Item(ix).Selected = True
                            lvSelection.Select()
                        End If
                    Next
                Else
                    lvSelection.Items(0).Selected = True
                    lvSelection.Select()
                End If

            Case "FieldChooser"
                ' Field names come from ComboTypFill for the node in _tvTag, so the list holds
                ' whatever that call adds.
                C_GenOld.ComboTypFill(_tvTag, lvSelection, "")
                Dim i As Integer
                For i = 0 To lvSelection.Items.Count - 1
                    lvSelection.Items(i).StateImageIndex = 0
                Next
                If strFieldChooser <> "" And Not IsDBNull(strFieldChooser) Then
                    Dim ix As Integer
                    For ix = 0 To lvSelection.Items.Count - 1
                        If lvSelection.Items.Item(ix).Text = strFieldChooser Then
                            lvSelection.Items.Item(ix).Selected = True
                            ' EnsureVisible scrolls the list so the matched field is shown even
                            ' when it lies below the visible rows.
                            lvSelection.Items.Item(ix).EnsureVisible()
                            lvSelection.Select()
                        End If
                    Next
                Else
                    lvSelection.Items(0).Selected = True
                    lvSelection.Select()
                End If

            Case "Value"
                lvSelection.Items.Add("1")
                lvSelection.Items.Add("2")
                lvSelection.Items.Add("3")
                lvSelection.Items.Add("10")
                lvSelection.Items.Add("15")
                lvSelection.Items.Add("20")
                lvSelection.Items.Add("100")
                lvSelection.Items.Add("200")

                lvSelection.Items.Add("A")
                lvSelection.Items.Add("B")
                lvSelection.Items.Add("C3")
                lvSelection.Items.Add("D456")
                lvSelection.Items.Add("LasicA")
                lvSelection.Items.Add("Bobor")
                lvSelection.Items.Add("45")
                lvSelection.Items.Add("1500")
                Dim i As Integer
                For i = 0 To lvSelection.Items.Count - 1
                    lvSelection.Items(i).StateImageIndex = 0
                Next
                If strValue <> "" And Not IsDBNull(strValue) Then
                    Dim ix As Integer
                    For ix = 0 To lvSelection.Items.Count - 1

                        If lvSelection.Items.Item(ix).Text = strValue Then
                            lvSelection.Items.Item(ix).Selected = True
                            lvSelection.Items.Item(ix).EnsureVisible()
                            lvSelection.Select()
                        End If
                    Next
                Else
                    lvSelection.Items(0).Selected = True
                    lvSelection.Select()
                End If
        End Select
    End Sub
    ''' <summary>
    ''' Any way of closing commits the current selection: OK, Enter, an accepted double-click or the
    ''' window's close box. With no selection, the public fields keep the values passed in and Tag
    ''' is not set here.
    ''' </summary>
    Private Sub F_Selection_SelForm_FormClosed(sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed
        If lvSelection.SelectedItems.Count > 0 Then
            Select Case _Identify
                Case "Operator"
                    strOperator = ""
                    ' ListViewItem.ToString yields "ListViewItem: {text}". Mid starts one past the
                    ' first "{" and Replace drops "}". For ">=", "{" is at position 15, so Mid
                    ' from 16 gives ">=}" and the result is ">=". The blank assignment just before
                    ' is overwritten at once.
                    strOperator = Replace(Mid(lvSelection.SelectedItems.Item(0).ToString, InStr(lvSelection.SelectedItems.Item(0).ToString, "{") + 1), "}", "")
                Case "FieldChooser"
                    strFieldChooser = ""
                    strFieldChooser = Replace(Mid(lvSelection.SelectedItems.Item(0).ToString, InStr(lvSelection.SelectedItems.Item(0).ToString, "{") + 1), "}", "")
                Case "Value"
                    strValue = ""
                    strValue = Replace(Mid(lvSelection.SelectedItems.Item(0).ToString, InStr(lvSelection.SelectedItems.Item(0).ToString, "{") + 1), "}", "")
            End Select
            ' Tag tells the caller which of the three fields was just filled.
            Me.Tag = _Identify
            ' SelectedIndices(0) is the lowest selected index, which matches the SelectedItems(0)
            ' used above.
            indexOfSelectedItem = lvSelection.SelectedIndices.Item(0)
        End If
    End Sub
    ''' <summary>
    ''' Only closes the form; FormClosed captures the selection.
    ''' </summary>
    Private Sub btnOk_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        Me.Close()
    End Sub

    Private Sub F_Selection_SelForm_Resize(sender As System.Object, e As System.EventArgs) Handles MyBase.Resize

        ' Keeps the single column 5 pixels narrower than the list. For example, a 300-pixel list
        ' gets a 295-pixel column.
        lvSelection.Columns.Item(0).Width = lvSelection.Width - 5

    End Sub

    ''' <summary>
    ''' Enter copies the selection the same way FormClosed does and then closes. FormClosed repeats
    ''' the copy and also records indexOfSelectedItem.
    ''' </summary>
    Private Sub lvSelection_KeyDown(sender As Object, e As KeyEventArgs) Handles lvSelection.KeyDown

        If e.KeyCode = Keys.Enter Then
            If lvSelection.SelectedItems.Count > 0 Then

                Select Case _Identify
                    Case "Operator"
                        strOperator = ""
                        strOperator = Replace(Mid(lvSelection.SelectedItems.Item(0).ToString, InStr(lvSelection.SelectedItems.Item(0).ToString, "{") + 1), "}", "")
                    Case "FieldChooser"
                        strFieldChooser = ""
                        strFieldChooser = Replace(Mid(lvSelection.SelectedItems.Item(0).ToString, InStr(lvSelection.SelectedItems.Item(0).ToString, "{") + 1), "}", "")
                    Case "Value"
                        strValue = ""
                        strValue = Replace(Mid(lvSelection.SelectedItems.Item(0).ToString, InStr(lvSelection.SelectedItems.Item(0).ToString, "{") + 1), "}", "")
                End Select
                Me.Tag = _Identify
                Me.Close()
            End If
        End If

    End Sub

    ''' <summary>
    ''' A double-click closes the form, and so commits the item, only when the last MouseMove put
    ''' the pointer beyond X = 20. A double-click in the leftmost 20 pixels leaves the form open.
    ''' </summary>
    Private Sub lvSelection_DoubleClick(sender As Object, e As EventArgs) Handles lvSelection.DoubleClick
        If boolStateImageDC Then
            Me.Close()
        End If

    End Sub

    Private Sub lvSelection_MouseMove(sender As Object, e As MouseEventArgs) Handles lvSelection.MouseMove
        ' e.X is in list client coordinates, so 20 is measured from the list's left edge.
        If e.X > 20 Then
            boolStateImageDC = True
        Else
            boolStateImageDC = False
        End If
    End Sub
End Class
