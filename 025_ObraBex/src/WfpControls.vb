Imports DevExpress.XtraBars
Imports DevExpress.Utils.Layout
Imports DevExpress.Utils
Imports DevExpress.XtraEditors

''' <summary>
''' DO NOT USE DIRECTLY. Only inherit from it, use WfpControls.
''' </summary>
''' <remarks>We do not use ComponentModel because it is not compable with "Default Value" attribute (prevents current value to be serialized)</remarks>
Friend Class WfpControls

    ''' <summary>
    ''' Color is a value type read once at type initialization, so a later skin change does not
    ''' update it.
    ''' </summary>
    Private Shared ReadOnly colorRequired As Color = DevExpress.LookAndFeel.DXSkinColors.FillColors.Danger

    ''' <summary>
    ''' These are pixel sizes used by UpdateSizeMode: 175 for normal width, 355 for long width,
    ''' 30 per line. They are only set here.
    ''' </summary>
    Private Shared _GetBaseWidth As Integer = 175

    Public Shared ReadOnly Property GetBaseWidth() As Integer
        Get
            Return _GetBaseWidth
        End Get
    End Property

    Private Shared _GetBaseWidthLong As Integer = 355

    Public Shared ReadOnly Property GetBaseWidthLong() As Integer
        Get
            Return _GetBaseWidthLong
        End Get
    End Property

    Private Shared _GetBaseHeight As Integer = 30

    Public Shared ReadOnly Property GetBaseHeight() As Integer
        Get
            Return _GetBaseHeight
        End Get
    End Property

    ''' <summary>
    ''' One editor for the whole application: the last one focused while the on-screen keyboard
    ''' was shown. Nothing in this class resets it.
    ''' </summary>
    Private Shared _activeEditor As IWfpControls


    Shared Sub New()
        ' Static Initialization of Variables outside from WFP-UserControls.
        Dim x1 As New DevExpress.XtraEditors.LabelControl
        Dim x2 As New DevExpress.XtraEditors.TextEdit
    End Sub

    ''' <summary>
    ''' Attach the paint and focus handlers to the editor.
    ''' </summary>
    Public Shared Sub InitCommonProperties(ByVal ucWfp As IWfpControls)

        ' Check edits get no paint handler, so they never show the required line.
        If Not TypeOf ucWfp Is WfpCheckEdit Then
            ' Handlers are added on every call and never removed here. Run this once per
            ' control; a second call doubles both the paint and the keyboard start.
            AddHandler ucWfp.Editor.Paint,
                Sub(paintEditor, paintArgs)
                    ' THIS SUB MUST CALLED FIRST
                    Event_OnWfpEditorPaint(ucWfp, paintArgs)
                End Sub
        End If

        AddHandler ucWfp.Editor.GotFocus,
            Sub(focusSender, focusArgs)
                OnEditorGotFocus(ucWfp)
            End Sub

    End Sub

    ''' <summary>
    ''' Show keyboard when activeEditor got focus and Keyboard is enabled (setting).
    ''' </summary>
    ''' <remarks>AddHandler(Editor.GotFocus: More than one single editor or usercontrol could trigger this event, so we need to share the same code. GotFocus is better than MouseEnter/Leave.</remarks>
    Private Shared Sub OnEditorGotFocus(ByVal ucWfp As IWfpControls)

        ' This leaves before the assignment, so _activeEditor only changes when the keyboard
        ' is shown and otherwise keeps the editor focused before.
        If (Not ucKeyBoard.KeyboardEnabled OrElse CBool(If(ucWfp.GetType().GetProperty("ValueKeyboardDisabled")?.GetValue(ucWfp), False))) Then Exit Sub

        _activeEditor = ucWfp
        Dim cont1 As Object = ucWfp.Editor
        ucKeyBoard.Run(cont1)

    End Sub

    ''' <summary>
    ''' Called from ucKeyboard.
    ''' </summary>
    ''' <param name="key"></param>
    ''' <remarks>Workaround For CheckEditor: Key Events are not triggered inside a CheckEdit (Error). Therefore we have to Send Key to Editor by our own.</remarks>
    Friend Shared Sub OnKeyboardKeyPressed(ByVal key As String)

        If _activeEditor Is Nothing Then Exit Sub

        ' This applies only while the check edit still holds focus; otherwise Enter and Tab
        ' are sent like any other key.
        If TypeOf _activeEditor Is WfpCheckEdit AndAlso _activeEditor.Editor.ContainsFocus Then
            ' Keys are compared in SendKeys syntax and case-sensitively, so "{ENTER}" would
            ' not match and would be sent on. Enter toggles the check box, Tab is dropped, and
            ' every other key goes to SendKeys.
            If key = "{Enter}" Then
                ' Implicit narrowing from IWfpControls; the TypeOf check above guarantees it
                ' succeeds.
                Dim ctrl As WfpCheckEdit = _activeEditor
                ctrl.ValueChecked = Not ctrl.ValueChecked
                Exit Sub
            ElseIf key = "{Tab}" Then
                ' ValueChecked = not allowed here because CheckEdit must stay focused
                Exit Sub
            End If
        End If

        ' SendKeys goes to whichever control has focus, which need not be _activeEditor.
        SendKeys.Send(key)

    End Sub

    ''' <summary>
    ''' Draw a line at the bottom of the editor if editor is required and empty.
    ''' </summary>
    ''' <remarks>Only for height = 1 line.
    ''' Do not call: paintEditor.draw(). This causes endless recursion and finally crash.</remarks>
    Private Shared Sub Event_OnWfpEditorPaint(ByVal ucWfp As IWfpControls, ByVal e As PaintEventArgs)

        If Not ucWfp.ValueEnabled Then Exit Sub
        If ucWfp.ValueLock Then Exit Sub
        If Not ucWfp.ValueRequired Then Exit Sub
        Dim s As String

        ' Any exception while reading the value or drawing is swallowed; the editor's paint
        ' goes on and the line is left out.
        Try

            s = ucWfp.ValueEdit

            'Value = Entry ?
            Dim isRequired As Boolean = (s = "")
            ' VB's string = treats Nothing like "", so a Nothing value also gets the line.
            If isRequired Then

                Dim lineHeight As Single = 2 'px
                ' The coordinates come from the editor's client area, so the line lies at the
                ' bottom of the editor. With a client bottom of 20, the 2 px pen is centred on
                ' y = 18 and covers 17 to 19. The Single result is narrowed to Integer for Point.
                Dim point1 As New Point(ucWfp.Editor.ClientRectangle.Left, ucWfp.Editor.ClientRectangle.Bottom - lineHeight) ' vertical | - |
                Dim point2 As New Point(ucWfp.Editor.ClientRectangle.Right, ucWfp.Editor.ClientRectangle.Bottom - lineHeight) ' vertical | - |

                Using pen As New Pen(colorRequired, lineHeight)
                    e.Graphics.DrawLine(pen, point1, point2) ' OnPaint(e) draws also the entry. Prevent entry-focus-makup & bottom line
                End Using

            End If
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Set Focus on Button "Bearbeiten".
    ''' </summary>
    ''' <remarks>Focus must always change to Bearbeiten after entering the Edit mode.</remarks>
    Public Shared Sub SetPressOnBearbeiten(ByVal ucWfp As IWfpControls)

        ' Only the listed product names go on to the ribbon code; any other product leaves at
        ' once.
        Select Case Application.ProductName
            Case "WinforstPro NG", "WinforstPro NG PHA", "ObneZoSN", "ObneZoHBF", "ObneZoBB", "ObneZoMV" 'only in oblaLio
            Case "WfpGenResDB" 'only in oblaLio
            Case Else : Exit Sub
        End Select

        '1. Read the Bearbeiten button
        Dim ribbonControl As DevExpress.XtraBars.Ribbon.RibbonControl = Nothing
        Dim tabRibbonBarItems As DevExpress.XtraBars.Ribbon.RibbonBarItems = Nothing
        '2. Press the Bearbeiten button only if it exists and if it is enabled.
        Dim frm As Object

        ribbonControl = GetParentRibbon(ucWfp)
        frm = ribbonControl?.FindForm()
        ' Manager.Items holds every bar item of the ribbon, not only those on the visible
        ' page.
        If ribbonControl IsNot Nothing Then tabRibbonBarItems = ribbonControl.Manager.Items
        If tabRibbonBarItems IsNot Nothing Then

            For i As Integer = 0 To tabRibbonBarItems.Count - 1

                If tabRibbonBarItems.Item(i).Name = "bbiBearbeiten" Then

                    ' The click comes before the Enabled check, so Enabled is read after the
                    ' click. The focus step only runs if the button is disabled at that point.
                    ' If it is still enabled, the loop goes on to the next item with the same
                    ' name, and it stops after the first one found disabled.
                    tabRibbonBarItems.Item(i).PerformClick()

                    If tabRibbonBarItems.Item(i).Enabled = False Then

                        'Press Bearbeiten only in a non-Enabled Editor (called from ctrl-List by double click or ENTER button), not called by Sub Populate because Populate is called after Input - Save. So we save one keystroke and setting focus back by mouse.

                        If ucWfp.ValueEnabled And Not ucWfp.ValueLock Then
                            'Workaround: it also works with an asynchronous call.
                            frm.BeginInvoke(New Action(Sub()
                                                           ' BeginInvoke queues the focus change on the form's
                                                           ' message loop, so it runs after the current click
                                                           ' handling has finished.
                                                           ucWfp.Editor.Focus() 'Activate form
                                                       End Sub))
                        End If
                        Exit For
                    End If

                End If
            Next i
        End If

    End Sub

    ''' <summary>
    ''' We use it to disable an entry after the user presses the Save-Icon.
    ''' </summary>
    Public Shared Sub SetFocusOnSpeichern(ByVal ucWfp As IWfpControls)

        '1. Read the Speichern button
        'UserControls WfpText etc. are no GridControl.parent because they have an underlaying container, so we must handle both situations.
        Dim frm As Control = ucWfp.Editor.TopLevelControl
        Dim ctrSave As Control()

        ' Searches all descendants of the top-level control and uses the first match. The
        ' editor must already sit on a form, because TopLevelControl is Nothing otherwise.
        ctrSave = frm.Controls.Find("bSpeichern", True)

        '2. Press the Speichern button only if it exists and if it is enabled.
        If ctrSave.Length = 0 OrElse Not ctrSave(0).Enabled Then Exit Sub

        ' The top-level control must be a ContainerControl such as a Form, and it must have an
        ' active control, since GetType is called on it below.
        Dim activeControl As Object = DirectCast(frm, ContainerControl).ActiveControl

        ' Walks down nested ActiveControl chains by late binding until it reaches a container
        ' whose ActiveControl is Nothing. If the chain ends in a control without an
        ' ActiveControl property, such as a plain editor, the method leaves without focusing
        ' the save button.
        While True

            If activeControl.GetType().GetProperty("ActiveControl") Is Nothing Then Exit Sub
            If IsNothing(activeControl.ActiveControl) Then Exit While

            activeControl = activeControl.ActiveControl

        End While

        'Force focus and therefore cursor removal from input controls 
        Select Case activeControl.GetType.Name
            ' These are matched by simple type name, so renaming one of these classes moves it
            ' into Case Else. For the listed types the method does nothing.
            Case "ucRTF", "ucDate", "ucNumber", "ucHelp", "ucText", "ucCheckbox", "ucPathChooser", "ucRTFRLP", "ucDateGALBEVIK", "ucNumberGALBEVIK", "ucHelpGALBEVIK", "ucTextGALBEVIK", "ucCheckboxGALBEVIK"
                'WorkAround: ReadOnly controls are saving-skipped by focusing the control first. Do not focus on them because we will lose focus again in the next event, e.g. Entry_Validated(), so we focus their containers, instead.
                'WorkAround: we must not escape the Editors, that will close the wfp-container usercontrol
            Case Else
                ctrSave(0).Focus()
        End Select

    End Sub

    ''' <summary>
    ''' Search for RibbonControl in the specified Form or any overlying other Container control.
    ''' </summary>
    ''' <param name="ucLibControl"></param>
    ''' <returns>
    ''' Return Nothing if Ribbon control is not found.
    ''' </returns>
    Private Shared Function GetFormRibbon(ByVal ucLibControl As ContainerControl) As Ribbon.RibbonControl


        ' ParentForm is Nothing when the control is not on a form, and the result is then
        ' Nothing.
        Dim mdiframe = ucLibControl.ParentForm
        If mdiframe IsNot Nothing Then
            ' GetAllControls yields each child's descendants before the children themselves.
            ' On a form holding panels A and B, a ribbon inside A or B comes before a ribbon
            ' placed directly on the form, and index 0 is the first of these. Only the exact
            ' RibbonControl type with a non-empty Name is found.
            Dim ctrlRibbon As List(Of Control) = GetAllControls(mdiframe, GetType(DevExpress.XtraBars.Ribbon.RibbonControl)).ToList()
            If ctrlRibbon.Count > 0 Then
                Return ctrlRibbon(0)
            End If
        End If

        Return Nothing

    End Function

    ''' <summary>
    ''' Get a Group of all Controls Found in Parent Control
    ''' </summary>
    ''' <param name="Control">The Parent Control to Search in</param>
    ''' <param name="type">The Type of the Control to Search for (Can be left out)</param>
    ''' <returns>An Array of Controls of the Specified Type</returns>
    Private Shared Function GetAllControls(ByVal Control As Control, ByVal type As Type) As IEnumerable(Of Control)
        ' The result is lazy and is rebuilt on each enumeration. Exact type equality excludes
        ' derived types, and the Name test drops unnamed controls, because Nothing equals ""
        ' in VB.
        Dim controls = Control.Controls.Cast(Of Control)()
        Dim AllControls = controls.SelectMany(Function(ctrl) WfpControls.GetAllControls(ctrl, type)) _
                .Concat(controls) _
                .Where(Function(c) c.GetType = type And c.Name <> "")

        Return AllControls
    End Function

    ''' <summary>
    ''' Searches for the ribbon control in the hierarchy of parent controls.
    ''' Handles both direct ribbons and those nested in UserControls or XtraUserControls.
    ''' </summary>
    ''' <param name="ucLibControl">The starting UserControl to begin the search from.</param>
    ''' <returns>The RibbonControl if found; otherwise, Nothing.</returns>
    Private Shared Function GetParentRibbon(ByVal ucLibControl As System.Windows.Forms.Control) As Ribbon.RibbonControl
        ' Checks the parent at each level. A RibbonControl parent wins first, then a ribbon
        ' among the direct children of a UserControl or XtraUserControl ancestor, with nearer
        ' levels winning. The form-wide fallback runs only when the walk reaches the top
        ' without a match, and it needs ucLibControl to be a ContainerControl.
        Dim _ParentControl As Control = ucLibControl

        ' Zuerst nach oben durchlaufen, um den direkten Elternpfad zu prüfen
        While _ParentControl IsNot Nothing
            ' Wenn der direkte Elternteil ein RibbonControl ist, gib es zurück
            If TypeOf _ParentControl.Parent Is DevExpress.XtraBars.Ribbon.RibbonControl Then
                Return _ParentControl.Parent
            End If

            ' Wenn der Elternteil eine UserControl oder XtraUserControl ist,
            ' dann durchsuche deren Kinder nach einer RibbonControl
            If TypeOf _ParentControl.Parent Is UserControl OrElse TypeOf _ParentControl.Parent Is XtraUserControl Then
                Dim foundRibbon As Ribbon.RibbonControl = FindRibbonInContainer(_ParentControl.Parent)
                If foundRibbon IsNot Nothing Then
                    Return foundRibbon
                End If
            End If

            ' Eine Ebene höher gehen
            _ParentControl = _ParentControl.Parent
        End While

        ' Wenn kein Ribbon gefunden wurde, versuche den Fallback über GetFormRibbon
        Return GetFormRibbon(ucLibControl)
    End Function

    ''' <summary>
    ''' Hilfsmethode, um eine RibbonControl innerhalb eines Containers (wie einer UserControl oder XtraUserControl) zu suchen.
    ''' </summary>
    ''' <param name="container">Der Container, in dem nach einer RibbonControl gesucht werden soll.</param>
    ''' <returns>Die RibbonControl, falls sie gefunden wird; andernfalls Nothing.</returns>
    Private Shared Function FindRibbonInContainer(ByVal container As Control) As Ribbon.RibbonControl
        ' Only direct children are checked. TypeOf also matches types derived from
        ' RibbonControl, unlike the exact type test in GetAllControls.
        For Each ctrl As Control In container.Controls
            If TypeOf ctrl Is DevExpress.XtraBars.Ribbon.RibbonControl Then
                Return ctrl
            End If
        Next
        Return Nothing
    End Function


    ''' <summary>
    ''' Set Position of Label to RIGHT of Editor. Called even from User-Class like User_RTF
    ''' </summary>
    ''' <remarks>Sorted by Position below and omit if only one selection possible.</remarks>
    Public Shared Sub UpdateCaptionPosition(ByVal uc As WfpCheckEdit)

        ' Both controls are removed before the rows and columns are cleared, then added back
        ' into the new grid. Removing a control that is not in the panel does nothing.
        uc.tpLayout.Controls.Remove(uc.lcCaption)
        uc.tpLayout.Controls.Remove(uc.cbValue)

        uc.tpLayout.Rows.Clear()
        uc.tpLayout.Columns.Clear()

        Select Case uc.ValueCaptionPosition
            Case WfpCaptionPosition.Top

                ' Two relative rows of 50 split the height evenly, e.g. 30 px each at the 60
                ' px height UpdateSizeMode sets for Top.
                uc.tpLayout.Columns.Add(New DevExpress.Utils.Layout.TablePanelColumn(TablePanelEntityStyle.Relative, 100.0F))
                uc.tpLayout.Rows.Add(New DevExpress.Utils.Layout.TablePanelRow(TablePanelEntityStyle.Relative, 50.0F))
                uc.tpLayout.Rows.Add(New DevExpress.Utils.Layout.TablePanelRow(TablePanelEntityStyle.Relative, 50.0F))

                'Create 1st Line -> Caption
                uc.lcCaption.Visible = True
                uc.tpLayout.Controls.Add(uc.lcCaption)
                uc.tpLayout.SetRow(uc.lcCaption, 0)
                uc.tpLayout.SetColumn(uc.lcCaption, 0)

                'Create 2nd Line -> Editor
                uc.cbValue.Visible = True
                uc.tpLayout.Controls.Add(uc.cbValue)
                uc.tpLayout.SetRow(uc.cbValue, 1)
                uc.tpLayout.SetColumn(uc.cbValue, 0)

            Case WfpCaptionPosition.NoCaption

                uc.lcCaption.Visible = False
                uc.tpLayout.Columns.Add(New DevExpress.Utils.Layout.TablePanelColumn(TablePanelEntityStyle.Relative, 100.0F))
                uc.tpLayout.Rows.Add(New DevExpress.Utils.Layout.TablePanelRow(TablePanelEntityStyle.Relative, 100.0F))

                'Create 1st Line -> Editor
                uc.cbValue.Visible = True
                uc.tpLayout.Controls.Add(uc.cbValue)
                uc.tpLayout.SetRow(uc.cbValue, 0)
                uc.tpLayout.SetColumn(uc.cbValue, 0)

            Case WfpCaptionPosition.InlineCaption

                ' A 20 px check box column and an auto-sized caption column share one 20 px
                ' row. The control height stays 30 for check edits.
                uc.tpLayout.Columns.AddRange(New DevExpress.Utils.Layout.TablePanelColumn() {New DevExpress.Utils.Layout.TablePanelColumn(TablePanelEntityStyle.Absolute, 20.0F),
                                                                                             New DevExpress.Utils.Layout.TablePanelColumn(TablePanelEntityStyle.AutoSize, 100.0F)})
                uc.tpLayout.Rows.AddRange(New DevExpress.Utils.Layout.TablePanelRow() {New DevExpress.Utils.Layout.TablePanelRow(TablePanelEntityStyle.Absolute, 20.0F)})

                'Create 1st Line -> Editor
                uc.cbValue.Visible = True
                uc.tpLayout.Controls.Add(uc.cbValue)
                uc.tpLayout.SetRow(uc.cbValue, 0)
                uc.tpLayout.SetColumn(uc.cbValue, 0) ' Col "Checkbox"

                'Create 2nd Line -> Caption
                uc.lcCaption.Visible = True
                uc.tpLayout.Controls.Add(uc.lcCaption)
                uc.tpLayout.SetRow(uc.lcCaption, 0)
                uc.tpLayout.SetColumn(uc.lcCaption, 1) ' Col "Caption"

            ' Left and any other value use this branch: a 100 px caption column, with the
            ' editor in the remaining width.
            Case Else

                uc.tpLayout.Columns.AddRange(New DevExpress.Utils.Layout.TablePanelColumn() {New DevExpress.Utils.Layout.TablePanelColumn(TablePanelEntityStyle.Absolute, 100.0F),
                                                                                             New DevExpress.Utils.Layout.TablePanelColumn(TablePanelEntityStyle.Relative, 60.0F)})
                uc.tpLayout.Rows.AddRange(New DevExpress.Utils.Layout.TablePanelRow() {New DevExpress.Utils.Layout.TablePanelRow(TablePanelEntityStyle.Absolute, 20.0F)})

                'Create 1st Line -> Caption
                uc.lcCaption.Visible = True
                uc.tpLayout.Controls.Add(uc.lcCaption)
                uc.tpLayout.SetRow(uc.lcCaption, 0)
                uc.tpLayout.SetColumn(uc.lcCaption, 0)

                'Create 2nd Col -> Editor
                uc.cbValue.Visible = True
                uc.tpLayout.Controls.Add(uc.cbValue)
                uc.tpLayout.SetRow(uc.cbValue, 0)
                uc.tpLayout.SetColumn(uc.cbValue, 1)

        End Select

    End Sub

    ''' <summary>
    ''' "Layout" called from UserControls.
    ''' Called from textEdit and rtfEdit.
    ''' </summary>
    Public Shared Sub UpdateCaptionPosition(ByVal uc As WfpTextEdit)
        UpdateCaptionPosition(uc, uc.lcCaption, uc.teValue, Nothing, uc.tpLayout)
    End Sub

    Public Shared Sub UpdateCaptionPosition(ByVal uc As WfpDateEdit)
        UpdateCaptionPosition(uc, uc.lcCaption, uc.teValue, Nothing, uc.tpLayout)
    End Sub

    Public Shared Sub UpdateCaptionPosition(ByVal uc As WfpNumberEdit)
        UpdateCaptionPosition(uc, uc.lcCaption, uc.teValue, Nothing, uc.tpLayout)
    End Sub

    Public Shared Sub UpdateCaptionPosition(ByVal uc As WfpHelpEdit)
        UpdateCaptionPosition(uc, uc.lcCaption, uc.teValue, uc.lcValueLong, uc.tpLayout)
    End Sub

    Private Shared Sub UpdateCaptionPosition(ByVal ucWfp As IWfpControls, ByVal lcCaption As LabelControl, ByVal teValue As TextEdit, ByVal lcValueLong As LabelControl, ByVal tpLayout As TablePanel)

        ' lcValueLong is only touched for a WfpHelpEdit; the other overloads pass Nothing.
        Dim hasLcLong As Boolean = TypeOf ucWfp Is WfpHelpEdit
        Dim hasSizeModeCustom As Boolean = ucWfp.ValueEditorSize = WfpEditorSize.Custom

        ' Remove previous CaptionPosition-Postition
        tpLayout.Controls.Remove(lcCaption)
        tpLayout.Controls.Remove(teValue)
        If hasLcLong Then
            tpLayout.Controls.Remove(lcValueLong)
            ' Visibility is decided before the switch. In the Left branch the label is only
            ' added back when the size mode is not Custom.
            lcValueLong.Visible = ucWfp.ValueCaptionPosition = WfpCaptionPosition.Left
        End If
        ' This is reset on every call so that leaving InlineCaption turns the inline label
        ' off; only the InlineCaption branch turns it on again.
        teValue.Properties.UseAdvancedMode = DevExpress.Utils.DefaultBoolean.False

        'Clear rows and cols of tpLayout
        tpLayout.Rows.Clear()
        tpLayout.Columns.Clear()

        ' There is no Case Else, so an unlisted position leaves the panel without rows,
        ' columns or controls.
        Select Case ucWfp.ValueCaptionPosition

            Case WfpCaptionPosition.Top

                tpLayout.Columns.Add(New DevExpress.Utils.Layout.TablePanelColumn(TablePanelEntityStyle.Relative, 100.0F))
                tpLayout.Rows.Add(New DevExpress.Utils.Layout.TablePanelRow(TablePanelEntityStyle.Relative, 50.0F))
                tpLayout.Rows.Add(New DevExpress.Utils.Layout.TablePanelRow(TablePanelEntityStyle.Relative, 50.0F))

                'Create 1st Line -> Caption
                lcCaption.Visible = True
                tpLayout.Controls.Add(lcCaption)
                tpLayout.SetRow(lcCaption, 0)
                tpLayout.SetColumn(lcCaption, 0)

                'Create 2nd Line -> Editor
                teValue.Visible = True
                tpLayout.Controls.Add(teValue)
                tpLayout.SetRow(teValue, 1)
                tpLayout.SetColumn(teValue, 0)

            Case WfpCaptionPosition.Left

                ' Create cols while respecting HelpEdit appearance
                If hasLcLong AndAlso Not hasSizeModeCustom Then
                    tpLayout.Columns.AddRange(
                        New TablePanelColumn() {
                            New TablePanelColumn(TablePanelEntityStyle.Absolute, 100.0F),
                            New TablePanelColumn(TablePanelEntityStyle.Absolute, 75.0F),
                            New TablePanelColumn(TablePanelEntityStyle.Relative, 100.0F)})
                Else
                    tpLayout.Columns.AddRange(
                        New TablePanelColumn() {
                            New TablePanelColumn(TablePanelEntityStyle.Absolute, 100.0F),
                            New TablePanelColumn(TablePanelEntityStyle.Relative, 65.0F)})
                End If
                tpLayout.Rows.AddRange(
                        New DevExpress.Utils.Layout.TablePanelRow() {
                             New DevExpress.Utils.Layout.TablePanelRow(TablePanelEntityStyle.Absolute, 20.0F)})

                'Create 1st Line -> Caption
                lcCaption.Visible = True
                tpLayout.Controls.Add(lcCaption)
                tpLayout.SetRow(lcCaption, 0)
                tpLayout.SetColumn(lcCaption, 0)

                'Create 2nd Col -> Editor
                teValue.Visible = True
                tpLayout.Controls.Add(teValue)
                tpLayout.SetRow(teValue, 0)
                tpLayout.SetColumn(teValue, 1)

                'Create 3rd Col -> HelpEditor
                If hasLcLong And Not hasSizeModeCustom Then
                    lcValueLong.Visible = True
                    tpLayout.Controls.Add(lcValueLong)
                    tpLayout.SetRow(lcValueLong, 0)
                    tpLayout.SetColumn(lcValueLong, 2)
                End If

            Case WfpCaptionPosition.NoCaption

                lcCaption.Visible = False
                tpLayout.Columns.Add(New DevExpress.Utils.Layout.TablePanelColumn(TablePanelEntityStyle.Relative, 100.0F))
                tpLayout.Rows.Add(New DevExpress.Utils.Layout.TablePanelRow(TablePanelEntityStyle.Relative, 100.0F))

                'Create 1st Line -> Editor
                teValue.Visible = True
                tpLayout.Controls.Add(teValue)
                tpLayout.SetRow(teValue, 0)
                tpLayout.SetColumn(teValue, 0)

            Case WfpCaptionPosition.InlineCaption

                lcCaption.Visible = False
                teValue.Properties.UseAdvancedMode = DefaultBoolean.True
                ' The caption text is copied once; a later change of lcCaption.Text needs
                ' another call to appear.
                teValue.Properties.AdvancedModeOptions.Label = lcCaption.Text
                tpLayout.Columns.Add(New DevExpress.Utils.Layout.TablePanelColumn(TablePanelEntityStyle.Relative, 100.0F))
                tpLayout.Rows.Add(New DevExpress.Utils.Layout.TablePanelRow(TablePanelEntityStyle.Relative, 100.0F))

                'Create 1st Line -> Editor
                teValue.Visible = True
                tpLayout.Controls.Add(teValue)
                tpLayout.SetRow(teValue, 0)
                tpLayout.SetColumn(teValue, 0)

        End Select

    End Sub

    Public Shared Sub UpdateSizeMode(ByVal uc As WfpTextEdit)
        UpdateSizeMode(uc, uc)
    End Sub

    Public Shared Sub UpdateSizeMode(ByVal uc As WfpHelpEdit)
        UpdateSizeMode(uc, uc)
    End Sub

    Public Shared Sub UpdateSizeMode(ByVal uc As WfpNumberEdit)
        UpdateSizeMode(uc, uc)
    End Sub

    Public Shared Sub UpdateSizeMode(ByVal uc As WfpDateEdit)
        UpdateSizeMode(uc, uc)
    End Sub

    Public Shared Sub UpdateSizeMode(ByVal uc As WfpCheckEdit)
        UpdateSizeMode(uc, uc)
    End Sub

    ''' <summary>
    '''Change Size according to properties
    ''' </summary>
    ''' <remarks>Use Minimum and Maximum to set size forced.</remarks>
    Private Shared Sub UpdateSizeMode(ByVal ucWfp As IWfpControls, ByVal ucControl As Control)

        Dim hasCheckEdit As Boolean = TypeOf ucWfp Is WfpCheckEdit
        ' The base height is 30. Top doubles it to 60, and so does InlineCaption except for
        ' check edits.
        Dim height As Integer = GetBaseHeight

        If ucWfp.ValueCaptionPosition = WfpCaptionPosition.Top Then
            height = GetBaseHeight * 2
        ElseIf ucWfp.ValueCaptionPosition = WfpCaptionPosition.InlineCaption AndAlso Not hasCheckEdit Then
            height = GetBaseHeight * 2
        End If

        'Length
        Select Case ucWfp.ValueEditorSize
            Case WfpEditorSize.Normal
                ' Minimum, maximum and size are equal, so the layout cannot resize the control
                ' away from 175 x height.
                ucControl.MinimumSize = New Size(GetBaseWidth, height)
                ucControl.MaximumSize = New Size(GetBaseWidth, height)
                ucControl.Size = New Size(GetBaseWidth, height)

            Case WfpEditorSize.Long
                ucControl.MinimumSize = New Size(GetBaseWidthLong, height)
                ucControl.MaximumSize = New Size(GetBaseWidthLong, height)
                ucControl.Size = New Size(GetBaseWidthLong, height)

            Case WfpEditorSize.Custom
                If hasCheckEdit Then
                    If ucWfp.ValueCaptionPosition = WfpCaptionPosition.InlineCaption Then
                        ucControl.MinimumSize = New Size(GetBaseWidth, height)
                        ' A width of 0 in MaximumSize means no upper width limit in WinForms;
                        ' only the height is fixed.
                        ucControl.MaximumSize = New Size(0, height)
                    Else
                        ' Both limits equal the height, so WinForms clamps the 175 px Size
                        ' below to a square: 30 x 30, or 60 x 60 with the caption on top.
                        ucControl.MinimumSize = New Size(height, height)
                        ucControl.MaximumSize = New Size(height, height)
                        ucControl.Size = New Size(GetBaseWidth, height)
                    End If
                Else
                    ' Without a caption the minimum width drops to the height, e.g. 30 px, so
                    ' narrow custom widths are allowed.
                    If ucWfp.ValueCaptionPosition = WfpCaptionPosition.NoCaption Then
                        ucControl.MinimumSize = New Size(height, height) 'Default to allow user setting
                    Else
                        ucControl.MinimumSize = New Size(GetBaseWidth, height) 'Default to allow user setting
                    End If
                    ucControl.MaximumSize = New Size(0, height)
                    ' A width of 0 or less keeps the current size. A width below MinimumSize
                    ' is raised to it, e.g. 120 becomes 175 when a caption is shown.
                    If ucWfp.ValueCustomWidth > 0 Then ucControl.Size = New Size(ucWfp.ValueCustomWidth, height)
                End If

        End Select

    End Sub


    ''' <summary>
    ''' FontStyle Underline and a Prompt according to Required = True.
    ''' </summary>
    Public Shared Sub SetFontValue(ByVal ucWfp As IWfpControls, ByVal hasCtrlEvent As Boolean)

        ' Despite the name, a true value underlines the caption. Help and date edits always
        ' qualify; other editors only when hasCtrlEvent is set.
        Dim hasElementValueFontStyleItalic = TypeOf ucWfp Is WfpHelpEdit Or TypeOf ucWfp Is WfpDateEdit OrElse hasCtrlEvent
        ' And evaluates both sides. The null-conditional call gives Nothing for a Nothing
        ' value, and VB's string = treats Nothing like "", so a Nothing value counts as empty.
        Dim hasRequired As Boolean = ucWfp.ValueRequired And ucWfp.ValueEdit?.ToString() = ""

        ' Disabled or locked fields never get the required prompt, whatever their value.
        If Not ucWfp.ValueEnabled OrElse ucWfp.ValueLock Then
            'Do not show Underline if value is disabled or locked
            hasRequired = False
            ucWfp.Label.Appearance.FontStyleDelta = FontStyle.Regular
        ElseIf hasElementValueFontStyleItalic Then
            ucWfp.Label.Appearance.FontStyleDelta = FontStyle.Underline
        Else
            ucWfp.Label.Appearance.FontStyleDelta = FontStyle.Regular
        End If

        If TypeOf ucWfp.Editor Is TextEdit Then
            Dim ctrlTextEdit As TextEdit = ucWfp.Editor
            If hasRequired Then
                ' The prompt shows only while the editor is empty. It is cleared otherwise so
                ' it does not linger after Required or the value changes.
                ctrlTextEdit.Properties.NullValuePrompt = " *"
            Else
                ctrlTextEdit.Properties.NullValuePrompt = ""
            End If
        ElseIf TypeOf ucWfp.Editor Is DateEdit Then
            If hasRequired Then
                CType(ucWfp.Editor, DateEdit).Properties.NullValuePrompt = " *"
            Else
                CType(ucWfp.Editor, DateEdit).Properties.NullValuePrompt = ""
            End If
        End If

    End Sub

    ''' <summary>
    ''' Extends context menu with german translations
    ''' </summary>
    Public Shared Function ExtendWithContextMenu() As System.Windows.Forms.ContextMenuStrip
        ' Each call builds a new strip with no click handlers. Name keeps the fixed key, while
        ' Text follows the current language.
        Dim cnt As New ContextMenuStrip()
        cnt.Items.Add(New ToolStripMenuItem() With {
                          .Text = C_LocStrings.GetString("CUT"),
                          .Name = "CUT"})
        cnt.Items.Add(New ToolStripMenuItem() With {
                          .Text = C_LocStrings.GetString("COPY"),
                          .Name = "COPY"})
        cnt.Items.Add(New ToolStripMenuItem() With {
                          .Text = C_LocStrings.GetString("PASTE"),
                          .Name = "PASTE"})
        cnt.Items.Add(New ToolStripMenuItem() With {
                          .Text = C_LocStrings.GetString("TOOLTIP"),
                          .Name = "TOOLTIP"})
        cnt.Items.Add(New ToolStripMenuItem() With {
                          .Text = C_LocStrings.GetString("CUST_STRING"),
                          .Name = "CUST_STRING"})
        cnt.Items.Add(New ToolStripMenuItem() With {
                          .Text = C_LocStrings.GetString("HELP"),
                          .Name = "HELP"})

        'RenderMode System -> activates system color theme
        Select Case Application.ProductName
            ' Only this product switches to the system renderer; all others keep the default
            ' one.
            Case "ObneZoNRW" 'Besonderheit NRW -> Standard-ContextMenü
                cnt.RenderMode = ToolStripRenderMode.System
        End Select

        Return cnt
    End Function


End Class
