' A modal pick list for choosing rows from a DataTable. Run takes a caption, the IDs to preselect,
' the table and a saved layout string. It builds ListView columns from table column 1 onward and
' one item per row, keeping column 0 in each item's Tag. It then shows the form and returns True
' only when OK is pressed with at least one row selected, after which the caller reads ValueID,
' Value, Value Long and ValueModel. Typing filters against OriginalListViewItems, and clicking a
' header sorts through ListViewComparer. VisibleChanged applies the semicolon layout string when
' the form is shown and rebuilds it with Model when it hides.
Imports System.ComponentModel
Imports System.Drawing.Design
Imports Microsoft.VisualBasic.FileIO
Imports DevExpress.Utils

Public Class GridHelpGALBEVIK
    Public WriteOnly Property ValueCaptionbOK() As String
        Set(ByVal Value As String) ' OK Button
            bOK.Text = Value
        End Set
    End Property
    Public WriteOnly Property ValueCaptionbCancel() As String
        Set(ByVal Value As String)
            bCancel.Text = Value
        End Set
    End Property
    Public WriteOnly Property ValueMultiselect() As Boolean
        Set(ByVal Value As Boolean)
            ListView1.MultiSelect = Value
        End Set
    End Property
    ''' <summary>
    ''' Joins the Tag of every selected item, which holds table column 0. For example, selected rows
    ''' tagged 7 and 12 give "7,12", and no selection gives an empty string.
    ''' </summary>
    Public ReadOnly Property ValueID() As String 'Value als ID zurück geben (die Spalte 0 der DB aus dem Value aufbauen)
        Get
            Dim I As Integer
            ValueID = ""
            For I = 0 To ListView1.SelectedItems.Count - 1
                ValueID = ValueID & IIf(ValueID = "", "", ",") & ListView1.SelectedItems(I).Tag
            Next I
        End Get
    End Property
    Public ReadOnly Property Value() As String 'Value zurück geben
        Get
            Dim I As Integer
            Value = ""
            For I = 0 To ListView1.SelectedItems.Count - 1
                Value = Value & IIf(Value = "", "", ",") & ListView1.SelectedItems(I).Text
            Next I
        End Get
    End Property
    ''' <summary>
    ''' Joins the first subitem, which is table column 2, of each selected item. The subitem count
    ''' is checked on the first selected item, so with only one visible column the result stays
    ''' empty.
    ''' </summary>
    Public ReadOnly Property ValueLong() As String 'Value['Langer' Text, die 2. Spalte] zurück geben
        Get
            Dim I As Integer
            ValueLong = ""
            For I = 0 To ListView1.SelectedItems.Count - 1
                If ListView1.SelectedItems.Item(0).SubItems.Count > 1 Then
                    ValueLong = ValueLong & IIf(ValueLong = "", "", ",") & ListView1.SelectedItems(I).SubItems(1).Text
                End If
            Next I
        End Get
    End Property
    ''' <summary>
    ''' Holds the layout string passed to Run until the form hides, then the output of Model, or
    ''' "DELETE" after the reset menu item.
    ''' </summary>
    Public ReadOnly Property ValueModel() As String
        Get
            ValueModel = ModelValue
        End Get
    End Property


    ''' <summary>
    ''' Comma-separated IDs compared as text against each item's Tag to preselect rows.
    ''' </summary>
    Private IdValue As String  'Vorbelegter Value (wird nur im Code eingestellt)
    Private DataSourceTable As DataTable ' Tabelle mit der Schlüssel(NUMMER oder KEY) in Spalte 0 abgelegt ist.
    ''' <summary>
    ''' Filled only by the first FillListViewWithOriginalData after Run clears it, so filtering
    ''' always searches that first set of items.
    ''' </summary>
    Private ReadOnly OriginalListViewItems As New List(Of ListViewItem)() ' Neue Liste zur Speicherung der originalen Einträge
    ''' <summary>
    ''' Run sets this to -1, so the first header click counts as a new column.
    ''' </summary>
    Private PreviouslySortedColumn As Integer ' Speichert die zuletzt sortierte Spalte
    Private ModelValue As String
    ''' <summary>
    ''' Bounds of the calling window, used as the origin for stored offsets and for centering on
    ''' reset.
    ''' </summary>
    Private MasterLeft As Integer
    Private MasterTop As Integer
    Private MasterHeight As Integer
    Private MasterWidth As Integer

    ''' <summary>
    ''' When both are 0 the master's Left/Top is the origin for offsets; otherwise these values are.
    ''' </summary>
    Private PosX As Integer
    Private PosY As Integer
    '************************************************
    '*********     Model                     ********
    '************************************************
    Private Function Model() As String
        If PosX = 0 And PosY = 0 Then
            Model = Me.Width & ";" & Me.Height & ";" & (Me.Left - MasterLeft) & ";" & (Me.Top - MasterTop)
        Else
            Model = Me.Width & ";" & Me.Height & ";" & (Me.Left - PosX) & ";" & (Me.Top - PosY)
        End If
        For i = 0 To ListView1.Columns.Count - 1
            Model = Model & ";" & ListView1.Columns(i).Width
        Next
    End Function
    '************************************************
    '*********     Initialisierung Listview  ********
    '************************************************
    Private Sub FillListViewWithOriginalData()
        Dim Original As Boolean
        Dim I As Integer
        Dim C As Integer
        Dim Field As String
        Dim item As ListViewItem
        Dim row As DataRow
        ' Only a fill made while the snapshot is empty records items; later refills add fresh
        ' items and leave the snapshot unchanged.
        Original = (OriginalListViewItems.Count <= 0)
        For I = 0 To DataSourceTable.Rows.Count - 1
            item = New ListViewItem()
            row = DataSourceTable.Rows(I)

            ' Column 0 is skipped because it becomes the Tag; column 1 is the item text and later
            ' columns are subitems.
            For C = 1 To DataSourceTable.Columns.Count - 1 'jede Spalte aufbauen
                If IsDBNull(row(C)) Then 'je DB-Feld (Spalte) in die Zelle übertragen
                    ' A null in the first visible column shows <leer>. Nulls or empty values
                    ' elsewhere become a single space further down.
                    Field = IIf(C = 1, "<leer>", "")
                Else
                    Field = row(C)
                End If
                If C = 1 Then
                    item.Text = Field
                    item.Tag = row(0).ToString
                Else
                    item.SubItems.Add(IIf(Field = "", " ", Field))
                End If
            Next C
            ListView1.Items.Add(item)
            If Original Then OriginalListViewItems.Add(item)
        Next I
        If ListView1.Items.Count Then
            Dim select_first_time As Boolean = True
            'Die notwendige/n Zeile/n selektieren
            Dim items() As String = Split(IdValue, ",")

            ' Walking from the last item down means the last EnsureVisible call is for the
            ' lowest-index match, so that row ends up scrolled into view.
            For I = ListView1.Items.Count - 1 To 0 Step -1
                For C = 0 To UBound(items)
                    If ListView1.Items(I).Tag = items(C) Then
                        ListView1.Items(I).Selected = True
                        ListView1.Items(I).EnsureVisible()
                        select_first_time = False
                    End If
                Next C
            Next I
            If select_first_time Then 'wenn nix gefunden wurde den ersten Eintrag markieren
                ListView1.Items(0).Selected = True
                ListView1.Items(0).EnsureVisible()
            End If
            ' Gives the list focus so typed keys reach the KeyPress filter.
            ListView1.Select()
        End If
    End Sub
    '************************************************
    '*********     Show - Einsprung          ********
    '************************************************
    '^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^
    '^^
    '^^ Values(pId, pDt, pIdvalue, pModelValue)
    '^^ pId      = ID der Records
    '^^ pDt      = Daten die Angezeigt werden sollen
    '^^ pIdValue = Platz mit Trennzeichen "," für die Zu übergebenden ID's.
    '^^ pModelValue '^^ Modelinformation Fensterbreite(Width), -höhe(Height), -Links(Left) und -Oben(Top) sowie für jede Spalte, die Breite.
    '^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^
    Public Function Run(pCaption As String, pValueID As String, pDt As DataTable, pModelValue As String, pMasterLeft As Integer, pMasterTop As Integer,
             pMasterHeight As Integer, pMasterWidth As Integer, pPosX As Integer, pPosY As Integer) As Boolean
        ' All arguments are stored before the dialog opens because the VisibleChanged handler,
        ' raised by ShowDialog, reads ModelValue, the master bounds and PosX/PosY.
        Run = False ' Voreinstellung REsultat
        Text = pCaption
        IdValue = pValueID
        DataSourceTable = pDt
        ModelValue = pModelValue
        MasterLeft = pMasterLeft
        MasterTop = pMasterTop
        MasterHeight = pMasterHeight
        MasterWidth = pMasterWidth
        PosX = pPosX
        PosY = pPosY
        PreviouslySortedColumn = -1
        lFind.Text = ""
        ' Neue Liste zur Speicherung der originalen Einträge leeren
        OriginalListViewItems.Clear()

        '================================================================
        '=  Spalten mit Text versehen
        '=  Ein EF-Feld erkennen nicht die Spale(1) = NUMMER oder KEY = EF-Feldname
        '=  Für den Text (kurz)  die Spale(1) = KURZ  oder "SHORT"
        '=  Für den Text (lang)  die Spale(2) = LANG  oder LONG_
        '=  Sonst wird der DB-Spaltenname verwendet
        '================================================================

        ListView1.View = View.Details
        ListView1.Columns.Clear()
        Dim I As Integer
        ' Table column 0 gets no ListView column, and each header key is the table column index as
        ' text. A table with only one column leaves Columns empty, so Run returns False without
        ' showing the form.
        For I = 1 To DataSourceTable.Columns.Count - 1
            Select Case DataSourceTable.Columns(I).ColumnName
                Case "NUMMER"
                    ListView1.Columns.Add(I.ToString, "Schlüssel")
                Case "KURZ", "SHORT"
                    ListView1.Columns.Add(I.ToString, "Kurztext")
                Case "LANG", "LONG_"
                    ListView1.Columns.Add(I.ToString, "Langtext")
                Case Else
                    ListView1.Columns.Add(I.ToString, DataSourceTable.Columns(I).ColumnName)
            End Select
        Next I

        '================================================================
        '=  Listview aufbauen
        '================================================================
        ListView1.Items.Clear()
        If Not ListView1.Columns.Count = 0 Then
            FillListViewWithOriginalData()
            ' ShowDialog blocks until the form closes. Cancel, or OK with nothing selected, leaves
            ' the result False.
            If ShowDialog = DialogResult.OK Then
                If ListView1.SelectedItems.Count Then Run = True
            End If
        End If

    End Function
    '************************************************
    '*********     Clickevent -ColumnClick  ********
    '************************************************
    Private Sub ListView1_ColumnClick(sender As Object, e As ColumnClickEventArgs) Handles ListView1.ColumnClick
        ' Clears the search text before sorting; the items currently listed stay as they are.
        lFind.Text = ""
        ListViewSort(e.Column)
    End Sub
    '************************************************
    '*********     Clickevent -KeyDown       ********
    '************************************************

    Private Sub ListView1_KeyDown(sender As Object, e As KeyEventArgs) Handles ListView1.KeyDown
        ' Delete only clears the search label; the list is rebuilt on the next typed key.
        If e.KeyCode = Keys.Delete Then
            lFind.Text = ""
        End If
    End Sub
    '************************************************
    '*********     Clickevent - Keypress     ********
    '************************************************
    Private Sub ListView1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles ListView1.KeyPress
        SelectLOV_Fendario(e)
    End Sub
    '************************************************
    '*********     Function -  FinditemValid ********
    '************************************************
    Private Function IsItemValid(item As ListViewItem, value As String) As Boolean
        ' A case-insensitive substring test over all subitems, which include the item text as the
        ' first one. For example, "ber" matches "Berlin".
        For Each subitem As ListViewItem.ListViewSubItem In item.SubItems
            Dim s As String = subitem.Text
            Dim indexFound As Integer = s.ToUpper().IndexOf(value.ToUpper())
            If indexFound >= 0 Then
                Return True
            End If
        Next
        Return False
    End Function
    '************************************************
    '*********     Function -  SelectLOV_Fendario   **
    '************************************************
    Private Sub SelectLOV_Fendario(e As KeyPressEventArgs)

        ' Character code 8 is Backspace. Removing from an empty search leaves it empty, so the
        ' full list is rebuilt below.
        If AscW(e.KeyChar) = 8 Then
            ' Backspace: letztes Zeichen des Suchtextes entfernen
            If Not lFind.Text = "" Then lFind.Text = Mid(lFind.Text, 1, Len(lFind.Text) - 1)

        Else
            ' Every other character, including control characters, is appended to the search text.
            lFind.Text = lFind.Text & e.KeyChar
        End If
        '============
        ' Leeren Sie die Listen-Ansicht, um neue Ergebnisse anzuzeigen
        ListView1.Items.Clear()

        If lFind.Text = "" Then
            ' Rebuilds from DataSourceTable with new items and applies the IdValue preselection
            ' again.
            FillListViewWithOriginalData() 'Original nochmals aufbauen
        Else
            ' The snapshot items themselves are re-added, which is possible because Items.Clear
            ' removed them from the list first.
            Dim filteredItems = From i In OriginalListViewItems Where IsItemValid(i, lFind.Text) Select i

            ' Fügen Sie die gefilterten Elemente wieder hinzu
            For Each item In filteredItems
                ListView1.Items.Add(item)
            Next
        End If
        ' Markieren Sie den ersten gefundenen Eintrag, falls noch Einträge vorhanden sind
        If ListView1.Items.Count > 0 And Not lFind.Text = "" Then
            ' After each filtering key press the first remaining row is selected.
            ListView1.Items(0).Selected = True
            ListView1.Items(0).EnsureVisible()
            ListView1.Select()
        End If
        '============

        e.Handled = True
    End Sub
    '************************************************
    '*********     Clickevent - LostFocus    ********
    '************************************************
    Private Sub ListView1_LostFocus(sender As Object, e As EventArgs) Handles ListView1.LostFocus
    End Sub
    '************************************************
    '*********     Clickevent - DoubleClick  ********
    '************************************************
    Private Sub ListView1_MouseDoubleClick(sender As Object, e As MouseEventArgs) Handles ListView1.MouseDoubleClick
        ' Triggers the OK button as if it were clicked, but only when a row is selected.
        If ListView1.SelectedItems.Count Then
            bOK.PerformClick()
        End If
    End Sub
    '************************************************
    '*********     Eigenschaften setzen      ********
    '************************************************
    Private Sub GridHelp_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        If Visible Then
            If Not ModelValue = "" Then
                Dim ModelValueArr() As String = Split(ModelValue, ";")
                ' Pads the array to four layout fields plus one per current column. Missing
                ' entries from a shorter string fail IsNumeric, which clears ModelValue and falls
                ' back to the default layout.
                ReDim Preserve ModelValueArr(3 + ListView1.Columns.Count)
                If IsNumeric(ModelValueArr(0)) Then
                    Width = ModelValueArr(0)
                Else
                    ModelValue = ""
                End If
                If IsNumeric(ModelValueArr(1)) Then
                    Height = ModelValueArr(1)
                Else
                    ModelValue = ""
                End If
                ' Offsets are added to the same origin Model subtracted, so a stored
                ' "400;300;50;20" reopens 50 pixels right of and 20 below that origin.
                If PosX = 0 And PosY = 0 Then ' nur wenn die Position nicht Override wird
                    If IsNumeric(ModelValueArr(2)) Then
                        Left = MasterLeft + ModelValueArr(2)
                    Else
                        ModelValue = ""
                    End If
                    If IsNumeric(ModelValueArr(3)) Then
                        Top = MasterTop + ModelValueArr(3)
                    Else
                        ModelValue = ""
                    End If
                Else
                    If IsNumeric(ModelValueArr(2)) Then
                        Left = PosX + ModelValueArr(2)
                    Else
                        ModelValue = ""
                    End If
                    If IsNumeric(ModelValueArr(3)) Then
                        Top = PosY + ModelValueArr(3)
                    Else
                        ModelValue = ""
                    End If
                End If
                For i As Integer = 0 To ListView1.Columns.Count - 1
                    If IsNumeric(ModelValueArr(i + 4)) Then
                        ListView1.Columns(i).Width = ModelValueArr(i + 4)
                    Else
                        ModelValue = ""
                    End If
                Next
                ' wenn Error im Modelstring hat Modelvalue = ""
                If ModelValue = "" Then defaulPositionSize()
            Else ' Default setzen
                defaulPositionSize()
            End If
        Else ' Unload
            ' On hide, the current layout is stored unless a reset was chosen, and ValueModel
            ' returns this string after ShowDialog.
            If Not ModelValue = "DELETE" Then ModelValue = Model()
        End If
    End Sub
    ''' <summary>
    ''' Starts from MinimumSize and gives each column the larger of its content width and header
    ''' width. It then sets the form width to their sum and widens the form one pixel at a time, at
    ''' most 100 times, while the list's client height is below its border-adjusted height.
    ''' </summary>
    Private Sub defaulPositionSize()
        Dim i As Integer
        Dim gesamtbreite As Integer
        Dim optimalBreite As Integer
        Dim aktBreite As Integer
        Dim aktHoehe As Integer
        Dim Listenhoehe As Integer
        Dim Listenbreite As Integer
        Dim TotalHeight As Integer
        Dim TotalWidth As Integer
        Dim diffY As Integer
        Dim diffX As Integer

        Width = MinimumSize.Width ' Startweite ist Mindestbreite
        Height = MinimumSize.Height ' Startweite ist Mindestbreite

        '  ****** L i s t e   B r e i t e   a n p a s s e n ************************************

        For i = 0 To ListView1.Columns.Count - 1
            ListView1.Columns(i).AutoResize(ColumnHeaderAutoResizeStyle.ColumnContent)
            aktBreite = ListView1.Columns(i).Width
            ListView1.Columns(i).AutoResize(ColumnHeaderAutoResizeStyle.HeaderSize)
            optimalBreite = ListView1.Columns(i).Width
            ' For example, a content width of 60 and a header width of 85 give 85.
            ListView1.Columns(i).Width = IIf(optimalBreite > aktBreite, optimalBreite, aktBreite)

            gesamtbreite = gesamtbreite + ListView1.Columns(i).Width
        Next

        Width = gesamtbreite

        diffY = 0
        ' Subtracts 4 pixels for a 3D border, 2 for a single border and nothing for none.
        Select Case ListView1.BorderStyle
            Case BorderStyle.Fixed3D
                Listenhoehe = ListView1.Height - 4
            Case BorderStyle.FixedSingle
                Listenhoehe = ListView1.Height - 2
            Case BorderStyle.None
                Listenhoehe = ListView1.Height - 0
        End Select

        While ListView1.ClientSize.Height < Listenhoehe And diffY < 100
            Width = Width + 1 ' bis Vertical Scroll da ist.
            diffY = diffY + 1 ' max 100 Schritte
        End While
    End Sub
    '************************************************
    '*********     ListView1_SortColumn      ********
    '************************************************
    Private Sub ListViewSort(ByVal pColumn As Integer)
        ' Reuses the current sorter when it is a ListViewComparer, so its state carries over;
        ' otherwise a new one is used.
        Dim cmp As New ListViewComparer

        If ListView1.ListViewItemSorter Is Nothing Then
        ElseIf Not ListView1.ListViewItemSorter.GetType().ToString = cmp.GetType().ToString Then
        Else
            cmp = ListView1.ListViewItemSorter  'Wer ist der Sortier-Vergleicher?
        End If

        ' Change the Sorting Order 
        If pColumn <> PreviouslySortedColumn Then
            ' A column other than PreviouslySortedColumn resets the order, so the toggle below
            ' starts it at Ascending.
            ListView1.Sorting = SortOrder.None
        End If
        If ListView1.Sorting = SortOrder.Ascending _
            Then ListView1.Sorting = SortOrder.Descending _
        Else ListView1.Sorting = SortOrder.Ascending

        ' Set the sort icon in the column Header 
        LVSort.SetSortIcons(ListView1, PreviouslySortedColumn, pColumn)

        cmp.SortColumn = pColumn

        ' Assigning the sorter makes the ListView re-sort its items with it.
        ListView1.ListViewItemSorter = cmp

    End Sub

    Private Sub SetDefaultSizeAndPositionToolStripMenuItem_Click_1(sender As Object, e As EventArgs) Handles SetDefaultSizeAndPositionToolStripMenuItem.Click
        defaulPositionSize()
        ' Centers the form on the master. For example, a master at 100,100 sized 800x600 with a
        ' 400x300 form gives Left 300 and Top 250.
        Me.Left = MasterLeft + MasterWidth / 2 - Width / 2
        Me.Top = MasterTop + MasterHeight / 2 - Height / 2
        ' The hide handler keeps this marker instead of storing the layout, so ValueModel reports
        ' the reset to the caller.
        ModelValue = "DELETE"
    End Sub

    Private Sub SaveFormSizeAndPositionToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SaveFormSizeAndPositionToolStripMenuItem.Click
        ' Stores the current layout and clears a pending DELETE, so the layout is stored again
        ' when the form hides.
        ModelValue = Model()
    End Sub

    Private Sub ListView1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListView1.SelectedIndexChanged

    End Sub
End Class
