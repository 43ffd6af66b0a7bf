' Shared helpers that give the Wfp input controls (text, date, number, help and check editors,
' each reached through IWfpControls) a common layout, size and required-field marking. The
' UpdateCaptionPosition overloads rebuild a control's TablePanel grid for its caption position.
' UpdateSizeMode then fixes the control's outer size from that same caption position and its
' editor size mode, so both depend on the same two settings. InitCommonProperties hooks a paint
' handler that, together with SetFontValue, marks enabled, unlocked, required fields that are
' empty. The remaining methods find the hosting ribbon or save button to trigger an edit command
' or move focus, and build a localized context menu.
Imports System.Drawing
Imports System.Linq
Imports DevExpress.Utils
Imports DevExpress.Utils.Layout
Imports DevExpress.XtraBars.Ribbon
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository

Friend Class WfpControls


    ''' <summary>
    ''' Standard-Breite für alle Eingabeelemente
    ''' </summary>
    Public Shared ReadOnly Property GetBaseWidth As Integer = 175

    ''' <summary>
    ''' Breite für lange Eingabeelemente
    ''' </summary>
    Public Shared ReadOnly Property GetBaseWidthLong As Integer = 355

    ''' <summary>
    ''' Standard-Höhe für alle Eingabeelemente
    ''' </summary>
    Public Shared ReadOnly Property GetBaseHeight As Integer = 30


    ''' <summary>
    ''' Farbe für die rote Eingabemarkierung
    ''' </summary>
    Private Shared ReadOnly colorRequired As Color = DevExpress.LookAndFeel.DXSkinColors.FillColors.Danger


    ''' <summary>
    ''' Runs once, before any shared member of the class is first used, and constructs one
    ''' LabelControl and one TextEdit.
    ''' </summary>
    Shared Sub New()
        Dim labelCtrl As New LabelControl()
        Dim textEditCtrl As New TextEdit
    End Sub


    ''' <summary>
    ''' Each call adds another Paint handler, so it should run once per control; calling it twice
    ''' for the same control draws the marker twice. The lambda captures ucWfp so the handler gets
    ''' the wrapper's Value* state rather than just the painted editor.
    ''' </summary>
    Public Shared Sub InitCommonProperties(ucWfp As IWfpControls)
        ' Check editors get no handler and therefore never show the red underline.
        If TypeOf (ucWfp) IsNot WfpCheckEdit Then
            AddHandler ucWfp.Editor.Paint, Sub(paintEditor As Object, paintArgs As System.Windows.Forms.PaintEventArgs) Event_OnWfpEditorPaint(ucWfp, paintArgs)
        End If
    End Sub


    ''' <summary>
    ''' Entscheidung über die Färbung (rote Umrandung) des jeweiligen Eingabeelements
    ''' </summary>
    Private Shared Sub Event_OnWfpEditorPaint(ucWfp As IWfpControls, e As System.Windows.Forms.PaintEventArgs)
        ' The marker is drawn only when all three hold: enabled, not locked, and required.
        If ucWfp.ValueEnabled AndAlso Not ucWfp.ValueLock AndAlso ucWfp.ValueRequired Then
            Try
                ' In VB a Nothing string compares equal to "", so both a missing value and an
                ' empty text count as empty here.
                If ucWfp.ValueEdit?.ToString() = "" Then
                    Dim drawBorderWidth As Single = 2

                    ' The 2 px line is drawn 2 px above the bottom of the editor's client
                    ' rectangle and spans its full width. A partial repaint clips the drawing
                    ' to the invalidated strip. For example, a client area of 0..175 x 0..30
                    ' draws from (0,28) to (175,28).
                    Dim leftBottom As New Point(ucWfp.Editor.ClientRectangle.Left,
                                                ucWfp.Editor.ClientRectangle.Bottom - drawBorderWidth)
                    Dim rightBottom As New Point(ucWfp.Editor.ClientRectangle.Right,
                                                 ucWfp.Editor.ClientRectangle.Bottom - drawBorderWidth)
                    ' The pen is created and disposed on every paint, so nothing is held between
                    ' repaints.
                    Using aPen As New Pen(colorRequired, drawBorderWidth)
                        e.Graphics.DrawLine(aPen, leftBottom, rightBottom)
                    End Using
                End If
            Catch ex As Exception

            End Try
        End If
    End Sub


    ''' <summary>
    ''' Does nothing unless Application.ProductName is one of the seven listed names. It finds the
    ''' ribbon via GetParentRibbon, searches its bar manager items for one named bbiBearbeiten and
    ''' clicks it.
    ''' </summary>
    Public Shared Sub SetPressOnBearbeiten(ucWfp As IWfpControls)

        Select Case Application.ProductName
            Case "WinforstPro NG",
                 "WinforstPro NG PHA",
                 "ObneZoSN",
                 "ObneZoHBF",
                 "ObneZoBB",
                 "ObneZoMV",
                 "WfpGenResDB"
                Dim ribbonItem As RibbonBarItems = Nothing
                Dim actualRibbon As RibbonControl = GetParentRibbon(ucWfp)
                ' Nothing when no ribbon was found. It is typed Object, so BeginInvoke below is
                ' resolved late, at run time.
                Dim actualForm As Object = actualRibbon?.FindForm()
                If actualRibbon IsNot Nothing Then
                    ribbonItem = actualRibbon.Manager.Items
                End If
                If ribbonItem IsNot Nothing Then
                    Dim num As Integer
                    Dim loopTo As Integer = ribbonItem.Count - 1
                    For num = 0 To loopTo
                        If ribbonItem.Item(num).Name = "bbiBearbeiten" Then
                            ribbonItem.Item(num).PerformClick()
                            ' The search ends only when the item is disabled after the click. If
                            ' it is still enabled, the loop goes on to later items with the same
                            ' name.
                            If Not ribbonItem.Item(num).Enabled Then
                                If ucWfp.ValueEnabled And Not ucWfp.ValueLock Then
                                    ' BeginInvoke queues the focus change so it runs after the
                                    ' current click processing has finished, not inside it.
                                    actualForm.BeginInvoke(New Action(Sub() ucWfp.Editor.Focus()))
                                End If
                                Exit For
                            End If
                        End If
                    Next
                End If
        End Select


    End Sub


    ''' <summary>
    ''' Searches the whole top-level form, recursively, for a control named bSpeichern. It acts only
    ''' if at least one is found and the first is enabled.
    ''' </summary>
    Public Shared Sub SetFocusOnSpeichern(ucWfp As IWfpControls)
        Dim tcForm As ContainerControl = ucWfp.Editor.TopLevelControl
        Dim cForm As ContainerControl = CType(tcForm, ContainerControl)
        If Not CType(cForm, ContainerControl).Controls.Find("bSpeichern", True).Length = 0 Then
            If CType(cForm, ContainerControl).Controls.Find("bSpeichern", True)(0).Enabled Then
                Dim ctrl As Object = cForm.ActiveControl
                ' Descends the ActiveControl chain by late binding. If an object in the chain has
                ' no ActiveControl property, the method returns without moving focus. The chain
                ' ends at an object whose ActiveControl is Nothing.
                While True
                    If ctrl.GetType.GetProperty("ActiveControl") Is Nothing Then
                        Exit Sub
                    End If
                    If IsNothing(ctrl.activecontrol) Then
                        Exit While
                    End If
                    ctrl = ctrl.activecontrol
                End While
                Dim ucName As String = ctrl.GetType.Name
                Select Case ucName
                    ' If the innermost active control is one of these named types, focus stays
                    ' where it is; any other type sends focus to the first bSpeichern.
                    Case "ucRTF", "ucDate", "ucNumber", "ucHelp", "ucText", "ucCheckbox", "ucPathChooser", "ucRTFRLP", "ucDateGALBEVIK", "ucNumberGALBEVIK", "ucHelpGALBEVIK", "ucTextGALBEVIK", "ucCheckboxGALBEVIK"
                    Case Else
                        CType(cForm, ContainerControl).Controls.Find("bSpeichern", True)(0).Focus()
                End Select
            End If
        End If
    End Sub


    ''' <summary>
    ''' Finde die Ribbon der Steuerung
    ''' </summary>
    Private Shared Function GetFormRibbon(ucLibControl As ContainerControl) As RibbonControl
        ' Returns Nothing when the control is not hosted on a form or the form holds no matching
        ' ribbon.
        If ucLibControl.ParentForm IsNot Nothing Then
            Dim allRibbons = GetAllControls(ucLibControl.ParentForm, GetType(RibbonControl)).ToList()
            If allRibbons.Count > 0 Then
                Return allRibbons(0)
            End If
        End If
        Return Nothing
    End Function


    Private Shared Function GetAllControls(Control As Control, type As Type) As IEnumerable(Of Control)
        Dim controls As IEnumerable(Of Control) = Control.Controls.Cast(Of Control)()
        ' Matches the exact type only, so subclasses are skipped, as are controls with an empty or
        ' Nothing Name. Descendants are listed before direct children: for a form with children A
        ' and B, the order is A's subtree, then B's subtree, then A and B. A ribbon nested inside
        ' a panel is therefore returned before one placed directly on the form.
        Return controls.SelectMany(Function(ctrl) GetAllControls(ctrl, type)).Concat(controls).Where(Function(c) c.[GetType]() = type And Not c.Name = "")
    End Function


    ''' <summary>
    ''' Finde die Ribbon der Steuerung 2.0
    ''' </summary>
    Private Shared Function GetParentRibbon(ucLibControl As Control) As DevExpress.XtraBars.Ribbon.RibbonControl
        ' Walks up the parent chain to the top. A direct RibbonControl parent wins; a UserControl
        ' or XtraUserControl parent is checked for a ribbon among its own children. If neither
        ' matches at any level, it falls back to the form-wide search.
        Dim ct As Control = ucLibControl
        While Not (ct) Is Nothing
            If TypeOf ct.Parent Is DevExpress.XtraBars.Ribbon.RibbonControl Then
                Return CType(ct.Parent, DevExpress.XtraBars.Ribbon.RibbonControl)
            ElseIf TypeOf ct.Parent Is UserControl OrElse TypeOf ct.Parent Is XtraUserControl Then
                Dim ribbonInContainer As DevExpress.XtraBars.Ribbon.RibbonControl = FindRibbonInContainer(ct.Parent)
                If ribbonInContainer IsNot Nothing Then
                    Return ribbonInContainer
                End If
            End If
            ct = ct.Parent
        End While
        Return GetFormRibbon(CType(ucLibControl, ContainerControl))
    End Function


    Private Shared Function FindRibbonInContainer(container As Control) As DevExpress.XtraBars.Ribbon.RibbonControl
        ' Looks at direct children only, and TypeOf also accepts subclasses of RibbonControl,
        ' unlike GetAllControls.
        For Each control As Control In container.Controls
            If TypeOf control Is DevExpress.XtraBars.Ribbon.RibbonControl Then
                Return CType(control, DevExpress.XtraBars.Ribbon.RibbonControl)
            End If
        Next
        Return Nothing
    End Function


    ''' <summary>
    ''' Positionierung des Labels je nach Bedarf anpassen:
    ''' linksbündig rechts neben dem Eingabeelement,
    ''' oberhalb des Eingabeelements
    ''' </summary>
    Public Shared Sub UpdateCaptionPosition(uc As WfpCheckEdit)


        ' Both controls are removed before the grid is cleared, so each case re-adds only what it
        ' shows. With NoCaption the caption label is not put back into the panel at all.
        uc.tpLayout.Controls.Remove(uc.lcCaption)
        uc.tpLayout.Controls.Remove(uc.cbValue)

        uc.tpLayout.Rows.Clear()
        uc.tpLayout.Columns.Clear()

        Select Case uc.ValueCaptionPosition
            Case WfpCaptionPosition.Top
                ' Two equal relative rows put the caption above the check box, each taking half of
                ' the control's height.
                uc.tpLayout.Columns.Add(New TablePanelColumn(TablePanelEntityStyle.Relative, 100))
                uc.tpLayout.Rows.Add(New TablePanelRow(TablePanelEntityStyle.Relative, 50))
                uc.tpLayout.Rows.Add(New TablePanelRow(TablePanelEntityStyle.Relative, 50))

                uc.lcCaption.Visible = True
                uc.tpLayout.Controls.Add(uc.lcCaption)
                uc.tpLayout.SetRow(uc.lcCaption, 0)
                uc.tpLayout.SetColumn(uc.lcCaption, 0)

                uc.cbValue.Visible = True
                uc.tpLayout.Controls.Add(uc.cbValue)
                uc.tpLayout.SetRow(uc.cbValue, 1)
                uc.tpLayout.SetColumn(uc.cbValue, 0)

            Case WfpCaptionPosition.NoCaption
                uc.lcCaption.Visible = False

                uc.tpLayout.Columns.Add(New TablePanelColumn(TablePanelEntityStyle.Relative, 100))
                uc.tpLayout.Rows.Add(New TablePanelRow(TablePanelEntityStyle.Relative, 100))

                uc.cbValue.Visible = True
                uc.tpLayout.Controls.Add(uc.cbValue)
                uc.tpLayout.SetRow(uc.cbValue, 0)
                uc.tpLayout.SetColumn(uc.cbValue, 0)

            Case WfpCaptionPosition.InlineCaption
                ' A fixed 20 px first column holds the check box, and the auto-sized second column
                ' holds the caption to its right.
                uc.tpLayout.Columns.AddRange(New TablePanelColumn() {New TablePanelColumn(TablePanelEntityStyle.Absolute, 20), New TablePanelColumn(TablePanelEntityStyle.AutoSize, 100)})
                uc.tpLayout.Rows.AddRange(New TablePanelRow() {New TablePanelRow(TablePanelEntityStyle.Absolute, 20)})

                uc.cbValue.Visible = True
                uc.tpLayout.Controls.Add(uc.cbValue)
                uc.tpLayout.SetRow(uc.cbValue, 0)
                uc.tpLayout.SetColumn(uc.cbValue, 0)

                uc.lcCaption.Visible = True
                uc.tpLayout.Controls.Add(uc.lcCaption)
                uc.tpLayout.SetRow(uc.lcCaption, 0)
                uc.tpLayout.SetColumn(uc.lcCaption, 1)

            Case Else
                ' Left and any other position fall here: a fixed 100 px caption column, then a
                ' relative column for the check box.
                uc.tpLayout.Columns.AddRange(New TablePanelColumn() {New TablePanelColumn(TablePanelEntityStyle.Absolute, 100), New TablePanelColumn(TablePanelEntityStyle.Relative, 60)})
                uc.tpLayout.Rows.AddRange(New TablePanelRow() {New TablePanelRow(TablePanelEntityStyle.Absolute, 20)})

                uc.lcCaption.Visible = True
                uc.tpLayout.Controls.Add(uc.lcCaption)
                uc.tpLayout.SetRow(uc.lcCaption, 0)
                uc.tpLayout.SetColumn(uc.lcCaption, 0)

                uc.cbValue.Visible = True
                uc.tpLayout.Controls.Add(uc.cbValue)
                uc.tpLayout.SetRow(uc.cbValue, 0)
                uc.tpLayout.SetColumn(uc.cbValue, 1)
        End Select

    End Sub

    ''' <summary>
    ''' Text, date and number editors have no long-value label, so Nothing is passed. The shared
    ''' method only touches that label for WfpHelpEdit.
    ''' </summary>
    Public Shared Sub UpdateCaptionPosition(uc As WfpTextEdit)
        UpdateCaptionPosition(uc, uc.lcCaption, uc.teValue, Nothing, uc.tpLayout)
    End Sub

    Public Shared Sub UpdateCaptionPosition(uc As WfpDateEdit)
        UpdateCaptionPosition(uc, uc.lcCaption, uc.teValue, Nothing, uc.tpLayout)
    End Sub

    Public Shared Sub UpdateCaptionPosition(uc As WfpNumberEdit)
        UpdateCaptionPosition(uc, uc.lcCaption, uc.teValue, Nothing, uc.tpLayout)
    End Sub

    Public Shared Sub UpdateCaptionPosition(uc As WfpHelpEdit)
        UpdateCaptionPosition(uc, uc.lcCaption, uc.teValue, uc.lcValueLong, uc.tpLayout)
    End Sub

    Private Shared Sub UpdateCaptionPosition(ucWfp As IWfpControls,
        lcCaption As LabelControl, teValue As TextEdit, lcValueLong As LabelControl, tpLayout As TablePanel)

        Dim bNumberEditor As Boolean
        ' The flag is true only for WfpHelpEdit, the one caller that passes a real lcValueLong.
        bNumberEditor = TypeOf ucWfp Is WfpHelpEdit

        Dim bSizeModeCustom As Boolean
        bSizeModeCustom = ucWfp.ValueEditorSize = WfpEditorSize.Custom

        tpLayout.Controls.Remove(lcCaption)
        tpLayout.Controls.Remove(teValue)
        If bNumberEditor Then
            tpLayout.Controls.Remove(lcValueLong)
            lcValueLong.Visible = (ucWfp.ValueCaptionPosition = WfpCaptionPosition.Left)
        End If

        ' Advanced mode is reset for every position, so leaving InlineCaption turns the floating
        ' label off again. Only the InlineCaption case switches it back on.
        teValue.Properties.UseAdvancedMode = DevExpress.Utils.DefaultBoolean.False

        tpLayout.Rows.Clear()
        tpLayout.Columns.Clear()

        Select Case ucWfp.ValueCaptionPosition
            Case WfpCaptionPosition.Left
                ' For a help editor that is not custom-sized, the 100 px caption column is
                ' followed by a fixed 75 px editor column and a relative column for the long-value
                ' label. In all other cases the editor takes the relative second column.
                If bNumberEditor AndAlso Not bSizeModeCustom Then
                    tpLayout.Columns.AddRange(New TablePanelColumn() {
                        New TablePanelColumn(TablePanelEntityStyle.Absolute, 100),
                        New TablePanelColumn(TablePanelEntityStyle.Absolute, 75),
                        New TablePanelColumn(TablePanelEntityStyle.Relative, 100)
                    })
                Else
                    tpLayout.Columns.AddRange(New TablePanelColumn() {
                        New TablePanelColumn(TablePanelEntityStyle.Absolute, 100),
                        New TablePanelColumn(TablePanelEntityStyle.Relative, 65)
                    })
                End If
                tpLayout.Rows.AddRange(New TablePanelRow() {
                    New TablePanelRow(TablePanelEntityStyle.Absolute, 20)
                })
                lcCaption.Visible = True
                tpLayout.Controls.Add(lcCaption)
                tpLayout.SetRow(lcCaption, 0)
                tpLayout.SetColumn(lcCaption, 0)
                teValue.Visible = True
                tpLayout.Controls.Add(teValue)
                tpLayout.SetRow(teValue, 0)
                tpLayout.SetColumn(teValue, 1)
                If bNumberEditor And Not bSizeModeCustom Then
                    lcValueLong.Visible = True
                    tpLayout.Controls.Add(lcValueLong)
                    tpLayout.SetRow(lcValueLong, 0)
                    tpLayout.SetColumn(lcValueLong, 2)
                End If
            Case WfpCaptionPosition.Top
                tpLayout.Columns.Add(New TablePanelColumn(TablePanelEntityStyle.Relative, 100))
                tpLayout.Rows.Add(New TablePanelRow(TablePanelEntityStyle.Relative, 50))
                tpLayout.Rows.Add(New TablePanelRow(TablePanelEntityStyle.Relative, 50))
                lcCaption.Visible = True
                tpLayout.Controls.Add(lcCaption)
                tpLayout.SetRow(lcCaption, 0)
                tpLayout.SetColumn(lcCaption, 0)
                teValue.Visible = True
                tpLayout.Controls.Add(teValue)
                tpLayout.SetRow(teValue, 1)
                tpLayout.SetColumn(teValue, 0)
            Case WfpCaptionPosition.NoCaption
                lcCaption.Visible = False
                tpLayout.Columns.Add(New TablePanelColumn(TablePanelEntityStyle.Relative, 100))
                tpLayout.Rows.Add(New TablePanelRow(TablePanelEntityStyle.Relative, 100))
                teValue.Visible = True
                tpLayout.Controls.Add(teValue)
                tpLayout.SetRow(teValue, 0)
                tpLayout.SetColumn(teValue, 0)
            Case WfpCaptionPosition.InlineCaption
                lcCaption.Visible = False
                teValue.Properties.UseAdvancedMode = DevExpress.Utils.DefaultBoolean.True
                ' The caption text is copied into the editor's own advanced-mode label, and the
                ' separate caption label is hidden.
                teValue.Properties.AdvancedModeOptions.Label = lcCaption.Text
                tpLayout.Columns.Add(New TablePanelColumn(TablePanelEntityStyle.Relative, 100))
                tpLayout.Rows.Add(New TablePanelRow(TablePanelEntityStyle.Relative, 100))
                teValue.Visible = True
                tpLayout.Controls.Add(teValue)
                tpLayout.SetRow(teValue, 0)
                tpLayout.SetColumn(teValue, 0)
        End Select
    End Sub

    Public Shared Sub UpdateSizeMode(uc As WfpTextEdit)
        UpdateSizeMode(uc, uc)
    End Sub

    Public Shared Sub UpdateSizeMode(uc As WfpHelpEdit)
        UpdateSizeMode(uc, uc)
    End Sub

    Public Shared Sub UpdateSizeMode(uc As WfpNumberEdit)
        UpdateSizeMode(uc, uc)
    End Sub

    Public Shared Sub UpdateSizeMode(uc As WfpDateEdit)
        UpdateSizeMode(uc, uc)
    End Sub

    Public Shared Sub UpdateSizeMode(uc As WfpCheckEdit)
        UpdateSizeMode(uc, uc)
    End Sub

    Private Shared Sub UpdateSizeMode(ucWfp As IWfpControls, ucControl As System.Windows.Forms.Control)

        Dim bCheckBoxEditor As Boolean
        bCheckBoxEditor = TypeOf ucWfp Is WfpCheckEdit

        ' Höhe ermitteln (Caption und Eingabefeld)
        Dim ctrlHeight As Integer
        ' Height is the base 30 px, doubled to 60 px when the caption sits on top, or when it is
        ' inline on any editor other than a check box.
        ctrlHeight = WfpControls.GetBaseHeight
        If ucWfp.ValueCaptionPosition = WfpCaptionPosition.Top Then
            ctrlHeight = WfpControls.GetBaseHeight * 2
        ElseIf ucWfp.ValueCaptionPosition = WfpCaptionPosition.InlineCaption AndAlso Not bCheckBoxEditor Then
            ctrlHeight = WfpControls.GetBaseHeight * 2
        End If

        Select Case ucWfp.ValueEditorSize

            Case WfpEditorSize.Normal
                ' Minimum, maximum and size are set to the same value, so a Normal control stays
                ' exactly 175 px wide, for example 175 x 30 with a left caption.
                ucControl.MinimumSize = New Size(WfpControls.GetBaseWidth, ctrlHeight)
                ucControl.MaximumSize = New Size(WfpControls.GetBaseWidth, ctrlHeight)
                ucControl.Size = New Size(WfpControls.GetBaseWidth, ctrlHeight)

            Case WfpEditorSize.Long
                ucControl.MinimumSize = New Size(WfpControls.GetBaseWidthLong, ctrlHeight)
                ucControl.MaximumSize = New Size(WfpControls.GetBaseWidthLong, ctrlHeight)
                ucControl.Size = New Size(WfpControls.GetBaseWidthLong, ctrlHeight)

            Case WfpEditorSize.Custom
                'Benutzerdefinierte Breite (muss sehr groß gewählt werden für DB Spalten, die automatische Breitenanpassung erfolgt dann trotzdem)
                If bCheckBoxEditor Then
                    If ucWfp.ValueCaptionPosition = WfpCaptionPosition.InlineCaption Then
                        ucControl.MinimumSize = New Size(WfpControls.GetBaseWidth, ctrlHeight)
                        ' A maximum width of 0 means no upper limit in WinForms. The inline check
                        ' box can grow from 175 px to any width.
                        ucControl.MaximumSize = New Size(0, ctrlHeight)
                    Else
                        ' Minimum and maximum are both square, so the 175 px width requested next
                        ' is clamped: with a left caption the control ends up 30 x 30.
                        ucControl.MinimumSize = New Size(ctrlHeight, ctrlHeight)
                        ucControl.MaximumSize = New Size(ctrlHeight, ctrlHeight)
                        ucControl.Size = New Size(WfpControls.GetBaseWidth, ctrlHeight)
                    End If
                Else
                    If ucWfp.ValueCaptionPosition = WfpCaptionPosition.NoCaption Then
                        ' Without a caption the minimum width is twice the height: 60 px for a 30
                        ' px row. With a caption it is the 175 px base width.
                        ucControl.MinimumSize = New Size(ctrlHeight * 2, ctrlHeight)
                    Else
                        ucControl.MinimumSize = New Size(WfpControls.GetBaseWidth, ctrlHeight)
                    End If
                    ucControl.MaximumSize = New Size(0, ctrlHeight)
                    ' A custom width of 0 or less leaves the current size unchanged. For example,
                    ' 400 with a left caption gives 400 x 30, and it can still grow because the
                    ' width has no limit.
                    If CInt(ucWfp.ValueCustomWidth) > 0 Then
                        ucControl.Size = New Size(ucWfp.ValueCustomWidth, ctrlHeight)
                    End If
                End If

        End Select
    End Sub

    Public Shared Sub SetFontValue(ucWfp As IWfpControls, hasCtrlEvent As Boolean)

        Dim bFontStyleItalic As Boolean
        ' The flag is true for help and date editors, or when the caller reports an attached
        ' control event. When set on an active field, the caption gets an underline delta.
        bFontStyleItalic = (TypeOf ucWfp Is WfpHelpEdit) Or (TypeOf ucWfp Is WfpDateEdit) Or hasCtrlEvent

        Dim bFontStyleAddRequired As Boolean
        ' Required means ValueRequired and an empty value; Nothing and "" both count as empty.
        bFontStyleAddRequired = ucWfp.ValueRequired And (ucWfp.ValueEdit?.ToString() = "")

        ' A disabled or locked field always gets a regular caption and no required prompt,
        ' whatever its value.
        If Not ucWfp.ValueEnabled OrElse ucWfp.ValueLock Then
            bFontStyleAddRequired = False
            ucWfp.Label.Appearance.FontStyleDelta = FontStyle.Regular
        ElseIf bFontStyleItalic Then
            ucWfp.Label.Appearance.FontStyleDelta = FontStyle.Underline
        Else
            ucWfp.Label.Appearance.FontStyleDelta = FontStyle.Regular
        End If

        If TypeOf ucWfp.Editor Is TextEdit Then
            Dim teEntry As TextEdit = CType(ucWfp.Editor, TextEdit)
            If bFontStyleAddRequired Then
                ' NullValuePrompt is shown only while the editor is empty, so the " *" disappears
                ' as soon as a value is entered.
                CType(ucWfp.Editor, TextEdit).Properties.NullValuePrompt = " *"
            Else
                CType(ucWfp.Editor, TextEdit).Properties.NullValuePrompt = ""
            End If

        ElseIf TypeOf ucWfp.Editor Is DateEdit Then
            If bFontStyleAddRequired Then
                CType(ucWfp.Editor, DateEdit).Properties.NullValuePrompt = " *"
            Else
                CType(ucWfp.Editor, DateEdit).Properties.NullValuePrompt = ""
            End If

        End If

    End Sub

    ''' <summary>
    ''' Returns a new, unattached menu that the caller owns. Item texts are localized, but each Name
    ''' is the fixed key, so callers can find items by Name in any language.
    ''' </summary>
    Public Shared Function ExtendWithContextMenu() As ContextMenuStrip
        Dim cM As New ContextMenuStrip()
        cM.Items.Add(New ToolStripMenuItem() With {.Text = C_LocStrings.GetString("CUT"), .Name = "CUT"})
        cM.Items.Add(New ToolStripMenuItem() With {.Text = C_LocStrings.GetString("COPY"), .Name = "COPY"})
        cM.Items.Add(New ToolStripMenuItem() With {.Text = C_LocStrings.GetString("PASTE"), .Name = "PASTE"})
        cM.Items.Add(New ToolStripMenuItem() With {.Text = C_LocStrings.GetString("TOOLTIP"), .Name = "TOOLTIP"})
        cM.Items.Add(New ToolStripMenuItem() With {.Text = C_LocStrings.GetString("CUST_STRING"), .Name = "CUST_STRING"})
        cM.Items.Add(New ToolStripMenuItem() With {.Text = C_LocStrings.GetString("HELP"), .Name = "HELP"})
        Select Case Application.ProductName
            ' Only for this one product name is the menu drawn with the system renderer; all
            ' others keep the default render mode.
            Case "ObneZoNRW"
                cM.RenderMode = ToolStripRenderMode.System
        End Select
        Return cM
    End Function

End Class
